-- Invoicing.db as shipped: the build makes it from this script with sqlite3 where the output
-- folder has none. Dates are yyyymmdd numbers.
CREATE TABLE ClientMaster(CompanyNo INTEGER PRIMARY KEY, CompanyName TEXT, Staff TEXT, PostalCode TEXT, Address TEXT, PhoneNumber TEXT);
CREATE TABLE ProductMaster(ProductNo INTEGER PRIMARY KEY, ProductName TEXT, UnitPrice INTEGER, SalesTaxRateNo INTEGER);
CREATE TABLE LotMaster(ProductNo INTEGER, LotNo TEXT, ProductName TEXT, UnitPrice INTEGER);
CREATE TABLE DenpyouData(DenpyouNo INTEGER PRIMARY KEY, CompanyNo INTEGER, Title TEXT, SeikyuPrintDate INTEGER, NouhinPrintDate INTEGER, SubTotal INTEGER, TaxTotal INTEGER, Total INTEGER);
CREATE TABLE MeisaiData(DenpyouNo INTEGER, MeisaiNo INTEGER, ProductNo INTEGER, LotNo TEXT, Quantity INTEGER, Price INTEGER, SalesTaxRateNo INTEGER, TradingDay INTEGER);
CREATE TABLE SeikyuData(DenpyouNo INTEGER PRIMARY KEY, SeikyuNo TEXT, SeikyuDate INTEGER, PayLimit INTEGER, Note TEXT, FixedFlag INTEGER);
CREATE TABLE NouhinData(DenpyouNo INTEGER PRIMARY KEY, NouhinNo TEXT, NouhinDate INTEGER, Note TEXT);
CREATE TABLE TaxData(DenpyouNo INTEGER, SalesTaxRateNo INTEGER, SubTotalTax INTEGER, TaxTotalTax INTEGER);
CREATE TABLE SalesTaxRateMaster(SalesTaxRateNo INTEGER PRIMARY KEY, SalesTaxRate INTEGER);
CREATE TABLE MyCompanyMaster(MyCompanyName TEXT, InvoiceNumber TEXT, MyPostalCode TEXT, MyAddress TEXT, MyPhoneNumber TEXT, MyFaxNumber TEXT, MyEmailAddress TEXT, MyStaff TEXT, SalesTaxRateNo INTEGER);
CREATE TABLE ReportConfig(ReportNo INTEGER PRIMARY KEY, ReportName TEXT, ReportType INTEGER, TempFileName TEXT);
CREATE TABLE ReportOutPattern(ReportNo INTEGER, ItemNo INTEGER, CellName TEXT, Attribute INTEGER, OutPut TEXT, Detail INTEGER, DetailCnt INTEGER);

INSERT INTO SalesTaxRateMaster VALUES (0, 0), (1, 8), (2, 10);
INSERT INTO ReportConfig VALUES (1, '標準請求書', 0, 'SeikyuTemp.xlsx'), (2, '標準納品書', 1, 'NouhinTemp.xlsx');
INSERT INTO ReportOutPattern VALUES
 (1, 1, '表題', 0, '御請求書', 0, 0),
 (1, 2, '取引先会社名', 1, '取引先会社名', 0, 0),
 (1, 3, '件名', 1, '件名', 0, 0),
 (1, 4, '請求No', 1, '請求No', 0, 0),
 (1, 5, '請求日', 1, '請求日', 0, 0),
 (1, 6, '支払期限', 1, '支払期限', 0, 0),
 (1, 7, '取引日', 1, '取引日', 1, 10),
 (1, 8, '製品名', 1, '製品名', 1, 10),
 (1, 9, '数量', 1, '数量', 1, 10),
 (1, 10, '単価', 1, '単価', 1, 10),
 (1, 11, '金額', 1, '金額', 1, 10),
 (1, 12, '小計8', 1, '小計(税率8％)', 0, 0),
 (1, 13, '税額8', 1, '税額(税率8％)', 0, 0),
 (1, 14, '小計10', 1, '小計(税率10％)', 0, 0),
 (1, 15, '税額10', 1, '税額(税率10％)', 0, 0),
 (1, 16, '小計', 1, '小計', 0, 0),
 (1, 17, '税額', 1, '税額', 0, 0),
 (1, 18, '合計金額', 1, '合計金額', 0, 0),
 (1, 19, '備考', 1, '備考', 0, 0),
 (1, 20, '請求元会社名', 1, '請求元会社名', 0, 0),
 (1, 21, '登録番号', 1, '適格請求書発行事業者番号', 0, 0),
 (1, 22, '自社郵便番号', 1, '自社郵便番号', 0, 0),
 (1, 23, '自社住所', 1, '自社住所', 0, 0),
 (1, 24, '自社電話番号', 1, '自社電話番号', 0, 0),
 (2, 1, '表題', 0, '納品書', 0, 0),
 (2, 2, '取引先会社名', 1, '取引先会社名', 0, 0),
 (2, 3, '件名', 1, '件名', 0, 0),
 (2, 4, '納品No', 1, '納品No', 0, 0),
 (2, 5, '納品日', 1, '納品日', 0, 0),
 (2, 6, '取引日', 1, '取引日', 1, 10),
 (2, 7, '製品名', 1, '製品名', 1, 10),
 (2, 8, '数量', 1, '数量', 1, 10),
 (2, 9, '単価', 1, '単価', 1, 10),
 (2, 10, '金額', 1, '金額', 1, 10),
 (2, 11, '備考', 1, '備考', 1, 10),
 (2, 12, '小計8', 1, '小計(税率8％)', 0, 0),
 (2, 13, '税額8', 1, '税額(税率8％)', 0, 0),
 (2, 14, '小計10', 1, '小計(税率10％)', 0, 0),
 (2, 15, '税額10', 1, '税額(税率10％)', 0, 0),
 (2, 16, '小計', 1, '小計', 0, 0),
 (2, 17, '税額', 1, '税額', 0, 0),
 (2, 18, '合計金額', 1, '合計金額', 0, 0),
 (2, 19, '請求元会社名', 1, '請求元会社名', 0, 0),
 (2, 20, '登録番号', 1, '適格請求書発行事業者番号', 0, 0),
 (2, 21, '自社郵便番号', 1, '自社郵便番号', 0, 0),
 (2, 22, '自社住所', 1, '自社住所', 0, 0),
 (2, 23, '自社電話番号', 1, '自社電話番号', 0, 0);
