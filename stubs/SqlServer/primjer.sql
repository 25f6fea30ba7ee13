-- Sample data for the SQL Server stand-in: one user of each role and a handful of orders.
-- The passwords (admin123, ured123, pogon123) are stored hashed, as ModulGlobal.ZastitiLozinku does.

INSERT INTO dbo.tblUsPr (Username, Password, Ime, Role) VALUES
    ('admin', 'OnDYEmrm2BLlrhHC/nUffA==:iT/y9b54ElWwRDOd85VDWyOUSRfQnyj13B7jH6RE0LI=', 'Ana Admin', 'Admin'),
    ('ured', 'h1fLGi//+6/8VnyPYvXMCA==:Cl40TI35b5DCmwLBtYSRcUwCKzEKHmhpXLLLuY4CojY=', 'Iva Ured', 'Administracija'),
    ('pogon', 'DSftS3fJB6UVOt+pRmxhXA==:txVPS+aNqGlLjKQMPjz10YQB0qDKrQyiBjdoRRr3wdI=', 'Marko Pogon', 'Proizvodnja');

INSERT INTO dbo.tblPonRnSt (VrDok, BrDok, BrPon, Status, Naziv, Mjesto, Objekt, SerijeBoje, Telefon, Ime, Prezime, DatDok) VALUES
    ('R', '25-0001', '25-0101', '11', 'Horvat d.o.o.', 'Zagreb', 'Kuća', 'S80 bijela, S70 antracit', '091 111 1111', 'Iva', 'Ured', '2025-01-10'),
    ('R', '25-0002', '25-0102', '22', 'Kovač/obrt', 'Split', 'Stan', 'S70 bijela', '092 222 2222', 'Iva', 'Ured', '2025-02-11'),
    ('R', '25-0003', '25-0103', '44', 'Babić', 'Rijeka', 'Vikendica', 'S80 zlatni hrast', '093 333 3333', 'Iva', 'Ured', '2025-03-12'),
    ('R', '25-0004', '25-0104', '55', 'Novak', 'Osijek', 'Kuća', 'S70 bijela', '094 444 4444', 'Iva', 'Ured', '2025-04-13'),
    ('R', '25-0005', '25-0105', '66', 'Marić', 'Zadar', 'Apartman', 'S80 antracit', '095 555 5555', 'Iva', 'Ured', '2025-05-14'),
    ('R', '25-0006', '25-0106', '77', 'Jurić', 'Pula', 'Kuća', 'S70 bijela', '096 666 6666', 'Iva', 'Ured', '2025-06-15'),
    ('R', '25-0007', '25-0107', '98', 'Knežević', 'Varaždin', 'Poslovni prostor', 'S80 bijela', '097 777 7777', 'Iva', 'Ured', '2025-07-16'),
    ('R', '25-0008', '25-0108', '99', 'Horvat d.o.o.', 'Zagreb', 'Garaža', 'S70 bijela', '091 111 1111', 'Iva', 'Ured', '2025-08-17');

INSERT INTO dbo.qRnPonSt (BrDok, Sifra) VALUES ('25-0001', 'UGRADNJA'), ('25-0003', 'UGRADNJA'), ('25-0005', 'PROZOR');

INSERT INTO dbo.qRnPonRac (BrRn, ZaPlatiti, Placanja) VALUES ('25-0001', 1000, 750), ('25-0003', 2000, 2500);

INSERT INTO dbo.tblBiPr (BrDok, Biljeska) VALUES ('25-0001', 'Dogovor: montaža u ožujku.');

INSERT INTO dbo.tblNarPr (BrDok, Narudzba, Naruceno, DatumNaruceno, Pristiglo, DatumPristiglo) VALUES
    ('25-0001', 'Profili S80', 1, '2025-01-12 09:30:00', 0, NULL);
