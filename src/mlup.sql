CREATE TABLE members (ten INTEGER, callsign TEXT, name TEXT, expire TEXT, status INTEGER, qth TEXT);
