-- Schema of Store.mdb, made by the Jet stand-in when the data file does not exist yet.
CREATE TABLE PASSWORD (uid TEXT, uname TEXT, pass TEXT, utype TEXT, useStatus TEXT);
