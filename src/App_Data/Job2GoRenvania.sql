CREATE TABLE tblFirmenbranchen (
    ID int IDENTITY(1,1) PRIMARY KEY,
    bezeichnung nvarchar(50) NOT NULL
);
CREATE TABLE tblFirmen (
    ID int IDENTITY(1,1) PRIMARY KEY,
    firmenbranchenID int NOT NULL,
    username nvarchar(50) NOT NULL,
    passwort nvarchar(50) NOT NULL,
    firmenname nvarchar(100) NOT NULL,
    firmenadresse nvarchar(100) NOT NULL,
    PLZ nvarchar(5) NOT NULL,
    ort nvarchar(50) NOT NULL,
    inaktiv bit NOT NULL DEFAULT 0
);
CREATE TABLE tblPersonen (
    ID int IDENTITY(1,1) PRIMARY KEY,
    username nvarchar(50) NOT NULL,
    passwort nvarchar(50) NOT NULL,
    vorname nvarchar(50) NOT NULL,
    nachname nvarchar(50) NOT NULL,
    wohnadresse nvarchar(100) NOT NULL,
    PLZ nvarchar(5) NOT NULL,
    ort nvarchar(50) NOT NULL,
    geburtsdatum nvarchar(10) NOT NULL,
    geschlecht nvarchar(10) NOT NULL,
    inaktiv bit NOT NULL DEFAULT 0
);
CREATE TABLE tblJobangebote (
    ID int IDENTITY(1,1) PRIMARY KEY,
    firmenID int NOT NULL,
    angebotsText nvarchar(1000) NOT NULL,
    gehalt nvarchar(50) NULL,
    gültig_von nvarchar(10) NULL,
    gültig_bis nvarchar(10) NULL
);
CREATE TABLE tblPraktikumsangebote (
    ID int IDENTITY(1,1) PRIMARY KEY,
    firmenID int NOT NULL,
    angebotsText nvarchar(1000) NOT NULL,
    anzahlPraktikumspl int NULL,
    gültig_von nvarchar(10) NULL,
    gültig_bis nvarchar(10) NULL
);
CREATE TABLE tblBewerbungen (
    ID int IDENTITY(1,1) PRIMARY KEY,
    jobID int NULL,
    praktikumID int NULL,
    personenID int NOT NULL,
    bewerbungsText nvarchar(1000) NOT NULL,
    inaktiv bit NOT NULL DEFAULT 0
);
INSERT INTO tblFirmenbranchen (bezeichnung) VALUES ('Handel');
INSERT INTO tblFirmenbranchen (bezeichnung) VALUES ('Handwerk');
INSERT INTO tblFirmenbranchen (bezeichnung) VALUES ('Informatik');
INSERT INTO tblFirmenbranchen (bezeichnung) VALUES ('Gastronomie');
