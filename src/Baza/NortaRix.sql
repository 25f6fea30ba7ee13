-- NortaRix database: the program's own tables, and what it reads of the order system
-- (orders with their status code, status names, order items, invoices) in its plainest form.

CREATE TABLE dbo.tblUsPr (
    UserID INT IDENTITY(1,1) PRIMARY KEY,
    Username NVARCHAR(50) NOT NULL,
    Password NVARCHAR(100) NOT NULL,
    Ime NVARCHAR(100) NULL,
    Role NVARCHAR(20) NOT NULL,
    Avatar VARBINARY(MAX) NULL,
    ZadnjaPrijava DATETIME NULL,
    ZadnjaOdjava DATETIME NULL
);

CREATE TABLE dbo.tblNarPr (
    BrDok NVARCHAR(20) NOT NULL,
    Narudzba NVARCHAR(200) NOT NULL,
    Naruceno BIT NOT NULL DEFAULT 0,
    DatumNaruceno DATETIME NULL,
    Pristiglo BIT NOT NULL DEFAULT 0,
    DatumPristiglo DATETIME NULL
);

CREATE TABLE dbo.tblBiPr (
    BrDok NVARCHAR(20) NOT NULL,
    Biljeska NVARCHAR(MAX) NULL
);

-- Status codes and their names: 11 AKTIVIRAN ... 99 ARHIVA.
CREATE TABLE dbo.tblStatusRn (
    Sifra NVARCHAR(2) PRIMARY KEY,
    Naziv NVARCHAR(30) NOT NULL
);

-- Offers (VrDok 'P') and work orders (VrDok 'R') with the order's status code.
CREATE TABLE dbo.tblPonRnSt (
    VrDok NVARCHAR(1) NOT NULL,
    BrDok NVARCHAR(20) NOT NULL,
    BrPon NVARCHAR(20) NULL,
    Status NVARCHAR(2) NULL,
    Naziv NVARCHAR(200) NULL,
    Mjesto NVARCHAR(100) NULL,
    Objekt NVARCHAR(100) NULL,
    SerijeBoje NVARCHAR(200) NULL,
    Telefon NVARCHAR(50) NULL,
    Ime NVARCHAR(50) NULL,
    Prezime NVARCHAR(50) NULL,
    DatDok DATETIME NULL
);

-- Items of an order; Sifra 'UGRADNJA' is installation.
CREATE TABLE dbo.qRnPonSt (
    BrDok NVARCHAR(20) NOT NULL,
    Sifra NVARCHAR(30) NOT NULL
);

-- Invoices of an order: the amount due and what has been paid.
CREATE TABLE dbo.qRnPonRac (
    ID INT IDENTITY(1,1) PRIMARY KEY,
    BrRn NVARCHAR(20) NOT NULL,
    ZaPlatiti DECIMAL(18,2) NULL,
    Placanja DECIMAL(18,2) NULL
);

INSERT INTO dbo.tblStatusRn (Sifra, Naziv) VALUES
    ('11', 'AKTIVIRAN'), ('22', 'MAT. REZERV.'), ('44', 'U IZRADI'), ('55', 'IZRADA GOT.'),
    ('66', 'U MONTAŽI'), ('77', 'MONT. GOT.'), ('98', 'NAPLATA'), ('99', 'ARHIVA');
GO

CREATE VIEW dbo.qRnPonRn AS
SELECT rn.BrDok, rn.BrPon, st.Naziv AS Status, rn.Naziv, rn.Mjesto, rn.Objekt, rn.SerijeBoje,
       rn.Telefon, rn.Ime, rn.Prezime, rn.DatDok, rn.Status AS Expr3
FROM dbo.tblPonRnSt rn
LEFT JOIN dbo.tblStatusRn st ON st.Sifra = rn.Status
WHERE rn.VrDok = 'R';
GO
