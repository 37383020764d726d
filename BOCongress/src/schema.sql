-- The database of the program, in plain SQL for SQL Server's stand-in (MariaDB, --sql-mode=MSSQL).
-- stubs/db.sh loads it into a new database on the first start.

CREATE TABLE ConFl (
    id VARCHAR(60) NOT NULL PRIMARY KEY,
    Name VARCHAR(100), Address VARCHAR(255), Venue VARCHAR(100), PhoneNo VARCHAR(50),
    Customer VARCHAR(60), Status VARCHAR(60), Category VARCHAR(60),
    eMail VARCHAR(100), WebSite VARCHAR(100),
    FromDate DATE, ToDate DATE, StartReg DATE, EndReg DATE,
    Memo VARCHAR(2500)
);

CREATE TABLE ErgFl (
    id VARCHAR(60) NOT NULL PRIMARY KEY,
    idConFl VARCHAR(60), Status VARCHAR(60), ABSTR VARCHAR(60), Title VARCHAR(255),
    Category VARCHAR(60), RegistryDate DATE, Memo VARCHAR(1200)
);

-- A participation carries its contact's details (copied on save) and its flags as 0/1.
-- PRO (pre-registration, as the statistics read it) is PE under its other name.
CREATE TABLE ParFl (
    id VARCHAR(60) NOT NULL PRIMARY KEY,
    idConFl VARCHAR(60), idSynFl VARCHAR(60), idSynKin VARCHAR(60),
    RegistryDate DATE, KinRegistryDate DATE,
    Summary DECIMAL(18,2) NOT NULL DEFAULT 0, Status VARCHAR(60), Memo VARCHAR(1800),
    PE SMALLINT NOT NULL DEFAULT 0, OMI SMALLINT NOT NULL DEFAULT 0, YLI SMALLINT NOT NULL DEFAULT 0,
    PAR SMALLINT NOT NULL DEFAULT 0, PIS SMALLINT NOT NULL DEFAULT 0, Paid SMALLINT NOT NULL DEFAULT 0,
    CD SMALLINT NOT NULL DEFAULT 0,
    PRO SMALLINT AS (PE) VIRTUAL,
    Name VARCHAR(100), Address VARCHAR(100), AddressJob VARCHAR(100), PhoneNo VARCHAR(50),
    PhoneNoJob VARCHAR(50), eMail VARCHAR(100), Idiotita VARCHAR(60), Eidikotita VARCHAR(60),
    Map VARCHAR(60), Map1 VARCHAR(60), Map2 VARCHAR(100), Ergodotis VARCHAR(60)
);

-- Kind: 0 a person, 1 an organisation that pays (customer), 2 a bank.
CREATE TABLE SynFl (
    id VARCHAR(60) NOT NULL PRIMARY KEY,
    Name VARCHAR(100), FirstName VARCHAR(100), LastName VARCHAR(100),
    Address VARCHAR(100), AddressJob VARCHAR(100), PhoneNo VARCHAR(50), PhoneNoJob VARCHAR(50),
    eMail VARCHAR(100), WebSite VARCHAR(100),
    Idiotita VARCHAR(60), Eidikotita VARCHAR(60), Map VARCHAR(60), Map1 VARCHAR(60), Map2 VARCHAR(100),
    Ergodotis VARCHAR(60), Area VARCHAR(100),
    Kind VARCHAR(10), KindOfTax VARCHAR(10), Status VARCHAR(60),
    DOY VARCHAR(60), AFM VARCHAR(20), Occupation VARCHAR(60), Memo VARCHAR(1800)
);

-- Movement kinds; Xreosi 1 puts the amount on the debit side, 0 on the credit side.
CREATE TABLE KoKiKin (
    id VARCHAR(60) NOT NULL PRIMARY KEY,
    Name VARCHAR(100), TypeOfKin VARCHAR(60), Xreosi SMALLINT NOT NULL DEFAULT 1
);

