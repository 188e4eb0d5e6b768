-- Sample Pastel Evolution company for the SQL Server stand-in (make-sample.sh loads it): the tables and
-- views that clsEvolution.vb and clsManageEvolutionCompany.vb read, with one quarter's trading
-- (2024-01-01 to 2024-03-31) and entries either side of it. Amounts: AR invoice in Debit, credit note and
-- receipt in Credit; AP invoice in Credit, credit note in Debit (both VAT-inclusive); ST and PostGL lines
-- exclusive. PostGL is derived from the AR, AP and ST rows (Id 'AR', 'AP', 'ST') plus GL journals.
-- Expected for 2024-01-01..2024-03-31 (as the program's SQL computes them):
--   by GL account (debit - credit): 2200 VAT Output -1000.00, 2201 VAT Input 322.00, 4000 Sales UK -5000.00,
--     4100 Sales EC -8751.49, 5000 Purchases UK 1610.00, 5100 Purchases EC 2000.00, 2100 Creditors -3632.00, 2300 0.
--   by tax code (ExclAmount / TaxAmount): S -5000 / -1000, I 1610 / 322, E -8751.49 / 0, A 2000 / 0, Z no row (0).
--   EC sales (31 March, the end date, is in): C002 DE 5000, C002 DE -500, C003 FR 3250, C003 FR 1000
--     (C003 has no tax number).
CREATE TABLE Entities (Name TEXT);
CREATE TABLE Accounts (AccountLink INTEGER PRIMARY KEY, Master_Sub_Account TEXT, Account TEXT, Account_Type TEXT);
CREATE TABLE TaxRate (idTaxRate INTEGER PRIMARY KEY, Code TEXT, Description TEXT, TaxRate REAL);
CREATE TABLE Client (DCLink INTEGER PRIMARY KEY, Account TEXT, Name TEXT, Tax_Number TEXT, iEUCountryId INTEGER);
CREATE TABLE Vendor (DCLink INTEGER PRIMARY KEY, Account TEXT, Name TEXT);
CREATE TABLE EUCountry (iEUCountryId INTEGER PRIMARY KEY, cEUCountryCode TEXT, cEUCountryName TEXT);
CREATE VIEW _bvARAccountsFull AS
  SELECT C.*, E.cEUCountryCode, E.cEUCountryName FROM Client C LEFT JOIN EUCountry E ON E.iEUCountryId = C.iEUCountryId;
CREATE TABLE _bvARTransactionsFull (AutoIdx INTEGER PRIMARY KEY, TxDate DATE, Id TEXT, TrCodeID INTEGER, TrCode TEXT,
  Description TEXT, Reference TEXT, Order_No TEXT DEFAULT '', Project TEXT DEFAULT '', DTStamp DATETIME,
  AccountLink INTEGER, TaxTypeID INTEGER, Debit REAL, Credit REAL, Tax_Amount REAL);
CREATE TABLE _bvAPTransactionsFull (AutoIdx INTEGER PRIMARY KEY, TxDate DATE, Id TEXT, TrCodeID INTEGER, TrCode TEXT,
  Description TEXT, Reference TEXT, Order_No TEXT DEFAULT '', Project TEXT DEFAULT '', DTStamp DATETIME,
  AccountLink INTEGER, TaxTypeID INTEGER, Debit REAL, Credit REAL, Tax_Amount REAL);
CREATE TABLE _bvSTTransactionsFull (AutoIdx INTEGER PRIMARY KEY, TxDate DATE, Id TEXT, TrCodeID INTEGER, TrCode TEXT,
  Description TEXT, Reference TEXT, Order_No TEXT DEFAULT '', Project TEXT DEFAULT '', DTStamp DATETIME,
  Account TEXT, Module TEXT, DrCrAccount INTEGER, TaxTypeID INTEGER, Debit REAL, Credit REAL, Tax_Amount REAL,
  fAdditionalCost REAL DEFAULT 0);
CREATE TABLE PostGL (AutoIdx INTEGER PRIMARY KEY, TxDate DATE, Id TEXT, TrCodeID INTEGER, TrCode TEXT,
  Description TEXT, Reference TEXT, Order_No TEXT DEFAULT '', Project TEXT DEFAULT '', DTStamp DATETIME,
  AccountLink INTEGER, TaxTypeID INTEGER DEFAULT 0, Debit REAL DEFAULT 0, Credit REAL DEFAULT 0, Tax_Amount REAL DEFAULT 0);
CREATE VIEW _bvGLTransactionsFull AS SELECT * FROM PostGL;

INSERT INTO Entities VALUES ('Evolution Sample Trading Ltd');
INSERT INTO Accounts VALUES (1,'1000','Bank','Bank'), (2,'1100','Debtors Control','Current Asset'),
  (3,'2100','Creditors Control','Current Liability'), (4,'2200','VAT Output','Current Liability'),
  (5,'2201','VAT Input','Current Liability'), (6,'4000','Sales UK','Sales'), (7,'4100','Sales EC','Sales'),
  (8,'5000','Purchases UK','Cost of Sales'), (9,'5100','Purchases EC','Cost of Sales'), (10,'2300','Accruals','Current Liability');
INSERT INTO TaxRate VALUES (1,'S','Standard rate 20% sales',20), (2,'I','Standard rate 20% purchases',20),
  (3,'E','EC supplies of goods',0), (4,'A','EC acquisitions of goods',0), (5,'Z','Zero rated',0);
INSERT INTO EUCountry VALUES (1,'DE','Germany'), (2,'FR','France'), (3,'GB','United Kingdom');
INSERT INTO Client VALUES (1,'C001','Brown Traders Ltd','',0), (2,'C002','Muller GmbH','123456789',1),
  (3,'C003','Dupont SARL',NULL,2), (4,'C004','Belfast Parts Ltd','987654321',3);
INSERT INTO Vendor VALUES (1,'V001','Office Supplies Ltd'), (2,'V002','Rotterdam Import BV');

INSERT INTO _bvARTransactionsFull (TxDate,Id,TrCode,Description,Reference,AccountLink,TaxTypeID,Debit,Credit,Tax_Amount) VALUES
  ('2023-12-20','AR','IN','Invoice','INV0099',1,1,600,0,100),
  ('2024-01-10','AR','IN','Invoice','INV0100',1,1,1200,0,200),
  ('2024-01-25','AR','IN','Invoice','INV0101',2,3,5000.50,0,0),
  ('2024-02-10','AR','IN','Invoice','INV0102',3,3,3250.99,0,0),
  ('2024-02-14','AR','IN','Invoice','INV0103',1,1,2400,0,400),
  ('2024-02-28','AR','CN','Credit note','CRN0010',1,1,0,120,20),
  ('2024-03-05','AR','CN','Credit note','CRN0011',2,3,0,500,0),
  ('2024-03-12','AR','IN','Invoice','INV0104',4,1,600,0,100),
  ('2024-03-15','AR','PM','Receipt','RCP0001',2,0,0,4500.50,0),
  ('2024-03-31','AR','IN','Invoice','INV0105',3,3,1000,0,0),
  ('2024-04-02','AR','IN','Invoice','INV0106',2,3,800,0,0);
INSERT INTO _bvAPTransactionsFull (TxDate,Id,TrCode,Description,Reference,AccountLink,TaxTypeID,Debit,Credit,Tax_Amount) VALUES
  ('2024-01-18','AP','IN','Invoice','SUP-501',1,2,0,720,120),
  ('2024-02-05','AP','IN','Invoice','RIB-77',2,4,0,2000,0),
  ('2024-02-22','AP','IN','Invoice','SUP-522',1,2,0,360,60),
  ('2024-03-08','AP','CN','Credit note','SUP-C9',1,2,48,0,8),
  ('2024-04-10','AP','IN','Invoice','SUP-540',1,2,0,240,40);
INSERT INTO _bvSTTransactionsFull (TxDate,Id,TrCode,Description,Reference,Account,Module,DrCrAccount,TaxTypeID,Debit,Credit,Tax_Amount) VALUES
  ('2024-01-30','Grv','GRV','Goods received','GRV0007','STK001','AP',1,2,500,0,100),
  ('2024-03-20','Inv','IN','Stock sale','INV0107','STK001','AR',1,1,0,1500,300);

INSERT INTO PostGL (TxDate,Id,TrCode,Description,Reference,AccountLink,TaxTypeID,Debit,Credit,Tax_Amount)
  SELECT TxDate,'AR',TrCode,Description,Reference,2,0,Debit,Credit,0 FROM _bvARTransactionsFull
  UNION ALL SELECT TxDate,'AR',TrCode,Description,Reference,CASE TaxTypeID WHEN 0 THEN 1 WHEN 3 THEN 7 ELSE 6 END,TaxTypeID,
    CASE WHEN Credit>0 THEN Credit-Tax_Amount ELSE 0 END,CASE WHEN Debit>0 THEN Debit-Tax_Amount ELSE 0 END,Tax_Amount FROM _bvARTransactionsFull
  UNION ALL SELECT TxDate,'AR',TrCode,Description,Reference,4,0,
    CASE WHEN Credit>0 THEN Tax_Amount ELSE 0 END,CASE WHEN Debit>0 THEN Tax_Amount ELSE 0 END,0 FROM _bvARTransactionsFull WHERE Tax_Amount<>0
  UNION ALL SELECT TxDate,'AP',TrCode,Description,Reference,3,0,Debit,Credit,0 FROM _bvAPTransactionsFull
  UNION ALL SELECT TxDate,'AP',TrCode,Description,Reference,CASE TaxTypeID WHEN 0 THEN 1 WHEN 4 THEN 9 ELSE 8 END,TaxTypeID,
    CASE WHEN Credit>0 THEN Credit-Tax_Amount ELSE 0 END,CASE WHEN Debit>0 THEN Debit-Tax_Amount ELSE 0 END,Tax_Amount FROM _bvAPTransactionsFull
  UNION ALL SELECT TxDate,'AP',TrCode,Description,Reference,5,0,
    CASE WHEN Credit>0 THEN Tax_Amount ELSE 0 END,CASE WHEN Debit>0 THEN Tax_Amount ELSE 0 END,0 FROM _bvAPTransactionsFull WHERE Tax_Amount<>0
  UNION ALL SELECT TxDate,'ST',TrCode,Description,Reference,CASE Module WHEN 'AP' THEN 3 ELSE 2 END,0,
    CASE WHEN Credit>0 THEN Credit+Tax_Amount ELSE 0 END,CASE WHEN Debit>0 THEN Debit+Tax_Amount ELSE 0 END,0 FROM _bvSTTransactionsFull
  UNION ALL SELECT TxDate,'ST',TrCode,Description,Reference,CASE Module WHEN 'AP' THEN 8 ELSE 6 END,TaxTypeID,
    Debit,Credit,Tax_Amount FROM _bvSTTransactionsFull
  UNION ALL SELECT TxDate,'ST',TrCode,Description,Reference,CASE Module WHEN 'AP' THEN 5 ELSE 4 END,0,
    CASE WHEN Debit>0 THEN Tax_Amount ELSE 0 END,CASE WHEN Credit>0 THEN Tax_Amount ELSE 0 END,0 FROM _bvSTTransactionsFull;
INSERT INTO PostGL (TxDate,Id,TrCode,Description,Reference,AccountLink,TaxTypeID,Debit,Credit,Tax_Amount) VALUES
  ('2023-12-28','JL','JL','Repairs','JNL0009',8,2,100,0,20), ('2023-12-28','JL','JL','Repairs','JNL0009',5,0,20,0,0),
  ('2023-12-28','JL','JL','Repairs','JNL0009',1,0,0,120,0),
  ('2024-02-29','JL','JL','Repairs','JNL0010',8,2,250,0,50), ('2024-02-29','JL','JL','Repairs','JNL0010',5,0,50,0,0),
  ('2024-02-29','JL','JL','Repairs','JNL0010',1,0,0,300,0),
  ('2024-03-10','CB','CB','Cash sale','CB0004',1,0,120,0,0), ('2024-03-10','CB','CB','Cash sale','CB0004',6,1,0,100,20),
  ('2024-03-10','CB','CB','Cash sale','CB0004',4,0,0,20,0);
