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

-- Stock, bags and milling (issue 12)

-- Sales without GST (issue 13)
-- Every SaleMaster* has the same columns in the same order: the bill prints copy mm.* of several
-- of them into one SalePrint* table (SaleRegist mixes ATTA, ATTAGST and ATTAGSTBoS). Items carry
-- no NetAmt: the dues reports sum the master's NetAmt over a join of the two.
CREATE TABLE SaleMasterOthers(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemOthers(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterOthersGST(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemOthersGST(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTA(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTA(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTAComp(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTAComp(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SalePrintATTA(Invoice number, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SalePrint(Challan number, Challan_Date Text, Buyer Text, BankDetails Text, Vehicle Text, Remark Text, vNo number, TotBags number, TotQty number, Note Text, Ledger Text, OtherCharge Text, OtherChargeAmt number, TotAmt number, LessTotal number, GSTTotal number, NetAmount number, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number, Commodity Text, Bags number, KgPerBag number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE WheatLedgerPrint(VDate Text, Party Text, Address Text, Particular Text, VNo number, Vehicle Text, Qty number, Rate number, Debit number, Credit number, Balance number, Note1 Text, Note2 Text, Note3 Text, Note4 Text);
CREATE TABLE BankMaster(IdNo number primary key, Lname Text, AType Text, BName Text, Branch Text, AcNo Text);
CREATE TABLE BankItem(IdNo number, VNo number, ChequeNo Text, BankName Text, ChequeDate Text);
CREATE TABLE Commo(Commodity Text primary key, Rate number, OpeningQty number, OpeningDate Text, OpeningBag number);
CREATE TABLE SaudaSaleMaster(SaudaNo number primary key, SaudaDate Text, Buyer Text, Broker Text, DespatchDate Text, ValidityDate Text, CDRate number, Status Text, BroPerQtl number);
CREATE TABLE SaudaSaleItem(SaudaNo number, Commodity Text, KgBag Text, Bags number, Qty number, Amount number, Rate number, Brokerage number);

-- GST sales (issue 14)
CREATE TABLE SaleMasterATTAGST(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTAGST(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTAGSTBoS(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTAGSTBoS(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text, GSTRate number, CGSTAmt number, NetAmt number);
CREATE TABLE SalePrintATTAGST(Invoice number, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);

-- Sale returns and receipts (issue 15)
