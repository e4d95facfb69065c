-- schema-kermed.sql
-- SQLite schema of the communication program's base (kermed.mdb, named by fhprim.ini [database] chemin), which the
-- DAO stand-in opens as the .mdb file; declared types as in schema-main.sql (TINYINT = dbByte).
-- general: the folder (rep) under which each received message has its own folder.
-- historique: one row per received message, with every column the code reads, writes or adds (BaseUtil.CheckChamp
-- in OuvrirBaseKermed). parametres: the per lab/practice/doctor settings (bdd = the practice's main base, chemdata =
-- the folder received files are copied into, genererbio = file results as biology). patientCorresp: as
-- OuvrirBaseKermed makes it.

CREATE TABLE general (
  rep TEXT(255) COLLATE NOCASE
);

CREATE TABLE historique (
  numero INTEGER PRIMARY KEY AUTOINCREMENT,
  date DATETIME,
  heure DATETIME,
  emetteur TEXT(255) COLLATE NOCASE,
  ldest TEXT(255) COLLATE NOCASE,
  mdest TEXT(255) COLLATE NOCASE,
  baseixranix TEXT(255) COLLATE NOCASE,
  dataixranix TEXT(255) COLLATE NOCASE,
  statut TEXT(255) COLLATE NOCASE,
  fichier TEXT(255) COLLATE NOCASE,
  patient INTEGER,
  dansfm BOOLEAN,
  etat SMALLINT,
  nompatient TEXT(255) COLLATE NOCASE,
  prenompatient TEXT(255) COLLATE NOCASE,
  secupatient TEXT(255) COLLATE NOCASE,
  dnaisspatient TEXT(50) COLLATE NOCASE,
  type TEXT(100) COLLATE NOCASE,
  sujetmessage TEXT(100) COLLATE NOCASE,
  contenttype TEXT(100) COLLATE NOCASE,
  contentdescription TEXT(100) COLLATE NOCASE,
  lu BOOLEAN,
  associeaunumero INTEGER,
  id TEXT(64) COLLATE NOCASE,
  criticite TINYINT,
  typeCode TEXT(64) COLLATE NOCASE,
  commentaires LONGTEXT COLLATE NOCASE,
  uuid TEXT(128) COLLATE NOCASE,
  date_maj DATETIME,
  contenu LONGTEXT COLLATE NOCASE,
  sexe TEXT(1) COLLATE NOCASE,
  codeINSEE TEXT(6) COLLATE NOCASE
);

CREATE TABLE parametres (
  laboratoire TEXT(100) COLLATE NOCASE,
  cabinet TEXT(100) COLLATE NOCASE,
  medecin TEXT(100) COLLATE NOCASE,
  bdd TEXT(255) COLLATE NOCASE,
  chemdata TEXT(255) COLLATE NOCASE,
  genererbio BOOLEAN
);

CREATE TABLE patientCorresp (
  num INTEGER PRIMARY KEY AUTOINCREMENT,
  nom_pat_labo TEXT(100) COLLATE NOCASE NOT NULL,
  num_pat_IxraNix INTEGER NOT NULL
);
