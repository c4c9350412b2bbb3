-- Stand-in for the company database server: a company database (e.g. TWO), any database name without its own
-- schema file. Plain SQLite; applied once when the database file is first created. The host's master tables the
-- jobs look up (a few rows a person can change) and the add-in tables its jobs read and write.

CREATE TABLE RM00101 (                      -- customers
  CUSTNMBR varchar(15) COLLATE NOCASE PRIMARY KEY,
  CUSTNAME varchar(64) COLLATE NOCASE
);
INSERT INTO RM00101 VALUES ('AARONFIT0001', 'Aaron Fitz Electrical');
INSERT INTO RM00101 VALUES ('ADAMPARK0001', 'Adam Park Resort');

CREATE TABLE PM00200 (                      -- vendors
  VENDORID varchar(15) COLLATE NOCASE PRIMARY KEY,
  VENDNAME varchar(64) COLLATE NOCASE
);
INSERT INTO PM00200 VALUES ('ACETRAVE0001', 'A Travel Company');

CREATE TABLE IV00101 (                      -- items
  ITEMNMBR varchar(31) COLLATE NOCASE PRIMARY KEY,
  ITEMDESC varchar(100) COLLATE NOCASE
);
INSERT INTO IV00101 VALUES ('100XLG', 'Green Phone');

CREATE TABLE UPR00100 (                     -- employees
  EMPLOYID varchar(15) COLLATE NOCASE PRIMARY KEY,
  EMPLNAME varchar(64) COLLATE NOCASE
);
INSERT INTO UPR00100 VALUES ('ACKE0001', 'Ackerman, Pilar');

CREATE TABLE GL00105 (                      -- account index
  ACTINDX int PRIMARY KEY,
  ACTNUMBR_1 varchar(9) COLLATE NOCASE,
  ACTNUMST varchar(129) COLLATE NOCASE
);
INSERT INTO GL00105 VALUES (1, '000', '000-1100-00');

CREATE TABLE SOP10100 (                     -- sales documents (work)
  SOPTYPE smallint,
  SOPNUMBE varchar(21) COLLATE NOCASE,
  BACHNUMB varchar(15) COLLATE NOCASE,
  ORKEY varchar(21) COLLATE NOCASE,
  PRIMARY KEY (SOPTYPE, SOPNUMBE)
);

CREATE TABLE SOP30100 (                     -- sales documents (history)
  SOPTYPE smallint,
  SOPNUMBE varchar(21) COLLATE NOCASE,
  BACHNUMB varchar(15) COLLATE NOCASE,
  ORKEY varchar(21) COLLATE NOCASE,
  PRIMARY KEY (SOPTYPE, SOPNUMBE)
);

CREATE TABLE TGPsystemConfig (              -- the add-in's settings per company
  varTGPsystemConfigCode varchar(100) COLLATE NOCASE,
  varTGPsystemConfigModule varchar(100) COLLATE NOCASE,
  varTGPsystemConfigWindow varchar(100) COLLATE NOCASE,
  varTGPsystemConfigField varchar(255) COLLATE NOCASE
);

CREATE TABLE CO00400 (                      -- the add-in's users
  USERID varchar(15) COLLATE NOCASE PRIMARY KEY,
  CO_DES_EMAIL varchar(255) COLLATE NOCASE
);

CREATE TABLE CO00101 (                      -- extension window tabs
  CO_snamecfg varchar(100) COLLATE NOCASE,
  CO_sgpwindowcfg varchar(100) COLLATE NOCASE,
  CO_stabcfg varchar(100) COLLATE NOCASE
);

CREATE TABLE tgp_FormTabs (                 -- extension window tabs of each host window (schema VelveTia_tgp01100)
  SQLWindow varchar(100) COLLATE NOCASE,
  SQLTable varchar(128) COLLATE NOCASE,
  SQLType varchar(30) COLLATE NOCASE,
  PostImage varchar(100) COLLATE NOCASE,
  WindowCaption varchar(100) COLLATE NOCASE,
  Error varchar(255) COLLATE NOCASE,
  PopulateFields varchar(30) COLLATE NOCASE
);

