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
-- A wheat purchase bill (PurchasePaddys.saveMaster, 31 values) and its print copy (select *).
CREATE TABLE WheatMaster(BILL_NO number primary key, BILL_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Brokerage number, note1 Text, note2 Text, OtherCharge Text, OtherAmt Text, TRqty number, KhadLess number, Advance number, JuteBag number, PPBag number, TotalBag number, SaudaNo Text, BagLess number, Baksis number, InvoiceNo Text, InvoiceDate Text, Commodity Text, Bag number);
CREATE TABLE WheatPrint(BILL_NO number, BILL_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Brokerage number, note1 Text, note2 Text, OtherCharge Text, OtherAmt Text, TRqty number, KhadLess number, Advance number, JuteBag number, PPBag number, TotalBag number, SaudaNo Text, BagLess number, Baksis number, InvoiceNo Text, InvoiceDate Text, Commodity Text, Bag number);
-- A wheat purchase return (PurchasePaddysRetu.saveMaster, 27 values: WheatMaster's first 27 columns).
CREATE TABLE WheatMasterRetu(Return_NO number primary key, Return_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Brokerage number, note1 Text, note2 Text, OtherCharge Text, OtherAmt Text, TRqty number, KhadLess number, Advance number, JuteBag number, PPBag number, TotalBag number, SaudaNo Text, BagLess number, Baksis number);
CREATE TABLE WheatPrintRetu(Return_NO number, Return_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Brokerage number, note1 Text, note2 Text, OtherCharge Text, OtherAmt Text, TRqty number, KhadLess number, Advance number, JuteBag number, PPBag number, TotalBag number, SaudaNo Text, BagLess number, Baksis number);
-- Items of a paddy/wheat receipt, bill or return (read only here; columns 1-6 as the bill print reads them).
CREATE TABLE PaddyItem(Receipt_NO number, Commodity Text, Bags number, KgPerBag number, Qty number, Rate number, Amount number, BaseQty number, MoisPercent number, MoisQty number, LessPerQtl number, LessQtl number, UnderPaddy Text, BILL_NO number, Return_NO number);
-- Payments against wheat bills (PayToPartyWheat.save, 7 values).
CREATE TABLE WheatMasterPay(BILL_NO number, Supplier Text, PayDate Text, PayAmt number, PayThrough Text, VNo number, Remark Text);
CREATE TABLE BankItem(idno number, VNo number, ChequeNo Text, BankName Text, ChequeDate Text);
CREATE TABLE BankMaster(IdNo number primary key, Lname Text, AType Text, BName Text, Branch Text, AcNo Text);
-- Report tables: the party ledger (15 values), dues, closing balances, and the summary rows.
CREATE TABLE WheatLedgerPrint(vDate Text, Supplier Text, Address Text, Remark Text, vNo number, Vehicle Text, Qty number, Rate number, Debit number, Credit number, Balance number, Note1 Text, Note2 Text, Note3 Text, Note4 Text);
CREATE TABLE DueRecePrint(Invoice Text, InvDate Text, Buyer Text, NetAmt number, RecAmt number, PendingAmt number, DueDate Text, OverDays Text, Period Text, Remark Text);
CREATE TABLE LedgerBalance(LName Text, Debit number, Credit number, GName Text);
CREATE TABLE SalePrint(Challan_Date Text, Buyer Text, NetAmt number, LessAmt number, Amount number, OtherChargeAmt number, OtherChargeAmt2 number, NetAmount number, BankDetails Text, Remark Text, BrandName Text);
-- Commodities (0 Commodity, 1 Rate, 2 OpeningQty, 3 OpeningDate) and running purchase contracts.
CREATE TABLE Commo(Commodity Text primary key, Rate number, OpeningQty number, OpeningDate Text);
CREATE TABLE SaudaPurchase(SaudaNo number, SaudaDate Text, ValidityDate Text, Party Text, Broker Text, Commodity Text, Rate number, Qty number, Status Text);

-- Rice and bag purchases, mill work (issue 11)

-- Stock, bags and milling (issue 12)

-- Sales without GST (issue 13)

-- GST sales (issue 14)

-- Sale returns and receipts (issue 15)
