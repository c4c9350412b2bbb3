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

CREATE TABLE pop10400 (                     -- receipts: the receivings paste looks up a receipt number and the last variances
  POPRCPTNUMBER varchar(17) COLLATE NOCASE,
  BACHNUMB varchar(15) COLLATE NOCASE,
  RECEIPTLINEARYVARIANCE int,
  UNITCOSTVARIANCE int
);

CREATE TABLE CO_tgpReceivingsLabels (       -- the receivings paste's labels of the user-defined columns (first row)
  LABEL01 varchar(100) COLLATE NOCASE,
  LABEL02 varchar(100) COLLATE NOCASE,
  LABEL03 varchar(100) COLLATE NOCASE,
  LABEL04 varchar(100) COLLATE NOCASE,
  LABEL05 varchar(100) COLLATE NOCASE,
  LABEL06 varchar(100) COLLATE NOCASE,
  LABEL07 varchar(100) COLLATE NOCASE,
  LABEL08 varchar(100) COLLATE NOCASE,
  LABEL09 varchar(100) COLLATE NOCASE,
  LABEL10 varchar(100) COLLATE NOCASE,
  LABEL11 varchar(100) COLLATE NOCASE,
  LABEL12 varchar(100) COLLATE NOCASE,
  LABEL13 varchar(100) COLLATE NOCASE,
  LABEL14 varchar(100) COLLATE NOCASE,
  LABEL15 varchar(100) COLLATE NOCASE,
  LABEL16 varchar(100) COLLATE NOCASE,
  LABEL17 varchar(100) COLLATE NOCASE,
  LABEL18 varchar(100) COLLATE NOCASE,
  LABEL19 varchar(100) COLLATE NOCASE,
  LABEL20 varchar(100) COLLATE NOCASE,
  LABEL21 varchar(100) COLLATE NOCASE,
  LABEL22 varchar(100) COLLATE NOCASE,
  LABEL23 varchar(100) COLLATE NOCASE,
  LABEL24 varchar(100) COLLATE NOCASE,
  LABEL25 varchar(100) COLLATE NOCASE,
  LABEL26 varchar(100) COLLATE NOCASE,
  LABEL27 varchar(100) COLLATE NOCASE,
  LABEL28 varchar(100) COLLATE NOCASE,
  LABEL29 varchar(100) COLLATE NOCASE,
  LABEL30 varchar(100) COLLATE NOCASE,
  LABEL31 varchar(100) COLLATE NOCASE,
  LABEL32 varchar(100) COLLATE NOCASE,
  LABEL33 varchar(100) COLLATE NOCASE,
  LABEL34 varchar(100) COLLATE NOCASE,
  LABEL35 varchar(100) COLLATE NOCASE
);

