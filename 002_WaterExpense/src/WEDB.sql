-- The WEDB database: run once by the OleDb stand-in (stubs/OleDb.vb) when WEDB.mdb is missing.
-- Dates are kept as 'yyyy-MM-dd'; Օperate (Armenian Օ) is the Yes/No "removed" flag.

CREATE TABLE WaterUsers (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    FirstName TEXT,
    LastName TEXT,
    MiddleName TEXT,
    Address TEXT,
    Apartment TEXT,
    RegistrationDate DATETIME,
    Phone TEXT,
    PaymanagriHamr TEXT,
    Օperate BIT NOT NULL DEFAULT 0
);

CREATE TABLE WaterMeter (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    WaterUserID INTEGER,
    Code TEXT,
    Pointer DOUBLE,
    Օperate BIT NOT NULL DEFAULT 0
);

CREATE TABLE Cucmunqner (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    WaterMeterID INTEGER,
    Cucmunq DOUBLE,
    Amsativ DATETIME,
    Օperate BIT NOT NULL DEFAULT 0
);

CREATE TABLE Debts (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    WaterUserID INTEGER,
    WaterExpense DOUBLE,
    money DOUBLE,
    Amsativ DATETIME
);

CREATE TABLE Payments (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    WaterUserID INTEGER,
    money DOUBLE,
    Amsativ DATETIME
);

CREATE TABLE Tariff (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Gumar DOUBLE,
    Amsativ DATETIME
);

-- The login password and the community name: one row.
CREATE TABLE Cackagir (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Cackagir TEXT,
    HamaynqAnun TEXT
);
INSERT INTO Cackagir (Cackagir, HamaynqAnun) VALUES ('1234', '');

-- Each active subscriber's charges less payments: positive is a debt.
CREATE VIEW UserBalans AS
SELECT ID,
    (SELECT TOTAL(money) FROM Debts WHERE Debts.WaterUserID = WaterUsers.ID)
    - (SELECT TOTAL(money) FROM Payments WHERE Payments.WaterUserID = WaterUsers.ID) AS Balans
FROM WaterUsers
WHERE Օperate = 0;
