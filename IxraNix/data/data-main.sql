-- data-main.sql: the rows the start needs in the main base, loaded once after schema-main.sql.
-- One user for the connection window (frmUser lists utilisateurs) and the password check (mot_de_passe):
--   nomuti medecin, password "medecin". mdp holds the password in the form the program stores it
--   (MODUL_MP.codage, as save_mp writes it; the value below is what that function gives for "medecin").
--   Ini is the user's ini, which frmUser makes the program's ini (relative to the run folder).
INSERT INTO utilisateurs (Identifiant, nomuti, nom, prenom, Ini, mdp) VALUES (1, 'medecin', 'MEDECIN', 'Utilisateur', '.\ixranix.ini', '/$*!*=,');
-- The base's own password row (sécurit, identifiant 1), read by mot_de_passe when a base has no user rows.
INSERT INTO "sécurit" (identifiant, motdepasse, Niveau) VALUES (1, '/$*!*=,', 0);
-- The civilities the patient screen (Form2) offers in its title list.
INSERT INTO civilite (civilite) VALUES ('M.');
INSERT INTO civilite (civilite) VALUES ('Mme');
INSERT INTO civilite (civilite) VALUES ('Dr');
INSERT INTO civilite (civilite) VALUES ('Pr');
-- The kinds of family link FormLiens offers (famille_type), under the names the patient screen gives the insured's relations.
INSERT INTO famille_type (code, libelle) VALUES ('CONJ', 'Conjoint');
INSERT INTO famille_type (code, libelle) VALUES ('CONJM', 'Conjoint (vivant maritalement)');
INSERT INTO famille_type (code, libelle) VALUES ('ENF', 'Enfant');
INSERT INTO famille_type (code, libelle) VALUES ('PERE', 'Père');
INSERT INTO famille_type (code, libelle) VALUES ('MERE', 'Mère');
INSERT INTO famille_type (code, libelle) VALUES ('AUTRE', 'Autre membre de la famille');
-- The shipped user is the holder of the test CPS card (stubs/cartes/CPS.txt): the CPS read at the start
-- (frmUser.gestion_CPS) finds him by the card's national id.
UPDATE utilisateurs SET noidentnat = '99900012345' WHERE Identifiant = 1;
-- A few entries of the pathology dictionary (S_Dictionnaire, CIM-10 codes without their dots, as the program
-- stores them) that the structured prescription and the record's settings search: no screen of the code types in a new one.
INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Asthme', 'CIM10', 'J45', 'PATHOLOGIE', '');
INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Diabète sucré de type 2', 'CIM10', 'E11', 'PATHOLOGIE', '');
INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Hypertension essentielle', 'CIM10', 'I10', 'PATHOLOGIE', '');
INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Hypothyroïdie', 'CIM10', 'E039', 'PATHOLOGIE', '');
INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Bronchopneumopathie chronique obstructive', 'CIM10', 'J449', 'PATHOLOGIE', '');
INSERT INTO S_Dictionnaire (libelle, classification, code, type, BdM) VALUES ('Angine', 'CIM10', 'J039', 'PATHOLOGIE', '');