CREATE TABLE KinFl (
    KoKiKin VARCHAR(60) NOT NULL, Seira VARCHAR(60) NOT NULL, id VARCHAR(60) NOT NULL,
    RegistryDate DATE, idSyn VARCHAR(60), Congress VARCHAR(60), Cash VARCHAR(10),
    Summary DECIMAL(18,2) NOT NULL DEFAULT 0, Status VARCHAR(60), AitiKin VARCHAR(100), Memo TEXT,
    PRIMARY KEY (KoKiKin, Seira, id)
);

-- Lookup lists and settings. Type is the list (FilPin.TypeOfPin), 0 for settings and fixed codes.
CREATE TABLE FilPin (
    id VARCHAR(60) NOT NULL PRIMARY KEY,
    Name VARCHAR(255), Type INT NOT NULL DEFAULT 0
);

-- Fixed lists (ParPin.TypeOfPar by name, and Cash).
CREATE TABLE ParPin (
    Type VARCHAR(30) NOT NULL, id VARCHAR(60) NOT NULL, Name VARCHAR(100),
    PRIMARY KEY (Type, id)
);

CREATE TABLE Times (
    Congress VARCHAR(60) NOT NULL, Idiothta VARCHAR(60) NOT NULL,
    Price DECIMAL(18,2) NOT NULL DEFAULT 0,
    PRIMARY KEY (Congress, Idiothta)
);

CREATE TABLE Writers (
    ErgFl VARCHAR(60) NOT NULL, ParFl VARCHAR(60) NOT NULL,
    PRIMARY KEY (ErgFl, ParFl)
);

-- Every movement: the KinFl rows, and each participation as a charge to its payer in series se998.
CREATE VIEW KinFlQry AS
SELECT KoKiKin, Seira, id, RegistryDate, idSyn AS IdSyn, Congress, Cash, Summary, Status, AitiKin
FROM KinFl
UNION ALL
SELECT (SELECT k.id FROM KoKiKin k WHERE k.TypeOfKin = 'Xreosi_Paraggelias'), 'se998', p.id, p.RegistryDate,
       p.idSynKin, p.idConFl, NULL, p.Summary, p.Status, p.Name
FROM ParFl p;

INSERT INTO KoKiKin (id, Name, TypeOfKin, Xreosi) VALUES
('01', N'Προγραμματισμός', 'Programmatiteoc', 1),
('02', N'Κίνηση δαπανών', 'KinDapanhs', 0),
('03', N'Αρχική - κλεισίματος', 'Arxiko_klisiko', 1),
('04', N'Κλήση', 'Call', 1),
('05', N'Είσπραξη', 'Eisprax_Misthodosias', 0),
('06', N'Χρέωση', 'Xreosi_Paraggelias', 1),
('07', N'Πίστωση', 'Pistosi_Timologiou', 0),
('08', N'Πληρωμή', 'Pliromi_Xreou', 1);

INSERT INTO FilPin (id, Name, Type) VALUES
('xr001', N'Εταιρεία Συνεδρίων', 0),
('xr007', N'', 0),
('xr008', N'', 0),
('xr009', N'', 0),
('xr010', N'25', 0),
('se998', N'Συμμετοχές', 0),
('ks5', N'Ιδιώτης', 9),
('sa1', N'Απογραφή', 4),
('se1', N'Απόδειξη', 5),
('se2', N'Τιμολόγιο', 5);

INSERT INTO ParPin (Type, id, Name) VALUES
('Status', '1', N'Ενεργό'), ('Status', '2', N'Ανενεργό'),
('Status1', '1', N'Δήλωση'), ('Status1', '2', N'Επιβεβαίωση'), ('Status1', '3', N'Ακύρωση'),
('idKinhseis', '1', N'Κανονική'), ('idKinhseis', '2', N'Ακυρωμένη'),
('KindOfTax', '1', N'Κανονικό'), ('KindOfTax', '2', N'Μειωμένο'), ('KindOfTax', '3', N'Απαλλαγή'),
('SynFl', '0', N'Πρόσωπο'), ('SynFl', '1', N'Φορέας'), ('SynFl', '2', N'Τράπεζα'),
('Cash', '1', N'Ναι'), ('Cash', '2', N'Όχι');
