-- Stand-in for the company database server: the system database (HostSettings SystemDatabaseName, e.g. DYNAMICS).
-- Plain SQLite; applied once when the database file is first created. Only the tables and columns the add-in names;
-- the rows are examples a person can change (one company TWO, one user sa).

CREATE TABLE SY01500 (                      -- companies
  CMPANYID smallint PRIMARY KEY,
  CMPNYNAM varchar(64) COLLATE NOCASE,
  CMPANYNAM varchar(64) COLLATE NOCASE,
  INTERID varchar(5) COLLATE NOCASE
);
INSERT INTO SY01500 VALUES (1, 'Test Company', 'Test Company', 'TWO');

CREATE TABLE SY01400 (                      -- users
  USERID varchar(15) COLLATE NOCASE PRIMARY KEY,
  USERNAME varchar(30) COLLATE NOCASE,
  CMPANYID smallint,
  DBName varchar(50) COLLATE NOCASE
);
INSERT INTO SY01400 VALUES ('sa', 'System Administrator', 1, NULL);

CREATE TABLE SY60100 (                      -- user access to companies
  USERID varchar(15) COLLATE NOCASE,
  CMPANYID smallint,
  PRIMARY KEY (USERID, CMPANYID)
);
INSERT INTO SY60100 VALUES ('sa', 1);

CREATE TABLE ACTIVITY (                     -- users logged in
  USERID varchar(15) COLLATE NOCASE,
  CMPNYNAM varchar(64) COLLATE NOCASE,
  LOGINDAT datetime,
  LOGINTIM datetime,
  SQLSESID int,
  PRIMARY KEY (USERID, CMPNYNAM)
);

CREATE TABLE SY00800 (                      -- batch activity (locked batches and documents)
  USERID varchar(15) COLLATE NOCASE,
  CMPNYNAM varchar(64) COLLATE NOCASE,
  BACHNUMB varchar(15) COLLATE NOCASE,
  BCHSOURC varchar(15) COLLATE NOCASE,
  TSAUDIT varchar(15) COLLATE NOCASE,
  SOURCEDOC varchar(11) COLLATE NOCASE,
  CONNECTDBID varchar(5) COLLATE NOCASE,
  SERIES smallint,
  DOCID varchar(15) COLLATE NOCASE,
  DOCNUMBR varchar(21) COLLATE NOCASE,
  TYPEVALUE smallint
);

CREATE TABLE SY00801 (                      -- resource activity (open records)
  RSRCID varchar(30) COLLATE NOCASE,
  USERID varchar(15) COLLATE NOCASE,
  CMPANYID smallint
);
