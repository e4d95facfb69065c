-- schema-compta.sql
-- SQLite schema of the accounting ([path] mdbc) base that the DAO stand-in (stubs/vb/DAO) opens as the .mdb file.
-- Tables and columns are those the code of IxraNix, Teleservices and DMP reads and writes (its SQL
-- strings, OpenRecordset(table), Fields("x") and rs!x, and the fields creerChampsBase adds), with the declared types
-- the stand-in maps back to DAO types: TEXT(n) = dbText, LONGTEXT = dbMemo, INTEGER = dbLong, SMALLINT = dbInteger,
-- BOOLEAN = dbBoolean (-1/0), DATETIME = dbDate, DOUBLE = dbDouble, CURRENCY = dbCurrency; INTEGER PRIMARY KEY
-- AUTOINCREMENT = an AutoNumber (counter). Text compares without regard to case, as in Jet (COLLATE NOCASE).
-- Tables the program creates itself when missing are left to it (HistoriqueMAJ, ordotype, cpville, HistoriqueDMT).


CREATE TABLE ACTES (
  identacte INTEGER PRIMARY KEY AUTOINCREMENT,
  nomacte TEXT(255) COLLATE NOCASE,
  RANG INTEGER
);

CREATE TABLE ACTESPAIEMENTS (
  IDENTACTE INTEGER,
  LIBACTE TEXT(255) COLLATE NOCASE,
  NOMBRES INTEGER,
  NOVISITE INTEGER,
  somme DOUBLE
);

CREATE TABLE BANQUEMEDECIN (
  CompteComptable TEXT(255) COLLATE NOCASE,
  -- the bank's details (accounting settings, banks tab), for the remittance statement's header
  Titulaire TEXT(100) COLLATE NOCASE,
  NomBanque TEXT(100) COLLATE NOCASE,
  Domiciliation TEXT(100) COLLATE NOCASE,
  CodeBanque TEXT(5) COLLATE NOCASE,
  CodeGuichet TEXT(5) COLLATE NOCASE,
  NumeroCompte TEXT(11) COLLATE NOCASE,
  CleRib TEXT(2) COLLATE NOCASE
);

CREATE TABLE ORGANISMES (
  NOMORGANISME TEXT(255) COLLATE NOCASE
);
-- The patient's own share: each fee recorded on the accounting screen is his (REPARTITIONREGLEMENTS), and the
-- statements offer the organisms of this table.
INSERT INTO ORGANISMES (NOMORGANISME) VALUES ('Patient');

CREATE TABLE PAIEMENT (
  IDENTPAIEMENT INTEGER PRIMARY KEY AUTOINCREMENT,
  BANQUEPAYEUR TEXT(50) COLLATE NOCASE,
  codebanque TEXT(8) COLLATE NOCASE,
  CODECOMPTA TEXT(1) COLLATE NOCASE,
  CODEPAIEMENT TEXT(1) COLLATE NOCASE,
  Comptecomptable TEXT(10) COLLATE NOCASE,
  crystal TEXT(1) COLLATE NOCASE,
  Datepaiement DATETIME,
  DateVISITE DATETIME,
  devise TEXT(1) COLLATE NOCASE,
  HP TEXT(1) COLLATE NOCASE,
  Identifiantreglement TEXT(20) COLLATE NOCASE,
  identifiantrepartition INTEGER,
  identpatient TEXT(20) COLLATE NOCASE,
  MontantDu CURRENCY,
  Montantpaye CURRENCY,
  Montanttotal CURRENCY,
  NOVISITE DOUBLE,
  PATIENT TEXT(50) COLLATE NOCASE,
  PAYEUR TEXT(50) COLLATE NOCASE
);

CREATE TABLE REPARTITIONREGLEMENTS (
  Identifiantrepartition INTEGER,
  NOMORGANISME TEXT(255) COLLATE NOCASE
);
