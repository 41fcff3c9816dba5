-- vo-CEdb.mdb: the training groups, their words and users, the training history and the
-- training server's settings for each language.
CREATE TABLE [GROUP] (GROUPID TEXT PRIMARY KEY, Iterations INTEGER, BNFname TEXT, BNFtrain TEXT, LCFtrain TEXT);
CREATE TABLE GROUPWORD (GROUPID TEXT NOT NULL, WORD TEXT NOT NULL);
CREATE TABLE [USER] (USERID TEXT PRIMARY KEY, GROUPID TEXT, PROFILE TEXT);
CREATE TABLE TrainingHistory (USERID TEXT NOT NULL, WORD TEXT NOT NULL, DATA TEXT);
CREATE TABLE Settings ([Language] TEXT PRIMARY KEY, TrainingPort INTEGER, TrainingLogon TEXT, NoTraining TEXT, OkTraining TEXT, NoUserTraining TEXT);
INSERT INTO Settings VALUES ('ENG', 47301, 'Please say your user name', 'There are no words to train', 'Training completed', 'User unknown, please say your user name');
INSERT INTO Settings VALUES ('ITI', 47302, 'Pronunciare il nome utente', 'Nessuna parola da addestrare', 'Addestramento completato', 'Utente sconosciuto, pronunciare il nome utente');
