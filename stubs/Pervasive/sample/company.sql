-- The sample Pastel Partner company "Sample Trading Ltd" (data written for the Pervasive
-- stand-in; make-sample-company.sh runs this after creating LedgerParameters, TaxParameters and
-- TaxDescription). Financial year 2024, periods 101 to 112 = January to December.
-- Expected figures for January to March 2024: README.md.

INSERT INTO LedgerParameters VALUES ('Sample Trading Ltd',
  '2024-01-01', '2024-02-01', '2024-03-01', '2024-04-01', '2024-05-01', '2024-06-01',
  '2024-07-01', '2024-08-01', '2024-09-01', '2024-10-01', '2024-11-01', '2024-12-01',
  '2024-01-31', '2024-02-29', '2024-03-31', '2024-04-30', '2024-05-31', '2024-06-30',
  '2024-07-31', '2024-08-31', '2024-09-30', '2024-10-31', '2024-11-30', '2024-12-31');

-- Tax types 1 to 5 (percent x 100); type 4 is flagged as an EU tax type.
INSERT INTO TaxDescription (TaxDesc01, TaxDesc02, TaxDesc03, TaxDesc04, TaxDesc05,
  TaxBoxDesc01, TaxBoxDesc02, TaxBoxDesc03, TaxBoxDesc04, TaxBoxDesc05, TaxBoxDesc06,
  TaxBoxDesc07, TaxBoxDesc08, TaxBoxDesc09, TaxBoxDesc10, TaxBoxDesc11, TaxBoxDesc12)
VALUES ('Standard', 'Zero rated', 'Exempt', 'EC supplies', 'EC acquisitions',
  'VAT due on sales', 'VAT due on EC acquisitions', 'Total VAT due', 'VAT reclaimed on purchases',
  'Net VAT', 'Total sales excluding VAT', 'Total purchases excluding VAT',
  'EC supplies excluding VAT', 'EC acquisitions excluding VAT', 'Zero-rated sales',
  'EC supplies (layout cells)', 'Zero-rated purchases');

-- Boxes with cells in Acctxrep.DAT: 1, 4, 9, 10, 11, 12. Formula boxes (option 1): 3, 5, 6, 7, 8.
-- Box 30 has neither, so it counts 0: "30-1-10-11" is minus the sum of boxes 1, 10 and 11.
INSERT INTO TaxParameters (TaxPercent01, WithHoldingTax04,
  TaxBoxOption03, TaxBoxFormula03, TaxBoxOption05, TaxBoxFormula05, TaxBoxOption06, TaxBoxFormula06,
  TaxBoxOption07, TaxBoxFormula07, TaxBoxOption08, TaxBoxFormula08)
VALUES (2000, char(1), 1, '1+2', 1, '3-4', 1, '30-1-10-11', 1, '4+12+9', 1, '30-11');

CREATE TABLE CustomerMaster (CustomerCode TEXT, CustomerDesc TEXT, CountryCode TEXT, ExemptRef TEXT);
INSERT INTO CustomerMaster VALUES
  ('UK001', 'Baker Street Supplies Ltd', 'GB', ''),
  ('FR001', 'Ateliers du Lac SARL', 'FR', '40303265045'),
  ('DE001', 'Nordwind Maschinenbau GmbH', 'DE', '811907980'),
  ('IE001', 'Bridgewater Supplies Limited', 'IE', '6388047V'),
  ('NL001', 'Van Dalen Textiel B.V.', 'NL', '004495445B01');

CREATE TABLE FinancialCategories (FinCode TEXT, FinDesc TEXT);
INSERT INTO FinancialCategories VALUES ('B30', 'Other Current Liabilities'), ('I10', 'Sales');

CREATE TABLE LedgerMaster (AccNumber TEXT, AccDesc TEXT, FinancialCategory TEXT);
INSERT INTO LedgerMaster VALUES ('9500000', 'VAT control', 'B30'), ('1000000', 'Sales', 'I10');

-- GDC: D = a customer's (debtor's) row, C = a supplier's (creditor's). Customer rows are
-- positive (credit notes negative), supplier rows negative (credit notes positive). CurrAmt
-- includes the tax; Amount and TaxAmt are the same figures in the home currency.
CREATE TABLE LedgerTransactions (PPeriod INTEGER, Ddate DATE, GDC TEXT, AccNumber TEXT,
  Etype INTEGER, TaxType INTEGER, Country TEXT, CurrAmt REAL, ThisCurrTaxAmount REAL,
  Amount REAL, TaxAmt REAL);
INSERT INTO LedgerTransactions (PPeriod, Ddate, GDC, AccNumber, Etype, TaxType, Country, CurrAmt, ThisCurrTaxAmount) VALUES
  (101, '2024-01-15', 'D', 'UK001', 1, 1, 'GB', 1200.00, 200.00),
  (102, '2024-02-10', 'D', 'UK001', 1, 1, 'GB', 3060.48, 510.08),
  (103, '2024-03-05', 'D', 'UK001', 1, 1, 'GB', -240.00, -40.00),
  (102, '2024-02-20', 'D', 'UK001', 1, 2, 'GB', 450.00, 0),
  (101, '2024-01-22', 'D', 'FR001', 1, 4, 'FR', 2500.00, 0),
  (102, '2024-02-14', 'D', 'DE001', 1, 4, 'DE', 4000.00, 0),
  (103, '2024-03-18', 'D', 'NL001', 1, 4, 'NL', 1500.00, 0),
  (103, '2024-03-25', 'D', 'IE001', 1, 4, 'IE', 900.00, 0),
  (104, '2024-04-03', 'D', 'UK001', 1, 1, 'GB', 600.00, 100.00),
  (104, '2024-04-09', 'D', 'FR001', 1, 4, 'FR', 700.00, 0),
  (101, '2024-01-10', 'C', 'SUP01', 2, 1, 'GB', -1800.00, -300.00),
  (102, '2024-02-05', 'C', 'SUP01', 2, 1, 'GB', -724.62, -120.77),
  (103, '2024-03-12', 'C', 'SUP01', 2, 1, 'GB', 120.00, 20.00),
  (102, '2024-02-28', 'C', 'SUP02', 2, 2, 'GB', -350.00, 0),
  (103, '2024-03-08', 'C', 'SUP03', 2, 5, 'DE', -2000.00, 0),
  (104, '2024-04-15', 'C', 'SUP01', 2, 1, 'GB', -480.00, -80.00);
UPDATE LedgerTransactions SET Amount = CurrAmt, TaxAmt = ThisCurrTaxAmount;
