-- Tables that the converter writes and reads (SQL Server). Run it in the destination database.

CREATE TABLE Departments (
    DepartmentID int IDENTITY(1,1) PRIMARY KEY,
    [Name] nvarchar(100) NOT NULL UNIQUE
);

CREATE TABLE Instruments (
    InstrumentID int IDENTITY(1,1) PRIMARY KEY,
    Code nvarchar(20) NOT NULL UNIQUE,
    [Name] nvarchar(100) NOT NULL
);

CREATE TABLE Documents (
    DocID int IDENTITY(1,1) PRIMARY KEY,
    DocNumber nvarchar(50) NOT NULL,
    DepartmentID int NOT NULL REFERENCES Departments (DepartmentID),
    InstrumentID int NULL REFERENCES Instruments (InstrumentID),
    DocDate datetime NULL,
    Notes nvarchar(max) NOT NULL DEFAULT '',
    Workstation nvarchar(64) NULL,
    UNIQUE (DocNumber, DepartmentID)
);

CREATE TABLE Parties (
    PartyID int IDENTITY(1,1) PRIMARY KEY,
    DocID int NOT NULL REFERENCES Documents (DocID),
    PartyName nvarchar(200) NOT NULL,
    PartyType int NOT NULL,
    SortOrder int NOT NULL
);

CREATE TABLE Legals (
    LegalID int IDENTITY(1,1) PRIMARY KEY,
    DocID int NOT NULL REFERENCES Documents (DocID),
    Sec nvarchar(20) NOT NULL DEFAULT '',
    Twp nvarchar(20) NOT NULL DEFAULT '',
    Rge nvarchar(20) NOT NULL DEFAULT '',
    Legal nvarchar(400) NOT NULL DEFAULT '',
    CityID int NOT NULL DEFAULT 0,
    SubdivisionID int NOT NULL DEFAULT 0,
    Lot nvarchar(20) NOT NULL DEFAULT '',
    Block nvarchar(20) NOT NULL DEFAULT '',
    Notes nvarchar(400) NOT NULL DEFAULT ''
);

-- One row per image page; [Image] stays NULL when only the page is recorded.
CREATE TABLE Pages (
    PageID int IDENTITY(1,1) PRIMARY KEY,
    DocID int NOT NULL REFERENCES Documents (DocID),
    PageNumber int NOT NULL,
    FileName nvarchar(260) NOT NULL,
    [Image] varbinary(max) NULL,
    UNIQUE (DocID, PageNumber)
);
