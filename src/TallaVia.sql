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

-- Ledgers and books (issue 6)

-- Final accounts (issue 7)

-- Payments, receipts, expenses and salaries (issue 8)

-- Daily sheets and sauda (issue 9)

-- Wheat purchases (issue 10)

-- Rice and bag purchases, mill work (issue 11)
CREATE TABLE PurchaseRiceMaster(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE PurchaseRiceItem(Challan number, Commodity Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE PurchaseRiceMasterRetu(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE PurchaseRiceItemRetu(Challan number, Commodity Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE PurchaseBagMaster(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE PurchaseBagItem(Challan number, Commodity Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE MillWorkMaster(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE MillWorkItem(Challan number, WorkName Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE MillWorkPrint(Challan number, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number, WorkName Text, Bags number, Qty number, Rate number, Amount number, BrandName Text);
CREATE TABLE MillWorkBng(WorkName Text primary key, Rate number);
-- shared with other parts (defined here until their sections have them)
CREATE TABLE Commo(Commodity Text primary key, Rate number, OpeningQty number, OpeningDate Text);
CREATE TABLE CommoBag(Commodity Text primary key, Rate number, OpeningQty number, OpeningDate Text);
CREATE TABLE BankMaster(IdNo number primary key, Lname Text, AType Text, BName Text, Branch Text, AcNo Text);

-- Stock, bags and milling (issue 12)

-- Sales without GST (issue 13)

-- GST sales (issue 14)

-- Sale returns and receipts (issue 15)
