-- Stand-in for the other program's database behind Dsn=quavivia: only the tables and columns
-- that TallaVia's ODBC queries read (BSdisplay, PLdisplay, LedgerEntry), empty.
CREATE TABLE Commo(Commodity Text, Rate number, OpeningQty number);
CREATE TABLE CommoStockTemp(Commodity Text, Closing number);
CREATE TABLE Dealer(GSTIN Text, StateCode Text, Dname Text, DealerCode Text);
CREATE TABLE MemoMaster(MemoNo number, MemoDate Text, DealerCode Text);
CREATE TABLE MemoItem(MemoNo number, Rate number, Qty number);
CREATE TABLE RateDealer(DealerCode Text, FreightRate number, LoadingRate number, UnloadingRate number);
CREATE TABLE DoMaster(DOno Text, Godown Text);
CREATE TABLE DoQtyLifted(DOno Text, QtyLifted number);
CREATE TABLE RateGodown(Godown Text, FreightRate number, LoadingRate number, UnloadingRate number);
