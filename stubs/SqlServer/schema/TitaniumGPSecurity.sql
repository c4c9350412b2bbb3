-- Stand-in for the company database server: the add-in's own system database (CO_TGPSystemDatabase).
-- Plain SQLite; applied once when the database file is first created. The add-in tables its jobs read and write,
-- in their plainest form, where the installer's T-SQL (triggers, SELECT INTO from other servers) cannot run here.

CREATE TABLE CO_CONFIGURATION (
  CO_RowID INTEGER PRIMARY KEY AUTOINCREMENT,
  CONFIGGROUP varchar(50) COLLATE NOCASE,
  CONFIGTYPE varchar(50) COLLATE NOCASE,
  CONFIGNAME varchar(100) COLLATE NOCASE,
  CONFIGVALUE varchar(255) COLLATE NOCASE
);

CREATE TABLE TGPadvSystemConfig (
  varTGPsystemConfigCode varchar(100) COLLATE NOCASE,
  varTGPsystemConfigModule varchar(100) COLLATE NOCASE,
  varTGPsystemConfigWindow varchar(100) COLLATE NOCASE,
  varTGPsystemConfigField varchar(255) COLLATE NOCASE
);

CREATE TABLE Companies (                    -- companies the add-in is installed in
  INTERID varchar(5) COLLATE NOCASE PRIMARY KEY,
  CMPNYNAM varchar(64) COLLATE NOCASE,
  TRXBDB varchar(5) COLLATE NOCASE,
  CMPDBNAM varchar(64) COLLATE NOCASE,
  Inactive tinyint DEFAULT 0,
  LastChangeDateTime datetime,
  CreationDateTime datetime
);

CREATE TABLE CompanySample (
  CMPANYID varchar(5) COLLATE NOCASE,
  INTERID varchar(5) COLLATE NOCASE,
  CMPNYNAM varchar(64) COLLATE NOCASE
);

CREATE TABLE SY01400 (                      -- the add-in's account row (UserID '~TGP_System~')
  USERID varchar(15) COLLATE NOCASE PRIMARY KEY,
  USERNAME varchar(30) COLLATE NOCASE,
  CMPANYID smallint,
  DBName varchar(50) COLLATE NOCASE
);

CREATE TABLE TGP_ExtraValues (              -- remote commands: per session values
  SQL_Session_ID int,
  EXTRAS_TYPE varchar(30) COLLATE NOCASE,
  Extra2 varchar(255) COLLATE NOCASE,
  Extra3 varchar(255) COLLATE NOCASE,
  Extra4 varchar(255) COLLATE NOCASE
);

CREATE TABLE TGP_Messages (                 -- remote commands: messages to sessions
  "USER ID" varchar(15) COLLATE NOCASE,
  IPAddress varchar(50) COLLATE NOCASE,
  "Application Name" varchar(100) COLLATE NOCASE,
  "Message From User" varchar(50) COLLATE NOCASE,
  "Message Is Read" tinyint DEFAULT 0,
  "Message Is Processed" tinyint DEFAULT 0,
  Message varchar(255) COLLATE NOCASE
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

-- A's SQL tools, security and remote commands: the roles that may run the add-in's processes and the
-- users' execute grants (frmTGPSecurity), the host's per-user procedure grants (CO_CheckSPSecurity), and the company
-- a remote-command message is for (TGPRemote).
CREATE TABLE CO_advTGPRolesProcs (
  ROLEID int,
  USERROLEDESC varchar(100) COLLATE NOCASE
);

CREATE TABLE CO_advTGPUserSecurity (
  ROLEID int,
  WINUSER_ID varchar(100) COLLATE NOCASE,
  EXECUTE_AUTH varchar(255) COLLATE NOCASE
);

CREATE TABLE sy70205 (
  USERID varchar(15) COLLATE NOCASE,
  secResourceType smallint,
  secResourceDescription varchar(255) COLLATE NOCASE,
  LastActivityDate datetime
);

ALTER TABLE TGP_Messages ADD COLUMN CompanyId varchar(5) COLLATE NOCASE;

-- Save to Excel (A's tgpReportGeneration): the company lines at the top of each saved document, one row a company.
CREATE TABLE tgpReportNames (
  Company smallint,
  ID varchar(30) COLLATE NOCASE,
  Name varchar(64) COLLATE NOCASE,
  Description varchar(100) COLLATE NOCASE,
  InitDate datetime,
  IntID varchar(5) COLLATE NOCASE,
  Notes varchar(255) COLLATE NOCASE
);
INSERT INTO tgpReportNames VALUES (1, 'TWO', 'Test Company', '', NULL, 'TWO', '');
-- Registration and licences.
CREATE TABLE ADV_SY_TGPR (                  -- registration state, read when the registration window closes
  CO_Configured tinyint
);

CREATE TABLE CO00100 (                      -- licences downloaded for this site
  CO_SLRecordID INTEGER PRIMARY KEY AUTOINCREMENT,
  CO_sLicName varchar(100) COLLATE NOCASE,
  CO_SN varchar(255) COLLATE NOCASE,
  CO_Expires varchar(30) COLLATE NOCASE,
  CO_nUsers int
);

CREATE TABLE tblConfigOption (              -- the companies the add-in's objects were created for (frmSQLObjects' Generate)
  Config_CompanyID varchar(5) COLLATE NOCASE
);

CREATE TABLE CO_LICENSE (                   -- the installed licence the installation check reads (none here: the licence check stays in force)
  VALIDFROM datetime,
  VALIDUNTIL datetime,
  LICENSETYPE varchar(30) COLLATE NOCASE,
  USERLIMIT int,
  clm_settings varchar(255) COLLATE NOCASE
);

-- Remember (the Control Desk's Enable Remember): its options and the users it writes an option for; Enable Remember
-- adds smOptions' ID column itself.
CREATE TABLE smOptions (
  CO_ID uniqueidentifier,
  options_owner varchar(100) COLLATE NOCASE,
  options_name varchar(100) COLLATE NOCASE,
  options_value varchar(255) COLLATE NOCASE
);

CREATE TABLE SMUSERTABLE (
  ID uniqueidentifier,
  "user" varchar(100) COLLATE NOCASE
);

-- frmSQLObjects' Generate: the companies it may create the add-in's objects for, and the columns its counts read from
-- the module sample.
INSERT INTO Companies (INTERID, CMPNYNAM) VALUES ('TWO', 'Test Company');
ALTER TABLE CompanySample ADD COLUMN CMPANYNAME varchar(64) COLLATE NOCASE;
ALTER TABLE CompanySample ADD COLUMN companyid varchar(5) COLLATE NOCASE;
