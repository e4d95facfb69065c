-- schema-loinc.sql
-- SQLite schema of the LOINC base (loincFR.mdb, beside the program: Teleservices NomCompletBaseLoinc) that the
-- biology screens read through the DAO stand-in: the exam codes with their scale and French name (TableLoinc), the
-- unit of each code and its conversions (CorrespLoincUnite), and the codes a received message is looked up in
-- (loinc). Shipped empty: lines without a LOINC code keep their own unit, and no conversion applies.
CREATE TABLE TableLoinc (
  CodeLOINC TEXT(10) COLLATE NOCASE,
  Composant_francais TEXT(255) COLLATE NOCASE,
  Echelle TEXT(50) COLLATE NOCASE
);

CREATE TABLE CorrespLoincUnite (
  CodeLOINC TEXT(10) COLLATE NOCASE,
  Unite TEXT(50) COLLATE NOCASE,
  CodeLoincCorresp TEXT(10) COLLATE NOCASE,
  FacteurConversion DOUBLE,
  Comparabilite TEXT(10) COLLATE NOCASE
);

CREATE TABLE loinc (
  code TEXT(10) COLLATE NOCASE,
  libelle TEXT(255) COLLATE NOCASE
);
