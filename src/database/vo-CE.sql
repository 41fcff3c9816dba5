-- vo-CE.mdb: the masks of each language; NewProject lists the languages found here.
CREATE TABLE mask (ID INTEGER PRIMARY KEY, [LANGUAGE] TEXT NOT NULL, NAME TEXT);
INSERT INTO mask ([LANGUAGE], NAME) VALUES ('ENG', 'default');
INSERT INTO mask ([LANGUAGE], NAME) VALUES ('ITI', 'default');
