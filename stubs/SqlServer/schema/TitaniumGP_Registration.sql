-- Stand-in for the company database server: the registration database the Registration window's save checks
-- (CO_SQLObjectsExist("TitaniumGP_Registration")). Plain SQLite; applied once when the database file is first created.

CREATE TABLE Datafile_Files (               -- the installation scripts the check counts
  tablename varchar(50) COLLATE NOCASE,
  processed integer DEFAULT 0 NOT NULL,
  coprocessed integer DEFAULT 0 NOT NULL
);
