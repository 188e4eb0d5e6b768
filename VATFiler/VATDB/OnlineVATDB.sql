-- OnlineVATDB.db3: the empty database that the build makes beside the exe (VATDB\OnlineVATDB.db3).
-- This is the base schema, as it is before Common.UpdateDatabase adds its two columns (see end).
-- Declared types follow System.Data.SQLite's mapping: INTEGER->Int64, INT->Int32, BOOLEAN->Boolean,
-- REAL->Double, TEXT->String, BLOB->Byte(), DATE/DATETIME->DateTime (parsed from ISO text).
-- Dates are ISO text: DATE('yyyy-MM-dd'), DATETIME('NOW','localtime'), or a literal 'yyyy-MM-dd'.
-- There are no REFERENCES clauses because DeleteVATSchedule and UnLinkCompany delete the parent row first.

CREATE TABLE MstSetting (                 -- exactly one row (seeded below)
    cSubmitPath TEXT, cPollingPath TEXT, FK_LastModifiedBy INTEGER
    -- iUserID INT DEFAULT 1              <- added at run time by Common.UpdateDatabase
);

CREATE TABLE MstAgent (
    PK_AgentID INTEGER PRIMARY KEY AUTOINCREMENT,
    cAgentID TEXT,                        -- '1' for admin; otherwise MstSetting.iUserID+1
    cAgentCompanyName TEXT, cAddress TEXT, cPostCode TEXT, cCountry TEXT,
    cTitle TEXT, cForename TEXT, cSurname TEXT,
    cEmailType TEXT,                      -- 'Work' / 'Personal'
    cPersonalEmailID TEXT, cWorkEmailID TEXT,
    cPhoneType TEXT, cPhoneNumber TEXT, cPhoneExtn TEXT, cMobileType TEXT, cMobileNumber TEXT,
    cFaxType TEXT, cFaxNumber TEXT, cFaxExtn TEXT,
    cUserName TEXT,
    cPassword TEXT,                       -- lower-case hex MD5
    bIsAdmin BOOLEAN,                     -- frmAgentMaster tests AgentRow("bIsAdmin") = True
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE MstCompany (
    PK_CompanyID INTEGER PRIMARY KEY AUTOINCREMENT,
    cCompanyName TEXT, cContactName TEXT, cContactTitle TEXT, cContactForename TEXT, cContactSurname TEXT,
    bIsWorkEmail INTEGER,                 -- bound as '1'/'0' text; INTEGER affinity stores 1/0
    cWorkEmail TEXT, cPersonalEmail TEXT,
    cLandLineType TEXT, cLandLineNumber TEXT, cLandLineExtension TEXT, cMobileType TEXT, cMobileNumber TEXT,
    bPreferedLadLine INTEGER,             -- sic
    cFaxType TEXT, cFaxNumber TEXT, cFaxExtension TEXT,
    cHRMCUserName TEXT, cHRMCPassword TEXT,   -- sic (HRMC)
    IsLinkToSageCompany INTEGER,          -- '1'/'0'; DataView filter "IsLinkToSageCompany=1"
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME,
    cVATRegNo TEXT,
    cECUserName TEXT,                     -- NULL means no EC login (the code tests IsDBNull)
    cECPassword TEXT, cBranchNo TEXT, cPostCode TEXT, cSubmitterName TEXT
);

CREATE TABLE MstCompany_AL (              -- the code never writes this table; the triggers below fill it
    PK_CompanyID_AL INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_CompanyID INTEGER,                 -- the columns from here on match MstCompany, in the same order
    cCompanyName TEXT, cContactName TEXT, cContactTitle TEXT, cContactForename TEXT, cContactSurname TEXT,
    bIsWorkEmail INTEGER, cWorkEmail TEXT, cPersonalEmail TEXT,
    cLandLineType TEXT, cLandLineNumber TEXT, cLandLineExtension TEXT, cMobileType TEXT, cMobileNumber TEXT,
    bPreferedLadLine INTEGER, cFaxType TEXT, cFaxNumber TEXT, cFaxExtension TEXT,
    cHRMCUserName TEXT, cHRMCPassword TEXT, IsLinkToSageCompany INTEGER,
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME,
    cVATRegNo TEXT, cECUserName TEXT, cECPassword TEXT, cBranchNo TEXT, cPostCode TEXT, cSubmitterName TEXT,
    cPreferdFaxNumber TEXT,               -- selected by GetAuditRecords; not in any other table
    cTransactionType TEXT                 -- 'Insert' / 'Update' / 'Delete'
);

CREATE TABLE MstModule (
    PK_ModuleID INTEGER PRIMARY KEY AUTOINCREMENT,
    cSModuleName TEXT                     -- clsScreenRights matches 'Settings' literally
);

CREATE TABLE MstScreen (
    PK_ScreenID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_ModuleID INTEGER,
    cScreenName TEXT                      -- matched literally by the Select Case in frmMainOnlineVAT
);

CREATE TABLE MstVatSchedule (
    PK_VatSheduleID INTEGER PRIMARY KEY AUTOINCREMENT,    -- sic "Shedule"
    cScheduleTitle TEXT, FK_CompanyID INTEGER,
    dStartDate DATE, dEndDate DATE, dDueDate DATE,        -- 'yyyy-MM-dd', compared as text
    cOtherDetails TEXT, FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE MstECSchedule (
    PK_ECSheduleID INTEGER PRIMARY KEY AUTOINCREMENT,     -- sic
    cScheduleTitle TEXT, FK_CompanyID INTEGER,
    dStartDate DATE, dEndDate DATE, dDueDate DATE,
    cOtherDetails TEXT, FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE MstPartnerCompany (
    PK_PartnerCompanyID INTEGER PRIMARY KEY AUTOINCREMENT,
    cPartnerCompanyPath TEXT, cPartnerCompanyName TEXT, cPartnerCompanyDataPath TEXT,
    cConnectionString TEXT,               -- Pervasive connection string
    bIsPartnerCompanyActive INTEGER DEFAULT 1,            -- only a grid column is bound to it; never written
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME  -- Date('yyyy-MM-dd')
);

CREATE TABLE MstEvolutionCompany (
    PK_EvolutionCompanyID INTEGER PRIMARY KEY AUTOINCREMENT,
    cCompanyName TEXT, cCompanyServerName TEXT, bIsEvolutionCompanyActive INTEGER,
    cConnectionString TEXT,               -- SQL Server connection string
    cDatabaseName TEXT, FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE TrnAgentCompany (
    PK_AgentCompanyID INTEGER PRIMARY KEY AUTOINCREMENT,  -- the code never names this key
    FK_AgentID INTEGER, FK_CompanyID INTEGER, FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE TrnAgentScreen (
    PK_AgentScreenID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_ScreenID INTEGER, FK_AgentID INTEGER, bIsAssigned INTEGER,
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE TrnCompanyLinking (
    PK_CompanyLinkingID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_CompanyID INTEGER,                 -- MstCompany
    FK_SageCompany INTEGER,               -- MstPartnerCompany if bIsPartnerCompany=1, else MstEvolutionCompany
    bIsPartnerCompany INTEGER,
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME  -- literal 'yyyy-MM-dd'
);

CREATE TABLE TrnGLAccountMapping (
    PK_GLAccountMappingID INTEGER PRIMARY KEY AUTOINCREMENT,  -- the code never names this key
    FK_CompanyLinkingID INTEGER,
    cVATDueOutput TEXT, cVATDueEC TEXT, cInputVATReclaimed TEXT,   -- account no. / tax box / tax code
    cNetSaleOutput TEXT, cNetPurchaseInput TEXT, cNetECSupply TEXT,
    cNetECAquisition TEXT,                -- sic
    cAASBalancePayment TEXT,
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME,
    bIsTaxType BOOLEAN                    -- clsSubmitVatReturn.GetGLAccounts tests = True
);

CREATE TABLE TrnVatReturns (
    PK_VatReturnID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_VatScheduleID INTEGER, bIsManual INTEGER,
    fVATDueOutput REAL, fVATDueEC REAL, fTotalVAT REAL, fInputVATReclaimed REAL, fNetVAT REAL,
    fNetSaleOutput REAL, fNetPurchaseInput REAL, fNetECSupply REAL, fNetECAquisition REAL,
    fAASBalancePayment REAL,
    bIsProcessed INTEGER, FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME
);

CREATE TABLE TrnVatReturns_AL (           -- the code never writes this table; the triggers below fill it
    PK_VatReturnID_AL INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_VatReturnID INTEGER,               -- the columns from here on match TrnVatReturns, in the same order
    FK_VatScheduleID INTEGER, bIsManual INTEGER,
    fVATDueOutput REAL, fVATDueEC REAL, fTotalVAT REAL, fInputVATReclaimed REAL, fNetVAT REAL,
    fNetSaleOutput REAL, fNetPurchaseInput REAL, fNetECSupply REAL, fNetECAquisition REAL,
    fAASBalancePayment REAL,
    bIsProcessed INTEGER, FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME,
    cTransactionType TEXT
);

CREATE TABLE TrnVATSubmitted (
    PK_VatSubmittedID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_VatReturnID INTEGER,
    cCorrelationID TEXT,
    cStatus TEXT,                         -- 'acknowledgement' / 'response' / 'error'
    LastModifiedDate DATETIME,
    cVatXML BLOB,                         -- bytes of the gateway reply file (read back as Byte())
    fVATTax REAL, cMessage TEXT,
    cSubmitXML BLOB                       -- bytes of the submitted file
);

CREATE TABLE TrnActionHistory (
    PK_ActionHistoryID INTEGER PRIMARY KEY AUTOINCREMENT, -- the code never names this key
    FK_AgentID INTEGER, FK_CompanyID INTEGER, FK_VatReturnID INTEGER,
    cVatXML BLOB, cStatus TEXT, FK_VatScheduleID INTEGER, bIsManual INTEGER,
    fVATDueOutput REAL, fVATDueEC REAL, fTotalVAT REAL, fInputVATReclaimed REAL, fNetVAT REAL,
    fNetSaleOutput REAL, fNetPurchaseInput REAL, fNetECSupply REAL, fNetECAquisition REAL,
    fAASBalancePayment REAL,
    dProcessDate DATETIME, cCorrelationID TEXT, cResponse TEXT, cErrorMsg TEXT
);

CREATE TABLE TrnECSales (
    PK_ECSalesID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_ECScheduleID INTEGER, bIsManual INTEGER,
    cSubRef TEXT, cCountryCode TEXT, cVatNo TEXT,
    fTotalSales REAL,                     -- bound as text; REAL affinity converts it
    iIndicator INTEGER, bIsProcessed INTEGER,
    FK_LastModifiedBy INTEGER, LastModifiedDate DATETIME, cCustomerName TEXT
    -- bIsValidEntry INT DEFAULT 0        <- added at run time by Common.UpdateDatabase
    -- , FK_VatScheduleID INTEGER         <- only for dead code clsECSaleList.GetTotalSale
);

CREATE TABLE TrnECSalesSubmitted (
    PK_ECSalesSubmittedID INTEGER PRIMARY KEY AUTOINCREMENT,
    FK_ECSalesID INTEGER,                 -- holds MstECSchedule.PK_ECSheduleID, not a PK_ECSalesID
    cCorrelationID TEXT, cStatus TEXT, LastModifiedDate DATETIME,
    cVatXML BLOB, fVATTax REAL, cMessage TEXT, cSubmitXML BLOB
);

CREATE TABLE TrnECActionHistory (
    PK_ECActionHistoryID INTEGER PRIMARY KEY AUTOINCREMENT,  -- the code never names this key
    FK_AgentID INTEGER, FK_CompanyID INTEGER,
    FK_ECSalesID INTEGER,                 -- holds the schedule ID as well
    cVatXML BLOB, cStatus TEXT, FK_ECScheduleID INTEGER, bIsManual INTEGER,
    iTotalTax INTEGER, iLines INTEGER, dProcessDate DATETIME, cCorrelationID TEXT, cMessage TEXT
    -- , FK_VatScheduleID INTEGER         <- only for dead code clsECSaleList.InsertECActionHistory
);

-- Audit triggers (inferred). No .vb file writes the two *_AL tables, yet frmCompanyAudit and
-- frmSubmitVATAudit read them and CheckAgentIsUsed counts their rows. The *_AL tables keep their
-- base table's column order, so these triggers can copy the row with m.* / r.*.
CREATE TRIGGER trgMstCompany_AI AFTER INSERT ON MstCompany BEGIN
  INSERT INTO MstCompany_AL SELECT NULL, m.*, NULL, 'Insert' FROM MstCompany m WHERE m.PK_CompanyID = NEW.PK_CompanyID; END;
CREATE TRIGGER trgMstCompany_AU AFTER UPDATE ON MstCompany BEGIN
  INSERT INTO MstCompany_AL SELECT NULL, m.*, NULL, 'Update' FROM MstCompany m WHERE m.PK_CompanyID = NEW.PK_CompanyID; END;
CREATE TRIGGER trgMstCompany_BD BEFORE DELETE ON MstCompany BEGIN
  INSERT INTO MstCompany_AL SELECT NULL, m.*, NULL, 'Delete' FROM MstCompany m WHERE m.PK_CompanyID = OLD.PK_CompanyID; END;
CREATE TRIGGER trgTrnVatReturns_AI AFTER INSERT ON TrnVatReturns BEGIN
  INSERT INTO TrnVatReturns_AL SELECT NULL, r.*, 'Insert' FROM TrnVatReturns r WHERE r.PK_VatReturnID = NEW.PK_VatReturnID; END;
CREATE TRIGGER trgTrnVatReturns_AU AFTER UPDATE ON TrnVatReturns BEGIN
  INSERT INTO TrnVatReturns_AL SELECT NULL, r.*, 'Update' FROM TrnVatReturns r WHERE r.PK_VatReturnID = NEW.PK_VatReturnID; END;
CREATE TRIGGER trgTrnVatReturns_BD BEFORE DELETE ON TrnVatReturns BEGIN
  INSERT INTO TrnVatReturns_AL SELECT NULL, r.*, 'Delete' FROM TrnVatReturns r WHERE r.PK_VatReturnID = OLD.PK_VatReturnID; END;

-- Seed data: rows the code reads but never inserts.
-- The MstSetting row must exist before UpdateDatabase runs, so that the ALTER's DEFAULT 1 gives it
-- iUserID = 1 (admin is hard-coded as cAgentID '1', and the next agent gets iUserID+1). Only the unused
-- Common.GetHMRCSetting reads the two URLs.
INSERT INTO MstSetting (cSubmitPath, cPollingPath, FK_LastModifiedBy) VALUES
 ('https://transaction-engine.tax.service.gov.uk/submission', 'https://transaction-engine.tax.service.gov.uk/poll', 1);

INSERT INTO MstModule (PK_ModuleID, cSModuleName) VALUES   -- names taken from the nav-bar groups
 (1,'Administration'), (2,'Manage VAT Submission'), (3,'Manage EC Sales List'), (4,'Reports'), (5,'Settings');

INSERT INTO MstScreen (PK_ScreenID, FK_ModuleID, cScreenName) VALUES  -- must match the Case strings exactly
 (1,1,'VAT Company'), (2,1,'Pastel Partner Company'), (3,1,'Pastel Evolution Company'), (4,1,'Users'),
 (5,1,'Link Company'), (6,1,'Assign User To Company'),           -- capital T, not as in the menu caption
 (7,2,'VAT Schedule'), (8,2,'Add/Edit VAT Return'), (9,2,'Submit VAT to HMRC Gateway'),
 (10,3,'EC Sales Schedule'), (11,3,'Add EC Sales Details'), (12,3,'Submit EC Sales List to HMRC'),
 (13,4,'VAT Returns Submission Report'), (14,4,'VAT Returns Overdue Report'), (15,4,'EC Sales Submission Report'),
 (16,5,'Data Location'), (17,5,'Screen Access');                -- module 'Settings' screens are never granted

-- Run-time upgrade: do NOT run it here. Common.UpdateDatabase (frmMainOnlineVAT_Load) runs these when a
-- probe SELECT fails with "no such column":
--   alter table MstSetting add column iUserID INT DEFAULT 1
--   alter table TrnECSales add column bIsValidEntry INT DEFAULT 0
-- Creating both columns up front is harmless, because the probes then find them and skip the ALTERs.