CREATE TABLE TGPElasticFormDesigner (       -- extension window designer: the size of each window's extension
  WINDOW varchar(100) COLLATE NOCASE PRIMARY KEY,
  ELASTICSIZE int
);

CREATE TABLE TGPElasticFormDefine (         -- extension window designer: the fields, read by position (0-38)
  WINDOW varchar(100) COLLATE NOCASE,
  COL01 varchar(255) COLLATE NOCASE,
  CONTROLTYPE varchar(30) COLLATE NOCASE,   -- Date, ComboBox, TreeView, Grid, else a text box
  COL03 varchar(255) COLLATE NOCASE,
  COL04 varchar(255) COLLATE NOCASE,
  EXTEND varchar(1) COLLATE NOCASE,         -- '1': the combo box's list can be extended
  COL06 varchar(255) COLLATE NOCASE,
  DATATYPE varchar(30) COLLATE NOCASE,
  COL08 varchar(255) COLLATE NOCASE,
  TABNAME varchar(100) COLLATE NOCASE,      -- also the field's name
  COL10 varchar(255) COLLATE NOCASE,
  COL11 varchar(255) COLLATE NOCASE,
  COL12 varchar(255) COLLATE NOCASE,
  CONTROLTOP int DEFAULT 0,
  CONTROLLEFT int DEFAULT 0,
  COL15 varchar(255) COLLATE NOCASE,
  ELASTICCONTROLID int DEFAULT 0,
  SQLSCRIPT varchar(4000) COLLATE NOCASE DEFAULT '',
  COMBOVALUES varchar(4000) COLLATE NOCASE, -- a combo box's values, else 'id,left,top,tab[,extra]'
  COL19 varchar(255) COLLATE NOCASE,
  COL20 varchar(255) COLLATE NOCASE,
  TABID int DEFAULT 0,                      -- also a combo box's default value
  COL22 varchar(255) COLLATE NOCASE,
  COL23 varchar(255) COLLATE NOCASE,
  COL24 varchar(255) COLLATE NOCASE,
  COL25 varchar(255) COLLATE NOCASE,
  LISTSQLSCRIPT varchar(4000) COLLATE NOCASE DEFAULT '', -- a tree view's or grid's SQL
  COL27 varchar(255) COLLATE NOCASE,
  COL28 varchar(255) COLLATE NOCASE,
  DISPLAYONLY varchar(1) COLLATE NOCASE DEFAULT '0',
  COL30 varchar(255) COLLATE NOCASE,
  COL31 varchar(255) COLLATE NOCASE,
  COL32 varchar(255) COLLATE NOCASE,
  COL33 varchar(255) COLLATE NOCASE,
  COL34 varchar(255) COLLATE NOCASE,
  COL35 varchar(255) COLLATE NOCASE,
  TABIMAGE varchar(100) COLLATE NOCASE,
  TOOLTIP varchar(255) COLLATE NOCASE,
  GPLINK varchar(255) COLLATE NOCASE DEFAULT ''
);

CREATE TABLE ElasticTabs (                  -- extension window designer: windows whose tables are created
  CREATED int DEFAULT 0,
  WINDOW varchar(100) COLLATE NOCASE
);

