-- data-kermed.sql: the rows of the communication program's base for this practice, loaded once after
-- schema-kermed.sql. Paths are relative to the run folder (the working folder of the program and of the stand-in).
-- The received messages' folders: a folder per message under hprim/recus.
INSERT INTO general (rep) VALUES ('.\hprim\recus');
-- The practice's default association (LABOFISI/CABFISI/FISI, OutilsCommunication's default HPRIM header): the main
-- base, the received documents' folder ([path] corres of the user ini), results filed as biology.
INSERT INTO parametres (laboratoire, cabinet, medecin, bdd, chemdata, genererbio) VALUES ('LABOFISI', 'CABFISI', 'FISI', '.\ixranix.mdb', '.\corres\', -1);
