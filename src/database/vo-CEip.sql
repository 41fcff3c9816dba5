-- vo-CEip.mdb: the devices of the IPDevices lists.
CREATE TABLE IPINFORMATION (IP TEXT NOT NULL, DESCRIZIONE TEXT);