CREATE TABLE CO_tgpReceivingsPaste (        -- receipt lines staged by the receivings paste
  LINESEQ int,
  POPTYPE numeric,
  POPRCTNM varchar(500) COLLATE NOCASE,
  VNDDOCNM varchar(500) COLLATE NOCASE,
  ITEMNMBR varchar(500) COLLATE NOCASE,
  ITEMDESC varchar(500) COLLATE NOCASE,
  VENDORID varchar(500) COLLATE NOCASE,
  UNITCOST numeric,
  LOCNCODE varchar(500) COLLATE NOCASE,
  UOFM varchar(500) COLLATE NOCASE,
  DOCDATE datetime,
  XCHGRATE numeric,
  CURNCYID varchar(500) COLLATE NOCASE,
  PONUMBER varchar(500) COLLATE NOCASE,
  EXTDCOST numeric,
  TRDISAMT numeric,
  FRTAMNT numeric,
  SHIPMTHD varchar(500) COLLATE NOCASE,
  TAXSCHID varchar(500) COLLATE NOCASE,
  QTYSHPPD numeric,
  QTYINVCD numeric,
  TAXAMNT numeric,
  MSCCHAMT numeric,
  VNDITNUM varchar(500) COLLATE NOCASE,
  VNDITDSC varchar(500) COLLATE NOCASE,
  ORUNTCST numeric,
  PURCHACCT varchar(500) COLLATE NOCASE,
  BACHNUMB varchar(500) COLLATE NOCASE,
  SUBTOTAL numeric,
  DUEDATE datetime,
  PYMTRMID varchar(500) COLLATE NOCASE,
  REFRENCE varchar(500) COLLATE NOCASE,
  COMMNTID varchar(500) COLLATE NOCASE,
  DISAVAMT numeric,
  SERLTNUM varchar(500) COLLATE NOCASE,
  NONINVEN numeric,
  PROJECTID varchar(500) COLLATE NOCASE,
  COSTCATID varchar(500) COLLATE NOCASE,
  BUDGETID varchar(500) COLLATE NOCASE,
  ACTIVITYID varchar(500) COLLATE NOCASE,
  CONTRACTID varchar(500) COLLATE NOCASE,
  COMMENT varchar(500) COLLATE NOCASE,
  PRMDATE datetime,
  VENDNAME varchar(500) COLLATE NOCASE,
  POLNENUM varchar(500) COLLATE NOCASE,
  SHIPTRACKNO varchar(500) COLLATE NOCASE,
  CHEKBKID varchar(500) COLLATE NOCASE,
  USERDEF01 varchar(500) COLLATE NOCASE,
  USERDEF02 varchar(500) COLLATE NOCASE,
  USERDEF03 varchar(500) COLLATE NOCASE,
  USERDEF04 varchar(500) COLLATE NOCASE,
  USERDEF05 varchar(500) COLLATE NOCASE,
  USERDEF06 varchar(500) COLLATE NOCASE,
  USERDEF07 varchar(500) COLLATE NOCASE,
  USERDEF08 varchar(500) COLLATE NOCASE,
  USERDEF09 varchar(500) COLLATE NOCASE,
  USERDEF10 varchar(500) COLLATE NOCASE,
  USERDEF11 varchar(500) COLLATE NOCASE,
  USERDEF12 varchar(500) COLLATE NOCASE,
  USERDEF13 varchar(500) COLLATE NOCASE,
  USERDEF14 varchar(500) COLLATE NOCASE,
  USERDEF15 varchar(500) COLLATE NOCASE,
  USERDATE01 datetime,
  USERDATE02 datetime,
  USERDATE03 datetime,
  USERDATE04 datetime,
  USERDATE05 datetime,
  USERDATE06 datetime,
  USERDATE07 datetime,
  USERDATE08 datetime,
  USERDATE09 datetime,
  USERDATE10 datetime,
  USERDATE11 datetime,
  USERDATE12 datetime,
  USERDATE13 datetime,
  USERDATE14 datetime,
  USERDATE15 datetime,
  USERDATE16 datetime,
  USERDATE17 datetime,
  USERDATE18 datetime,
  USERDATE19 datetime,
  USERDATE20 datetime,
  ORD numeric,
  BINNMBR varchar(500) COLLATE NOCASE
);

CREATE TABLE CO_tgpReceivingsPasteErrors (  -- the import's errors
  ERRORMSG varchar(255) COLLATE NOCASE
);

CREATE TABLE POP10310 (                     -- receipt lines, as the receipt report reads them
  POPRCTNM varchar(17) COLLATE NOCASE,
  RCPTLNNM INTEGER PRIMARY KEY,
  PONUMBER varchar(17) COLLATE NOCASE,
  ITEMNMBR varchar(31) COLLATE NOCASE,
  ITEMDESC varchar(101) COLLATE NOCASE,
  UOFM varchar(9) COLLATE NOCASE,
  UNITCOST numeric,
  EXTDCOST numeric,
  LOCNCODE varchar(11) COLLATE NOCASE
);

