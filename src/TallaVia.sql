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
-- Cash is ledger 8 (table L8): the cash statement (BSdisplay ExpInc) and the wheat payments summary
-- (PurchasePaddys Button16) read the cash book as L8. New ledgers take max(IDno)+1, so 9 onwards.
INSERT INTO Ledger VALUES(8, 'Cash', 'Cash-in-hand', 'Assets', '', 'Cash', '', '01-04-2025', 0, 0, '');
INSERT INTO LGroup VALUES('Cash-in-hand', 'Assets');
CREATE TABLE L8(vNo number primary key, vDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text);

-- Bank and cash forms
CREATE TABLE BankMaster(IdNo number primary key, Lname Text, AType Text, BName Text, Branch Text, AcNo Text);
CREATE TABLE BankItem(IdNo number, VNo number, ChequeNo Text, BankName Text, ChequeDate Text);
CREATE TABLE SaleMasterATTARece(Invoice number, Buyer Text, ReceDate Text, ReceAmt number, Ledger Text, VNo number, Remark Text);
CREATE TABLE SaleMasterATTAReceGST(Invoice number, Buyer Text, ReceDate Text, ReceAmt number, Ledger Text, VNo number, Remark Text);

-- Masters and registers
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

-- Ledgers and books
-- Opening balances carried from the previous year (DuePay writes them, LedgerEntry.Button12 reads 0-2).
CREATE TABLE LedgerBalance(Lname Text, OpenDebit number, OpenCredit number, gName Text);
-- Shared with other parts (the lead de-duplicates): the bank accounts (BankBook), the salary
-- items (the books prefix salary rows), the report work table SalePrint (CashBook.printPur),
-- and the masters that Adjustment lists parties from.
CREATE TABLE BonusSalaryItem(vNo number, VDate Text, forMonth Text, PayFor Text, EName Text, Address Text, Amount number, Descrip Text);
CREATE TABLE SalePrint(Challan number, Challan_Date Text, Buyer Text, BankDetails Text, Vehicle Text, Remark Text, vNo number, TotBags number, TotQty number, Note Text, Ledger Text, OtherCharge Text, OtherChargeAmt number, TotAmt number, LessTotal number, GSTTotal number, NetAmount number, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number, Commodity Text, Bags number, KgPerBag number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE WheatMaster(BILL_NO number primary key, BILL_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Commission number, Note1 Text, Note2 Text, OtherCharge Text, OtherChargeAmt number, TruckWt number, KLess number, AdvanceAmt number, JuteBag number, PPBag number, Bag number, SaudaNo Text, LessAmt number, Baksis number, InvoiceNo Text, InvoiceDate Text, Commodity Text, NetAmt number);

-- Final accounts
-- BSdisplay's hand lists (ledger, amount) and the saved balance sheet: BSpint's 84 columns are
-- 42 (head, amount) pairs; reset_Click reads 1 capital, 2-9 loans, 11 sundry creditors, 12-23
-- liabilities, 62-69 security deposits, 71 GST, 73 closing, 75 sundry debtors, 76-83 banks.
CREATE TABLE BSLoan(Ledger Text, Amount number);
CREATE TABLE BSLiability(Ledger Text, Amount number);
CREATE TABLE BSSecurity(Ledger Text, Amount number);
CREATE TABLE BSBank(Ledger Text, Amount number);
CREATE TABLE BSpint(Capital Text, CapitalAmt number, Loan1 Text, Loan1Amt number, Loan2 Text, Loan2Amt number, Loan3 Text, Loan3Amt number, Loan4 Text, Loan4Amt number, SCName Text, SCAmt number, Liab1 Text, Liab1Amt number, Liab2 Text, Liab2Amt number, Liab3 Text, Liab3Amt number, Liab4 Text, Liab4Amt number, Liab5 Text, Liab5Amt number, Liab6 Text, Liab6Amt number, Head24 Text, Head24Amt number, Head26 Text, Head26Amt number, Head28 Text, Head28Amt number, Head30 Text, Head30Amt number, Head32 Text, Head32Amt number, Head34 Text, Head34Amt number, Head36 Text, Head36Amt number, Head38 Text, Head38Amt number, Head40 Text, Head40Amt number, Head42 Text, Head42Amt number, Head44 Text, Head44Amt number, Head46 Text, Head46Amt number, Head48 Text, Head48Amt number, Head50 Text, Head50Amt number, Head52 Text, Head52Amt number, Head54 Text, Head54Amt number, Head56 Text, Head56Amt number, Head58 Text, Head58Amt number, Head60 Text, Head60Amt number, Sec1 Text, Sec1Amt number, Sec2 Text, Sec2Amt number, Sec3 Text, Sec3Amt number, Sec4 Text, Sec4Amt number, GSTName Text, GSTAmt number, CloseName Text, CloseAmt number, SDName Text, SDAmt number, Bank1 Text, Bank1Amt number, Bank2 Text, Bank2Amt number, Bank3 Text, Bank3Amt number, Bank4 Text, Bank4Amt number);
-- The P&L: one master row of to/by slots, the indirect lines, and their join for the report.
CREATE TABLE PLToByMaster(PLid number, to1 Text, to1amt number, to2 Text, to2amt number, to3 Text, to3amt number, to4 Text, to4amt number, to5 Text, to5amt number, to6 Text, to6amt number, to7 Text, to7amt number, by1 Text, by1amt number, by2 Text, by2amt number, by3 Text, by3amt number, by4 Text, by4amt number, by5 Text, by5amt number, by6 Text, by6amt number, by7 Text, by7amt number, Period Text);
CREATE TABLE PLToByItem(PLid number, toLeg Text, toLegamt number, ByLeg Text, ByLegamt number);
CREATE TABLE PLpint(PLid number, to1 Text, to1amt number, to2 Text, to2amt number, to3 Text, to3amt number, to4 Text, to4amt number, to5 Text, to5amt number, to6 Text, to6amt number, to7 Text, to7amt number, by1 Text, by1amt number, by2 Text, by2amt number, by3 Text, by3amt number, by4 Text, by4amt number, by5 Text, by5amt number, by6 Text, by6amt number, by7 Text, by7amt number, Period Text, toLeg Text, toLegamt number, ByLeg Text, ByLegamt number);
-- PLdisplay's lists: direct expenses, capital accounts, indirect expenses (with the head).
CREATE TABLE PLCost(Ledger Text, Amount number);
CREATE TABLE PLSalary(Ledger Text, Amount number);
CREATE TABLE PLExp(Ledger Text, Amount number, Head Text);
-- Shared tables that the final accounts read (other parts write them).
CREATE TABLE SaleMaster(Challan number primary key, Challan_Date Text, Buyer Text, BankDetails Text, Vehicle Text, Remark Text, vNo number, TotBags number, TotQty number, Note Text, Ledger Text, OtherCharge Text, OtherChargeAmt number, TotAmt number, LessTotal number, GSTTotal number, NetAmount number, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE SaleItem(Challan number, Commodity Text, Bags number, KgPerBag number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE PaddyMaster(Receipt_NO number primary key, Receipt_Dat Text, Seller Text, Address Text, Vehicle Text, Remark Text, vNo number, Qty number, Rate number, Amount number, Note Text, Ledger Text, NetAmount number);
CREATE TABLE PurchaseRiceMaster(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE PurchaseRiceItem(Challan number, Commodity Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);

-- Payments, receipts, expenses and salaries
-- BankMaster and BankItem are shared with the bank forms; SalePrint with the sale parts.
CREATE TABLE FualItem(VNo number, FualItem Text, Quantity Text, UsedFor Text);
CREATE TABLE LoanInterestItem(VNo number, VDate Text, LoanLedger Text, Amount number);
CREATE TABLE DepreItem(VNo number, AssetName Text, CurrValue number, DepreValue number, ValueAfter number, Notes Text);
CREATE TABLE CommonItem(VNo number, VDate Text, UnderLedger Text, RecName Text, Address Text, Amount number, Note Text);
CREATE TABLE RepairItem(VNo number, AssetName Text, RepairNote Text, RepairBy Text);
CREATE TABLE DepositsMaster(AssetName Text, AssetNo Text, vNo number, Amount number, DepositDat Text, MaturityDat Text, AtName Text, AtAddress Text, Remark Text);
CREATE TABLE Mill_Owner(VNo number, VDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text, Category Text);
CREATE TABLE ExpMonthTemp(Ledger Text, JAN number default 0, FEB number default 0, MAR number default 0, APRIL number default 0, MAY number default 0, JUNE number default 0, JULY number default 0, AUG number default 0, SEPT number default 0, OCT number default 0, NOV number default 0, DEC number default 0, TOTAL number default 0);

-- Daily sheets and sauda
-- Daily sheets (DailySheetCash, DailySheetBank): the cash/bank sale memo. SaleMaster/SaleItem as
-- the final accounts define them above. Bag: 14 values (TranNo, date, type, bags,
-- vNo, buyer, remark, bag or commodity, brand, ledger, lock, rate, amount, note), as BagHandle and
-- the daily sheets insert them.
CREATE TABLE Bag(TranNo number primary key, TranDate Text, TranType Text, Bags number, VNo number, Buyer Text, Remark Text, BagName Text, BrandName Text, Ledger Text, Lock Text, Rate number, Amount number, Note Text);
-- Sauda contracts. Master columns 0-8 are read by position in the dashboards (DashPurSauda,
-- DashSaleSauda, DashBoardSelect); item column 4 is bags, 6 the rate per kg (also the sale forms).
CREATE TABLE SaudaPurMaster(SaudaNo number primary key, SaudaDate Text, ReceiveDate Text, ValidityDate Text, Seller Text, Broker Text, CDRate number, Status Text, BroPerQtl number, Remark Text);
CREATE TABLE SaudaPurItem(SaudaNo number, Commodity Text, HSN Text, BagType Text, Bag number, Qty number, Rate number, Amount number);
CREATE TABLE SaudaSaleMaster(SaudaNo number primary key, SaudaDate Text, DespatchDate Text, ValidityDate Text, Buyer Text, Broker Text, CDRate number, Status Text, BroPerQtl number, Remark Text);
CREATE TABLE SaudaSaleItem(SaudaNo number, Commodity Text, HSN Text, BagType Text, Bag number, Qty number, Rate number, Amount number);
-- Work tables of the sauda lists. SaudaPur sums column 8 (due quantity) and 17 (amount). The
-- numbered ReceiveDateN/DespatchDateN/DispatchDateN, BagN and QtyN columns are added at run time.
CREATE TABLE SaudaPurTemp(SaudaNo number, SaudaDate Text, ReceiveDate Text, ValidityDate Text, Seller Text, Commodity Text, SaudaQty number, ReceiveQty number, DueQuantity number, Broker Text, BroPerQtl number, SaudaRate number, SaudaBag number, CDRate number, Status Text, ReceiveBag number, DueBag number, SaudaAmount number, BrokerageAmt number, PurchaseAmt number, AmtAfterCD number, AmtPaid number, AmtDue number);
CREATE TABLE SaudaSaleTemp(SaudaNo number, SaudaDate Text, DespatchDate Text, ValidityDate Text, Buyer Text, Commodity Text, SaudaQty number, SaudaAmount number, Status Text, CDRate number, AmtAfterCD number, AmtReceive number, AmtDue number, DespatchQty number, DueQuantity number);
CREATE TABLE SaudaSalTemp(SaudaNo number, SaudaDate Text, DespatchDate Text, ValidityDate Text, Buyer Text, Broker Text, BroPerQtl number, Commodity Text, SaudaRate number, SaudaBag number, CDRate number, Status Text, DespatchBag number, DueBag number, BrokerageAmt number, SaleAmt number, AmtAfterCD number, AmtReceive number, AmtDue number);
CREATE TABLE WheatMasterPay(BILL_NO number, Supplier Text, PayDate Text, PayAmt number, PayThrough Text, VNo number, Remark Text);

-- Wheat purchases
-- WheatMaster (31 values, PurchasePaddys.saveMaster) is under the ledgers and books; WheatPrint is its print
-- copy (select *). A return (PurchasePaddysRetu.saveMaster, 27 values) has WheatMaster's first 27.
CREATE TABLE WheatPrint(BILL_NO number, BILL_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Commission number, Note1 Text, Note2 Text, OtherCharge Text, OtherChargeAmt number, TruckWt number, KLess number, AdvanceAmt number, JuteBag number, PPBag number, Bag number, SaudaNo Text, LessAmt number, Baksis number, InvoiceNo Text, InvoiceDate Text, Commodity Text, NetAmt number);
CREATE TABLE WheatMasterRetu(Return_NO number primary key, Return_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Commission number, Note1 Text, Note2 Text, OtherCharge Text, OtherChargeAmt number, TruckWt number, KLess number, AdvanceAmt number, JuteBag number, PPBag number, TotalBag number, SaudaNo Text, LessAmt number, Baksis number);
CREATE TABLE WheatPrintRetu(Return_NO number, Return_Dat Text, Supplier Text, Address Text, Vehicle Text, Remark Text, SupplierGST Text, Qty number, RatePerKg number, Amount number, VNo number, Unloading number, Freight number, Commission number, Note1 Text, Note2 Text, OtherCharge Text, OtherChargeAmt number, TruckWt number, KLess number, AdvanceAmt number, JuteBag number, PPBag number, TotalBag number, SaudaNo Text, LessAmt number, Baksis number);
-- Items of a paddy/wheat receipt, bill or return (nothing here writes them; columns 1-6 as the
-- bill print reads them).
CREATE TABLE PaddyItem(Receipt_NO number, Commodity Text, Bags number, KgPerBag number, Qty number, Rate number, Amount number, BaseQty number, MoisPercent number, MoisQty number, LessPerQtl number, LessQtl number, UnderPaddy Text, BILL_NO number, Return_NO number);
-- Payments against wheat bills (PayToPartyWheat.save, 7 values) and the wheat party ledger
-- print (15 values, PurchasePaddys.newPrint and DuePay).
CREATE TABLE WheatLedgerPrint(vDate Text, Supplier Text, Address Text, Remark Text, vNo number, Vehicle Text, Qty number, Rate number, Debit number, Credit number, Balance number, Note1 Text, Note2 Text, Note3 Text, Note4 Text);
-- Purchase contracts (sauda) that a bill's supplier runs: 0 SaudaNo, 6 Rate.
CREATE TABLE SaudaPurchase(SaudaNo number, SaudaDate Text, ValidityDate Text, Party Text, Broker Text, Commodity Text, Rate number, Qty number, Status Text);

-- Rice and bag purchases, mill work
CREATE TABLE PurchaseRiceMasterRetu(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE PurchaseRiceItemRetu(Challan number, Commodity Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE PurchaseBagMaster(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE PurchaseBagItem(Challan number, Commodity Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE MillWorkMaster(Challan number primary key, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number);
CREATE TABLE MillWorkItem(Challan number, WorkName Text, Bags number, Kg number, Qty number, Rate number, Amount number, GSTRate number, LessRate number, GSTAmt number, LessAmt number, NetAmt number, BrandName Text);
CREATE TABLE MillWorkPrint(Challan number, Challan_Date Text, Buyer Text, BuyerAddress Text, Vehicle Text, Remarks Text, vNo number, OtherChargeAmt number, NetAmount number, OtherCharge Text, Ledger Text, InvoiceDetails Text, OtherCharge2 Text, OtherChargeAmt2 number, OtherCharge3 Text, OtherChargeAmt3 number, WorkName Text, Bags number, Qty number, Rate number, Amount number, BrandName Text);
CREATE TABLE MillWorkBng(WorkName Text primary key, Rate number);
-- shared with other parts (defined here until their sections have them)

-- Stock, bags and milling
-- stock<Commodity> (SDate, Opening, Production, Delivered, Closing) and its 8-column Temp stay the
-- live registers (SetOpening, the purchase, sale, bag and mill forms); the register that
-- stock/stockBag "Create Stock Data" rebuild from the transactions is StockNew<Commodity> (13
-- columns) with StockNew<Commodity>Temp (17); StockReg's site registers are Stock<Site>_<Item>.
-- stock: the commodity list of the last rebuild. Bag: 14 columns as BagHandle inserts them.
CREATE TABLE stock(Item_Name Text, Unit Text, Qty number, Rate number, Amount number);
CREATE TABLE stockPrint(SDate Text, Opening number, Production number, Total number, Delivered number, Closing number, Remark Text, Period Text, Commodity Text);
CREATE TABLE CommoStockTemp(Commodity Text, SDate Text, Opening number, Received number, Total number, Sale number, Production number, Closing number, FromDate Text, ToDate Text, Received2 number, Total2 Text, Sale2 number, Closing2 Text);
CREATE TABLE RateAmtTempNew(Commodity Text, Location Text, OpeBag number, OpeKg number, OpeRat number, OpeAmt number, PurBag number, PurKg number, PurRat number, PurAmt number, IssBag number, IssKg number, IssRat number, IssAmt number, CloBag number, CloKg number, CloRat number, CloAmt number, FromDate Text, ToDate Text, Remark Text, Note1 Text, Note2 Text, Note3 Text, Note4 Text);
CREATE TABLE RateAmtTemp(iName Text, Qty number, Amount number, Rate number, Title Text, Remark Text, Note1 Text, FromDate Text, ToDate Text);
-- MillingMaster: the 20 columns that lsave/lupdate write and bNo reads back (the wheat-to-ATTA
-- mill); MillingMasterPrint is its copy for the report.
CREATE TABLE MillingMaster(BatchNo number primary key, SDate Text, RiceName Text, WheatQty number, WheatBag number, ATTAQty number, BHUQty number, BHU40Bag number, REJQty number, REJ30Bag number, Bag1Pkt number, Bag1 number, Bag5 number, Bag10 number, Bag26 number, Bag50 number, BroWQty number, BroW40Bag number, ATTABag number, Remark Text);
CREATE TABLE MillingMasterPrint(BatchNo number, SDate Text, RiceName Text, WheatQty number, WheatBag number, ATTAQty number, BHUQty number, BHU40Bag number, REJQty number, REJ30Bag number, Bag1Pkt number, Bag1 number, Bag5 number, Bag10 number, Bag26 number, Bag50 number, BroWQty number, BroW40Bag number, ATTABag number, Remark Text);
CREATE TABLE MillingItem(BatchNo number, PaddyName Text, Qty number, Bags number);
-- MutiaEntry (nothing opens it): work rates and the day-by-day work.
CREATE TABLE Mutia(WorkName Text primary key, Rate number, RateDate Text);
CREATE TABLE MutiaWork(WorkDate Text, WorkName Text, Rate number, Bags number, Amount number, Remark Text);
-- StockReg's sites: commodity openings per site (createStockFile reads 2 OpeningQty, 3 the start
-- date), purchases, transfers, issues and shortages (read by name; no form of the first commit
-- writes them). Stock<Site>_<Item> (13 columns) and its Temp (17) are made at run time.
CREATE TABLE CommoLocation(Commodity Text, SiteName Text, OpeningQty number, OpeningDate Text);
CREATE TABLE PurchaseItemPost(Purchase_Date Text, Commodity Text, SiteName Text, Qty number);
CREATE TABLE SiteToSiteMaster(Id number primary key, TransferDate Text, FromSite Text, ToSite Text);
CREATE TABLE SiteToSiteItem(Id number, Commodity Text, Qty number);
CREATE TABLE Issue_Master(Issue_Id number primary key, Issue_Date Text, SiteName Text);
CREATE TABLE Issue_Item(Issue_Id number, Commodity Text, Qty number);
CREATE TABLE ShortageMaster(Id number primary key, tDate Text, FromSite Text);
CREATE TABLE ShortageItem(Id number, Commodity Text, Qty number);

-- Sales without GST
-- Every SaleMaster* has the same columns in the same order: the bill prints copy mm.* of several
-- of them into one SalePrint* table (SaleRegist mixes ATTA, ATTAGST and ATTAGSTBoS). NetAmt is the
-- masters' (the bill-of-supply items keep the GST and net that Update Bran writes); the dues reports
-- sum the masters' NetAmt of the invoices that have items.
CREATE TABLE SaleMasterOthers(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemOthers(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterOthersGST(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemOthersGST(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTA(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTA(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTAComp(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTAComp(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SalePrintATTA(Invoice number, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);

-- GST sales
CREATE TABLE SaleMasterATTAGST(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTAGST(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTAGSTBoS(Invoice number primary key, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTAGSTBoS(Invoice number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text, GSTRate number, CGSTAmt number, NetAmt number);
CREATE TABLE SalePrintATTAGST(Invoice number, Invoice_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);

-- Sale returns and receipts
-- Sale returns (SaleOthersAttaRetu, SaleOthersAttaRetuGST): the sale masters' 38 columns with
-- ReturnNo and Return_Date first (SaleBook saves and reads them by the same positions; the forms'
-- reports copy them by position into SalePrintATTA, and with their items into SalePrintATTARetu).
CREATE TABLE SaleMasterATTARetu(ReturnNo number primary key, Return_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTARetu(ReturnNo number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SaleMasterATTARetuGST(ReturnNo number primary key, Return_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text);
CREATE TABLE SaleItemATTARetuGST(ReturnNo number, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
CREATE TABLE SalePrintATTARetu(ReturnNo number, Return_Date Text, Buyer Text, Address Text, State Text, StateCode Text, GSTNo Text, Vehicle Text, VNo number, Ledger Text, TransMode Text, SupplyDate Text, SupplyPlace Text, ShipTo Text, PayMode Text, BankName Text, AcNo Text, FreightRec number, Discount number, TaxableAmt number, CGSTRate number, CGSTAmt number, SGSTRate number, SGSTAmt number, TotalTax number, AmtAfterTax number, RoundOff number, NetAmt number, SaudaNo number, Note1 Text, Note2 Text, Oil number, FFA number, OilPrem number, OilRebate number, FFARebate number, NetAmount number, Remark Text, Commodity Text, HSN Text, KgBag Text, Bags number, Qty number, Rate number, Amount number, BatchNo Text);
-- SaleRegist's party-wise register: buyer totals gathered from SalePrintATTA.
CREATE TABLE SalePrintATTACS(Buyer Text, Qty number, Amount number);
-- The deposit entries that BankDepositAttaPartyGST's showDepre lists (by VDate, VNo).
CREATE TABLE DepositsItem(AssetName Text, AssetNo Text, VNo number, VDate Text, Amount number, Remark Text);