-- The extension window's width, by the host window's name (the designer keeps it without spaces); no row gives 0.
INSERT INTO __procedures (name, params, body) VALUES ('CO_advGet_ElasticSizeColumn', '@COLUMN varchar(100)',
  'SELECT ELASTICSIZE FROM TGPElasticFormDesigner WHERE WINDOW = REPLACE(@COLUMN, '' '', '''')');

CREATE TABLE CO00301 (                      -- clean-up codes
  codeId int,
  CmpanyId smallint
);

CREATE TABLE CO00302 (                      -- scheduled jobs (event log clean-up)
  CmpanyId smallint,
  JobType varchar(10) COLLATE NOCASE,
  JobCode int,
  codeId int,
  NbOcc int,
  FromDate datetime,
  FreqCode varchar(20) COLLATE NOCASE,
  LastExecution datetime,
  LastOcc int,
  Category varchar(50) COLLATE NOCASE,
  User_Name varchar(30) COLLATE NOCASE,
  Enabled tinyint,
  LimitTo int,
  LimitBy varchar(20) COLLATE NOCASE,
  LimitOcc int,
  LimitIn varchar(20) COLLATE NOCASE,
  LimitNext datetime
);

CREATE TABLE CO_NextIDConfig (              -- next ID rules per entity
  Entity varchar(30) COLLATE NOCASE,
  NextIDField varchar(30) COLLATE NOCASE,
  FieldValue varchar(100) COLLATE NOCASE
);

CREATE TABLE CO_CUSTMNTS_Notes_Header (     -- notes of an extension window
  RECORD_ID INTEGER PRIMARY KEY AUTOINCREMENT,
  KEY_ID varchar(50) COLLATE NOCASE,
  Create_Date datetime,
  INITIALS varchar(10) COLLATE NOCASE,
  ALERT_REMINDER tinyint,
  ALERT_REQUIRED tinyint,
  NOTE text COLLATE NOCASE
);

CREATE TABLE tglItemClass (                 -- item classes, as the item class paste writes them
  CLASSID varchar(255) COLLATE NOCASE,
  DESCRIPTN varchar(255) COLLATE NOCASE,
  SHRTDESC numeric,
  ITMTRKOP numeric,
  SERLTTOP numeric,
  INACTIVE varchar(255) COLLATE NOCASE,
  LOTEXPWARN numeric,
  LOTNUMBERED numeric,
  LOTEXPNDATE numeric,
  LOTMXXDD numeric,
  LOTMNXDD numeric,
  LOTSLDAY numeric,
  LOTSLMO numeric,
  LOTSLYR varchar(255) COLLATE NOCASE,
  LOTSLCD numeric,
  USCATVLS_1 varchar(255) COLLATE NOCASE,
  LOTORIGIN numeric,
  DFLTMINMGTTYPE varchar(255) COLLATE NOCASE,
  LOTATRIBRULEID varchar(255) COLLATE NOCASE,
  LOTATRIBTMPLID numeric,
  SERATRIBRULEID varchar(255) COLLATE NOCASE,
  SERATRIBTMPLID varchar(255) COLLATE NOCASE,
  SERATRIBMASKID varchar(255) COLLATE NOCASE,
  LOTATRIBMASKID varchar(255) COLLATE NOCASE,
  ADJCOGSACT varchar(255) COLLATE NOCASE,
  ASSETACCT varchar(255) COLLATE NOCASE,
  INVINDXACCT numeric,
  SLSINDXACCT varchar(255) COLLATE NOCASE,
  ADJCOGSACTIDX varchar(255) COLLATE NOCASE,
  ASSETIDX varchar(255) COLLATE NOCASE,
  INVINDXIDX varchar(255) COLLATE NOCASE,
  NEGINVACCT varchar(255) COLLATE NOCASE,
  NEGINVIDX varchar(255) COLLATE NOCASE,
  PURINDXACCT varchar(255) COLLATE NOCASE,
  PURINDXIDX varchar(255) COLLATE NOCASE,
  SLSINDXIDX varchar(255) COLLATE NOCASE,
  VARPURACCT varchar(255) COLLATE NOCASE,
  VARPURIDX varchar(255) COLLATE NOCASE,
  WIPINDXACCT varchar(255) COLLATE NOCASE,
  WIPINDXIDX varchar(255) COLLATE NOCASE,
  INSRCOST varchar(255) COLLATE NOCASE,
  PRCHSCLCT varchar(255) COLLATE NOCASE,
  PRCNGMTH varchar(255) COLLATE NOCASE,
  VARIANCEACCT varchar(255) COLLATE NOCASE,
  VARIANCEIDX numeric,
  ACCRUACCT numeric,
  ACCRUIDX numeric,
  SVCCHARGE numeric,
  SERVICE numeric,
  SOPTYPE4RTN numeric,
  SOPTYPE4 numeric,
  SOPTYPE3 varchar(255) COLLATE NOCASE,
  SOPTYPE26 varchar(255) COLLATE NOCASE,
  SOPTYPE2 varchar(255) COLLATE NOCASE,
  SOPTYPE1 varchar(255) COLLATE NOCASE,
  UOFM varchar(255) COLLATE NOCASE
);