-- The receivings paste's import: the staged lines become lines of their receipt; no error comes back.
INSERT INTO __procedures (name, params, body) VALUES ('CO_tgpReceivingsPasteImport', '@ERRORMSG nvarchar(255) OUTPUT',
  'INSERT INTO POP10310 (POPRCTNM, PONUMBER, ITEMNMBR, ITEMDESC, UOFM, UNITCOST, EXTDCOST, LOCNCODE) SELECT POPRCTNM, PONUMBER, ITEMNMBR, ITEMDESC, UOFM, UNITCOST, EXTDCOST, LOCNCODE FROM CO_tgpReceivingsPaste ORDER BY LINESEQ; SET @ERRORMSG = ''''');

-- A's day-change tick: the row whose description names the server date it reads.
CREATE TABLE SY04000 (
  ITEMNMBR varchar(31) COLLATE NOCASE,
  DSCRIPTN varchar(51) COLLATE NOCASE,
  ITEMDESC varchar(101) COLLATE NOCASE
);
-- Paste, copy, Save to Excel and Next ID (A's tgpPaste, tgpCopy/frmGrid, tgpSaveToExcel, tgpNextID/frmNextID): the host
-- tables these jobs read and write and the add-in's procedures they call, written from their callers.

CREATE TABLE GL10000 (                      -- journal entries (work): the journal entry paste writes them, Save to Excel reads them
  JRNENTRY int,
  RCTRXSQ numeric,
  BACHNUMB varchar(15) COLLATE NOCASE,
  REFRENCE varchar(31) COLLATE NOCASE,
  TRXDATE datetime,
  SOURCDOC varchar(11) COLLATE NOCASE
);

CREATE TABLE GL10001 (                      -- journal entry lines (work)
  JRNENTRY int,
  SQNCLINE numeric,
  ACTINDX int,
  DSCRIPTN varchar(31) COLLATE NOCASE,
  DEBITAMT numeric,
  CRDTAMNT numeric
);

CREATE TABLE GL20000 (                      -- journal entries (posted): the paste asks whether the number is posted
  JRNENTRY int,
  RCTRXSQ numeric
);

CREATE TABLE CO_tgpJEPaste (                -- the journal entry paste's lines (#tgpJE copies this layout): DOCID groups them by entry
  DOCID varchar(5) COLLATE NOCASE,
  BACHNUMB varchar(255) COLLATE NOCASE,
  JRNENTRY numeric,
  SQNCLINE numeric,
  SERIES numeric,
  DEBITAMT numeric,
  CRDTAMNT numeric,
  ACTNUMST varchar(255) COLLATE NOCASE,
  DSCRIPTN varchar(255) COLLATE NOCASE,
  REFRENCE varchar(255) COLLATE NOCASE,
  SOURCDOC varchar(255) COLLATE NOCASE,
  ORCTRNUM varchar(255) COLLATE NOCASE,
  ORDOCNUM varchar(255) COLLATE NOCASE,
  XCHGRATE numeric,
  RTCLCMTD numeric,
  CURNCYID varchar(255) COLLATE NOCASE,
  RATETPID varchar(255) COLLATE NOCASE,
  ORTRXTYP numeric,
  ORMSTRID varchar(255) COLLATE NOCASE,
  EXCHDATE datetime,
  ORMSTRNM varchar(255) COLLATE NOCASE,
  DENXRATE numeric,
  EXGTBLID varchar(255) COLLATE NOCASE,
  EXPNDATE datetime,
  DOCDATE datetime,
  CNTRLNUM varchar(255) COLLATE NOCASE,
  CUSTVNDR varchar(255) COLLATE NOCASE,
  STATQTY numeric,
  STATAMNT numeric,
  RATE numeric,
  FACTOR numeric,
  UNITCOST numeric,
  PROJAMNT numeric,
  TOLERANC numeric,
  DUEDATE datetime,
  HOLD numeric,
  USRDEFND1 varchar(255) COLLATE NOCASE,
  USRDEFND2 varchar(255) COLLATE NOCASE,
  USRDEFND3 varchar(255) COLLATE NOCASE,
  USRDEFND4 varchar(255) COLLATE NOCASE,
  USRDEFND5 varchar(255) COLLATE NOCASE,
  INTERID varchar(255) COLLATE NOCASE,
  DOCNUMBR varchar(255) COLLATE NOCASE,
  USERID varchar(255) COLLATE NOCASE,
  TRXDATE datetime,
  RVRSNGDT datetime,
  TRXTYPE numeric,
  HISTORY numeric,
  LEDGERID varchar(255) COLLATE NOCASE,
  NOTETEXT varchar(255) COLLATE NOCASE
);

CREATE TABLE CO_tgpAAPaste (                -- its analytical accounting lines (#tgpAA copies this layout, inserted without a column list)
  DOCID varchar(5) COLLATE NOCASE,
  AADEBIT numeric,
  AACREDIT numeric,
  AALINE numeric,
  AATRXDIM varchar(31) COLLATE NOCASE,
  AATRXDIMCODE varchar(31) COLLATE NOCASE,
  AANOTE varchar(255) COLLATE NOCASE,
  AAREFERENCE varchar(31) COLLATE NOCASE,
  AAVALUE numeric,
  AAOPTION numeric,
  AADATE varchar(10) COLLATE NOCASE,
  AAFLAG numeric,
  AACOUNT numeric
);

-- The journal entry paste: the staged lines become journal entries, each entry numbered by the window (or, pasted with
-- a batch column, after the last entry), with one header a number; the result says how many lines were pasted.
INSERT INTO __procedures (name, params, body) VALUES ('CO_stpjePaste', '@TRXLOCATN nvarchar(4000) OUTPUT',
  'DECLARE @LAST int
   SELECT @LAST = COALESCE(MAX(JRNENTRY), 0) FROM GL10000
   UPDATE #tgpJE SET JRNENTRY = @LAST + CAST(DOCID AS int) WHERE JRNENTRY = 0
   INSERT INTO GL10000 (JRNENTRY, RCTRXSQ, BACHNUMB, REFRENCE, TRXDATE, SOURCDOC) SELECT JRNENTRY, JRNENTRY, MAX(BACHNUMB), MAX(REFRENCE), MAX(TRXDATE), MAX(SOURCDOC) FROM #tgpJE GROUP BY JRNENTRY
   INSERT INTO GL10001 (JRNENTRY, SQNCLINE, ACTINDX, DSCRIPTN, DEBITAMT, CRDTAMNT) SELECT j.JRNENTRY, j.SQNCLINE, a.ACTINDX, j.DSCRIPTN, j.DEBITAMT, j.CRDTAMNT FROM #tgpJE j LEFT JOIN GL00105 a ON a.ACTNUMST = j.ACTNUMST
   SELECT @TRXLOCATN = CAST(COUNT(*) AS varchar(10)) + '' journal entry line(s) pasted'' FROM #tgpJE');

CREATE TABLE RM00301 (                      -- salespersons, as the salesperson paste writes them
  SLPRSNID varchar(15) COLLATE NOCASE PRIMARY KEY,
  SPRCOMPANY varchar(30) COLLATE NOCASE,
  SLSPRSON varchar(30) COLLATE NOCASE
);

-- The salesperson paste: one update a pasted row, its 43 values in the order of the paste's column list; the row of
-- the salesperson ID is written again. Its batch starts with the insert and turns the triggers off and on around it:
-- there is nothing to prepare, and this server has no triggers.
INSERT INTO __procedures (name, params, body) VALUES ('CO_spSalesPersonInsert', '', 'RETURN 0');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spDiableTriggers', '@Flag int', 'RETURN 0');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spSalesPersonUpdate',
  '@SlspersnID varchar(30), @SprCompany varchar(30), @SlsPrson varchar(30), @CO_BC_1Uno varchar(30), @CO_BC_2Dos varchar(30), @CO_BC_3Tres varchar(30), @CO_BC_4Cuatro varchar(30), @CO_BC_5Cinco varchar(30), @CO_BC_6Seis varchar(30), @CO_BC_7Siete varchar(30), @CO_BC_8Ocho varchar(30), @CO_BC_9Nueve varchar(30), @CO_BC_10Diez varchar(30), @CO_BC_11Once varchar(30), @CO_BC_12Doce varchar(30), @CO_BC_13Trece varchar(30), @CO_BC_14Catorce varchar(30), @CO_BC_15Quince varchar(30), @CO_BC_CHREASIGN varchar(30), @CO_BC_17Diecisiete varchar(30), @CO_BC_18Dieciocho varchar(30), @CO_BC_19Diecinueve varchar(30), @CO_BC_20Veinte varchar(30), @REGION varchar(30), @CMMSNDSC varchar(30), @SbCode varchar(30), @SbPrsCod varchar(30), @SprsnBnm varchar(30), @Splsmns varchar(30), @Space varchar(30), @CMMSNAMT varchar(30), @CPRCNTLR varchar(30), @CPRCNTRR varchar(30), @CSLSOMRC varchar(30), @CSLSRIFT varchar(30), @CSMSNLRN varchar(30), @LSTSRVCD varchar(30), @CO_BC_SrgeBSprsn varchar(30), @CO_BC_SurgeMMSSI varchar(30), @CO_BC_Field39 varchar(30), @CO_BC_Field40 varchar(30), @CO_BC_Field41 varchar(30), @CO_BC_Field42 varchar(30)',
  'DELETE FROM RM00301 WHERE SLPRSNID = @SlspersnID
   INSERT INTO RM00301 (SLPRSNID, SPRCOMPANY, SLSPRSON) VALUES (@SlspersnID, @SprCompany, @SlsPrson)');

CREATE TABLE POP10300 (                     -- receipts (work): Save to Excel reads a receipt's header
  POPRCTNM varchar(17) COLLATE NOCASE,
  VNDDOCNM varchar(21) COLLATE NOCASE,
  receiptdate datetime,
  VENDORID varchar(15) COLLATE NOCASE,
  VENDNAME varchar(65) COLLATE NOCASE
);

-- The receipt lines' columns that Copy on Receivings Transaction Entry shows in its grid.
ALTER TABLE POP10310 ADD COLUMN PRCHSTRK varchar(21) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN ACTUALCOST numeric DEFAULT 0;
ALTER TABLE POP10310 ADD COLUMN CRDTAMNT numeric DEFAULT 0;
ALTER TABLE POP10310 ADD COLUMN ORIGTYPE smallint;
ALTER TABLE POP10310 ADD COLUMN DSCRIPTN varchar(31) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN DOCDATE datetime;
ALTER TABLE POP10310 ADD COLUMN SOURCDOC varchar(11) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN DOCTNMBR varchar(21) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN RELTRXNO varchar(21) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN RELDOCNO varchar(21) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN PSTGDATE datetime;
ALTER TABLE POP10310 ADD COLUMN BACHNUMB varchar(15) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN RCRDTYPE smallint;
ALTER TABLE POP10310 ADD COLUMN SERLTNUM varchar(21) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN LOTNUMBR varchar(21) COLLATE NOCASE;
ALTER TABLE POP10310 ADD COLUMN EXPNDATE datetime;

-- Sales documents: the header columns and the lines Save to Excel writes; one order with two lines as an example.
ALTER TABLE SOP10100 ADD COLUMN DOCDATE datetime;
ALTER TABLE SOP10100 ADD COLUMN CUSTNMBR varchar(15) COLLATE NOCASE;
ALTER TABLE SOP10100 ADD COLUMN CUSTNAME varchar(65) COLLATE NOCASE;
ALTER TABLE SOP10100 ADD COLUMN DOCAMNT numeric;
CREATE TABLE SOP10200 (                     -- sales document lines (work)
  SOPTYPE smallint,
  SOPNUMBE varchar(21) COLLATE NOCASE,
  LNITMSEQ int,
  ITEMNMBR varchar(31) COLLATE NOCASE,
  ITEMDESC varchar(101) COLLATE NOCASE,
  UOFM varchar(9) COLLATE NOCASE,
  QUANTITY numeric,
  UNITPRCE numeric,
  XTNDPRCE numeric
);
INSERT INTO SOP10100 (SOPTYPE, SOPNUMBE, BACHNUMB, DOCDATE, CUSTNMBR, CUSTNAME, DOCAMNT) VALUES (2, 'ORDST2225', 'SALES', '2027-04-12', 'AARONFIT0001', 'Aaron Fitz Electrical', 349.85);
INSERT INTO SOP10200 VALUES (2, 'ORDST2225', 16384, '100XLG', 'Green Phone', 'Each', 3, 99.95, 299.85);
INSERT INTO SOP10200 VALUES (2, 'ORDST2225', 32768, '128 SDRAM', '128 meg SDRAM', 'Each', 1, 50, 50);

-- Next ID: the settings frmNextID reads and saves, one row a field for each entity (its designer's values), and the
-- last ID given out for each; the last-ID procedures read it, the generator counts it up and gives the new one.
INSERT INTO CO_NextIDConfig (Entity, NextIDField, FieldValue)
  SELECT e.Entity, f.NextIDField, f.FieldValue
  FROM (SELECT 'CUSTOMER' AS Entity UNION ALL SELECT 'EMPLOYEE' UNION ALL SELECT 'VENDOR' UNION ALL SELECT 'ITEM' UNION ALL SELECT 'PROSPECT') e,
       (SELECT 'NameBased' AS NextIDField, 'False' AS FieldValue UNION ALL SELECT 'NumberOfChars', '0' UNION ALL SELECT 'NumberOfDigits', '0'
        UNION ALL SELECT 'ExcludeBefore', '' UNION ALL SELECT 'ExcludeAfter', '' UNION ALL SELECT 'ClassBased', 'False'
        UNION ALL SELECT 'Class', '' UNION ALL SELECT 'LastID', '0') f;
INSERT INTO __procedures (name, params, body) VALUES ('CO_spNextIDConfigCustomerGet', '', 'SELECT FieldValue AS LastID FROM CO_NextIDConfig WHERE Entity = ''CUSTOMER'' AND NextIDField = ''LastID''');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spNextIDConfigEmployeeGet', '', 'SELECT FieldValue AS LastID FROM CO_NextIDConfig WHERE Entity = ''EMPLOYEE'' AND NextIDField = ''LastID''');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spNextIDConfigVendorGet', '', 'SELECT FieldValue AS LastID FROM CO_NextIDConfig WHERE Entity = ''VENDOR'' AND NextIDField = ''LastID''');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spNextIDConfigItemGet', '', 'SELECT FieldValue AS LastID FROM CO_NextIDConfig WHERE Entity = ''ITEM'' AND NextIDField = ''LastID''');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spNextIDConfigProspectGet', '', 'SELECT FieldValue AS LastID FROM CO_NextIDConfig WHERE Entity = ''PROSPECT'' AND NextIDField = ''LastID''');
INSERT INTO __procedures (name, params, body) VALUES ('CO_spGenerateNextID',
  '@sEntity varchar(30), @bUseName bit, @nCharacters int, @nDigits int, @sName varchar(100), @xExclude1 varchar(100), @xExclude3 varchar(100), @bUseLeadZeros bit, @bUseClass bit, @sClass varchar(30), @bAgainst bit, @nNextID numeric(20) OUTPUT',
  'UPDATE CO_NextIDConfig SET FieldValue = CAST(FieldValue AS int) + 1 WHERE Entity = @sEntity AND NextIDField = ''LastID''
   SELECT @nNextID = CAST(FieldValue AS int) FROM CO_NextIDConfig WHERE Entity = @sEntity AND NextIDField = ''LastID''');
-- A's extension windows: the extension tables of each window, as the extension window's Delete reads
-- them (CO_DeleteRecord): the tables of the window's tabs.
CREATE VIEW ADV_TGP_TgpElasticTables AS
  SELECT rowid AS CO_ID, SQLWindow AS CO_sWindowName, '' AS CO_sModifyKeyNumber, SQLTable AS CO_sTable FROM tgp_FormTabs;
-- The Control Desk's dashboard, the event log's clean job, registration and change history.
CREATE TABLE DEX_SESSION (                  -- the dashboard's sessions (OD Refresh)
  JET_CODE int,
  localjetcodenumber varchar(50) COLLATE NOCASE,
  currentprocess varchar(100) COLLATE NOCASE,
  remotejetcodenumber varchar(50) COLLATE NOCASE,
  TIME_OF_LOGIN datetime,
  USERNAME varchar(30) COLLATE NOCASE,
  NAME varchar(100) COLLATE NOCASE,
  DATABASENAME varchar(50) COLLATE NOCASE,
  processdescription varchar(100) COLLATE NOCASE,
  Platform varchar(50) COLLATE NOCASE,
  PRODUCTLINE varchar(50) COLLATE NOCASE,
  CO_Remote_IP varchar(50) COLLATE NOCASE,
  CO_Remote_Command varchar(50) COLLATE NOCASE,
  CO_Remote_IP_Address varchar(50) COLLATE NOCASE,
  CO_Remote_SQL_Session_ID int,
  CO_Remote_Login_Time datetime
);

CREATE TABLE GP30302 (                      -- scheduled jobs of the host (the event log's clean job zCO000001)
  SMJOBNAM varchar(15) COLLATE NOCASE,
  SMJOBSTR varchar(30) COLLATE NOCASE,
  SMJOBNXT datetime
);
INSERT INTO GP30302 VALUES ('zCO000001', '', '1900-01-01');

CREATE TABLE SY01500 (                      -- companies, as the registration window reads them beside the add-in's account row
  CMPANYID smallint PRIMARY KEY,
  CMPNYNAM varchar(64) COLLATE NOCASE,
  CMPANYNAM varchar(64) COLLATE NOCASE,
  INTERID varchar(5) COLLATE NOCASE
);
INSERT INTO SY01500 VALUES (1, 'Test Company', 'Test Company', 'TWO');

CREATE TABLE SY22004 (                      -- the add-in's product settings (CO_TGPOldValue: which history store Remember reads)
  TGPOldNVA varchar(30) COLLATE NOCASE,
  CRM_Type varchar(10) COLLATE NOCASE,
  DataType varchar(10) COLLATE NOCASE,
  CRM_Key020 varchar(20) COLLATE NOCASE,
  Custom_Flag_4 tinyint,
  CHGDATE datetime,
  Custom_Field_1 numeric
);

CREATE TABLE SY90000 (                      -- user object store: Remember's change history (table, record, field, previous value)
  ObjectType varchar(100) COLLATE NOCASE,
  ObjectId varchar(100) COLLATE NOCASE,
  PropertyName varchar(100) COLLATE NOCASE,
  PropertyValue varchar(255) COLLATE NOCASE,
  DEX_ROW_TS datetime
);

-- Change history of a table (the history store CO_TGPOldValue names when no product setting says otherwise).
INSERT INTO __procedures (name, params, body) VALUES ('None_Remember', '@Table nvarchar(128), @KeyFields nvarchar(255), @StartDate nvarchar(20), @EndDate nvarchar(20), @Mode int',
  'SELECT ObjectId AS [Record], DEX_ROW_TS AS [Changed], PropertyName AS [Field], PropertyValue AS [Previous Value] FROM SY90000 WHERE ObjectType = @Table ORDER BY DEX_ROW_TS');

-- The event log's settings as its setup leaves them (frmLog reads them; its clean job keeps the log to LimitTo hours).
INSERT INTO TGPsystemConfig (varTGPsystemConfigCode, varTGPsystemConfigModule, varTGPsystemConfigWindow, varTGPsystemConfigField) VALUES ('CO_Setup', 'SYS00500', '', 'TRUE');
INSERT INTO TGPsystemConfig (varTGPsystemConfigCode, varTGPsystemConfigModule, varTGPsystemConfigWindow, varTGPsystemConfigField) VALUES ('CO_LimitTo', 'SYS00500', '', '24');

-- Save to Excel on the inventory windows: the company logo (none here), the document's header and lines (control
-- number = the window's document type); an adjustment IADJ0001 with two lines as an example.
CREATE TABLE tgpCompanyLogo (               -- the logo put on the workbook's first sheet
  CompanyLogo image
);
CREATE TABLE tgpInvControlHeader (
  ControlNumber int,
  DocumentNumber varchar(21) COLLATE NOCASE,
  DocumentDate datetime,
  LocationCode varchar(11) COLLATE NOCASE,
  DocumentDescription varchar(31) COLLATE NOCASE
);
CREATE TABLE tgpInvControlLines (
  ControlNumber int,
  DocumentNumber varchar(21) COLLATE NOCASE,
  ItemIndex int,
  ItemNumber varchar(31) COLLATE NOCASE,
  Description varchar(101) COLLATE NOCASE,
  ItemClass varchar(11) COLLATE NOCASE,
  Location varchar(11) COLLATE NOCASE,
  QtyOnHand numeric,
  QtyCounted numeric,
  Comments varchar(51) COLLATE NOCASE,
  ItemStatus varchar(21) COLLATE NOCASE,
  SerialLot varchar(21) COLLATE NOCASE,
  Bin varchar(15) COLLATE NOCASE,
  ExtendedCost numeric
);
INSERT INTO tgpInvControlHeader VALUES (1, 'IADJ0001', '2027-04-12', 'WAREHOUSE', 'Stock count adjustment');
INSERT INTO tgpInvControlLines VALUES (1, 'IADJ0001', 1, '100XLG', 'Green Phone', 'PHONES', 'WAREHOUSE', 10, 12, '', 'Counted', '', '', 199.9);
INSERT INTO tgpInvControlLines VALUES (1, 'IADJ0001', 2, '128 SDRAM', '128 meg SDRAM', 'MEMORY', 'WAREHOUSE', 5, 4, '', 'Counted', '', '', -50);
