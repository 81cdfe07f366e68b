-- TallaVia's database: the tables the program reads and writes, and the rows it needs to start.
-- A new database file is made from this script (the OleDb stand-in runs it when the file that
-- cn names does not exist yet). Dates are dd-MM-yyyy text; "number" columns hold numbers.

-- Start and ledgers
CREATE TABLE settings(fyear Text);
INSERT INTO settings VALUES('2025-2026');
CREATE TABLE PASSWORD(UserName Text, Pass Text, useStatus Text);
CREATE TABLE Ledger(IDno number primary key, LName Text, gName Text, Bal Text, LType Text, name Text, Address Text, OpenDate Text, OpenDebit number, OpenCredit number, Remark Text);
CREATE TABLE LGroup(LGroup Text primary key, Bal Text);
CREATE TABLE Voucher(VNo number primary key, VDate Text);
CREATE TABLE LedgerPrint(vNo number, vDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text, Period Text, HeadLedger Text, Type Text, OpenDate Text, OpenDrCr Text, OpenDebit number, OpenCredit number, CloseDrCr Text, CloseDebit number, CloseCredit number);
INSERT INTO Ledger VALUES(1, 'Cash', 'Cash-in-hand', 'Assets', '', 'Cash', '', '01-04-2025', 0, 0, '');
INSERT INTO LGroup VALUES('Cash-in-hand', 'Assets');
CREATE TABLE L1(vNo number primary key, vDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text);

-- Bank and cash forms (issue 3)

-- Masters and registers (issue 4)
-- Commo / CommoBag: 0 Commodity, 1 Rate, 2 OpeningQty, 3 OpeningDate (the start date), 4 OpeningBag.
-- Each commodity's register stock<Commodity>(SDate, Opening, Production, Delivered, Closing) and
-- its stock<Commodity>Temp are made by SetOpening / SetOpeningBag.
CREATE TABLE Commo(Commodity Text primary key, Rate number, OpeningQty number, OpeningDate Text, OpeningBag number);
CREATE TABLE CommoBag(Commodity Text primary key, Rate number, OpeningQty number, OpeningDate Text, OpeningBag number);

-- Workers (WorkerStaff, WorkerDriver, WorkerLabour, WorkerSalesman forms): WName is the fourth column.
CREATE TABLE WorkerStaff(IdNo number primary key, JoinDate Text, Mobile Text, WName Text unique, Address Text);
CREATE TABLE WorkerDriver(IdNo number primary key, JoinDate Text, Mobile Text, WName Text unique, Address Text);
CREATE TABLE WorkerLabour(IdNo number primary key, JoinDate Text, Mobile Text, WName Text unique, Address Text);
CREATE TABLE WorkerSales(IdNo number primary key, JoinDate Text, Mobile Text, WName Text unique, Address Text);

-- DueRecePrint: the bills receivable/payable print table (DueRece, DuePay), 10 columns as DuePay inserts them.
CREATE TABLE DueRecePrint(Invoice Text, InvDate Text, Buyer Text, NetAmt number, RecAmt number, PendingAmt number, DueDate Text, OverDays Text, Period Text, Note Text);

-- Ledgers and books (issue 6)

-- Final accounts (issue 7)

-- Payments, receipts, expenses and salaries (issue 8)

-- Daily sheets and sauda (issue 9)

-- Wheat purchases (issue 10)

-- Rice and bag purchases, mill work (issue 11)

-- Stock, bags and milling (issue 12)

-- Sales without GST (issue 13)

-- GST sales (issue 14)

-- Sale returns and receipts (issue 15)
