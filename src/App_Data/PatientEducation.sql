-- Schema and seed rows of the patient-education database (SQLite).
CREATE TABLE HospitalSettings (FtpImagePath TEXT NOT NULL, FtpUserName TEXT NOT NULL, FtpPassword TEXT NOT NULL);
-- The FTP server that the start script runs on this machine.
INSERT INTO HospitalSettings VALUES ('ftp://127.0.0.1:2121', 'emr', 'emr-ftp');

CREATE TABLE FileTypes (FileType INTEGER PRIMARY KEY, Name TEXT NOT NULL);
INSERT INTO FileTypes VALUES (1, 'Images'), (2, 'Videos'), (3, 'Audio'), (4, 'Pdf'), (5, 'Presentations'), (6, 'Documents'), (7, 'Flash');

CREATE TABLE PatEducation (
    Docslno INTEGER PRIMARY KEY AUTOINCREMENT,
    DoCode TEXT,
    UserCode TEXT,
    Subject TEXT,
    Description TEXT,
    ShareType INTEGER NOT NULL,
    Active INTEGER NOT NULL
);

CREATE TABLE PatEducationFiles (
    FileSlno INTEGER PRIMARY KEY AUTOINCREMENT,
    Docslno INTEGER NOT NULL REFERENCES PatEducation (Docslno),
    FileName TEXT NOT NULL,
    FileType INTEGER NOT NULL,
    EmbedLink TEXT,
    UserCode TEXT,
    Description TEXT
);
