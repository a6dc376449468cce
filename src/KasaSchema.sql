-- The register database KASA<year>.MDB: every table the program reads and writes, and the rows it needs to start.
-- Jet types: INT is a Long Integer, DOUBLE a Double, DATETIME a Date/Time, TEXT(n) a Text field, IMAGE an OLE Object.
-- Text compares without regard to case, as in Jet. Dates are stored as yyyy-MM-dd HH:mm:ss.

CREATE TABLE KasaParametri (
  RedniBroj INT NOT NULL PRIMARY KEY, Firma INT, Objekat INT, Odeljenje INT, Kasa INT,
  TipKase TEXT(20) COLLATE NOCASE, Zaokruziti TEXT(10) COLLATE NOCASE, Fioka TEXT(10) COLLATE NOCASE,
  DuzinaNaziva INT, PrviRedDispeja TEXT(40) COLLATE NOCASE, DrugiRedDisplaja TEXT(40) COLLATE NOCASE,
  SistemPlatnihKartica TEXT(10) COLLATE NOCASE,
  PutKaKasi TEXT(255) COLLATE NOCASE, PutIzKase TEXT(255) COLLATE NOCASE,
  PutZaKomande TEXT(255) COLLATE NOCASE, PutZaArhivu TEXT(255) COLLATE NOCASE,
  Par2 TEXT(255) COLLATE NOCASE, Par3 TEXT(255) COLLATE NOCASE, Par4 TEXT(255) COLLATE NOCASE,
  Par5 TEXT(255) COLLATE NOCASE, Par6 TEXT(255) COLLATE NOCASE, Par7 TEXT(255) COLLATE NOCASE,
  Par8 TEXT(255) COLLATE NOCASE, Par9 TEXT(255) COLLATE NOCASE);

CREATE TABLE MatFirma (
  Sifra INT NOT NULL PRIMARY KEY, Naziv TEXT(50) COLLATE NOCASE, Adresa TEXT(50) COLLATE NOCASE,
  PTT TEXT(10) COLLATE NOCASE, Mesto TEXT(30) COLLATE NOCASE, PIB TEXT(20) COLLATE NOCASE,
  MB TEXT(20) COLLATE NOCASE, Ziro TEXT(30) COLLATE NOCASE, Tel TEXT(30) COLLATE NOCASE,
  PDV TEXT(2) COLLATE NOCASE, Sifarnik INT, Rez1 INT, Logo IMAGE);

CREATE TABLE MatRac (
  Firma INT NOT NULL, Sifra INT NOT NULL, Naziv TEXT(50) COLLATE NOCASE, VRac TEXT(10) COLLATE NOCASE,
  Ind1 TEXT(10) COLLATE NOCASE, Tip INT, PRIMARY KEY (Firma, Sifra));

CREATE TABLE MatKasira (
  Sifra INT NOT NULL PRIMARY KEY, Lozinka TEXT(20) COLLATE NOCASE, ImeIPrezime TEXT(50) COLLATE NOCASE);

CREATE TABLE MatKomitent (
  Sifra INT NOT NULL PRIMARY KEY, Naziv TEXT(50) COLLATE NOCASE, Adresa TEXT(50) COLLATE NOCASE,
  PTT TEXT(10) COLLATE NOCASE, Mesto TEXT(30) COLLATE NOCASE, Ziro TEXT(30) COLLATE NOCASE,
  Ziro1 TEXT(30) COLLATE NOCASE, MB TEXT(20) COLLATE NOCASE, SD TEXT(10) COLLATE NOCASE,
  PIB TEXT(20) COLLATE NOCASE, PDV TEXT(2) COLLATE NOCASE, TeL TEXT(30) COLLATE NOCASE,
  Tel3 TEXT(30) COLLATE NOCASE, Tel4 TEXT(30) COLLATE NOCASE, Email TEXT(50) COLLATE NOCASE, Tip INT,
  Region TEXT(30) COLLATE NOCASE, Teren TEXT(30) COLLATE NOCASE, Drzava TEXT(30) COLLATE NOCASE,
  TipRabata INT, ValutaDana INT, Opis TEXT(255) COLLATE NOCASE, Indikator INT, Indikator1 INT, Logo IMAGE,
  Korisnik TEXT(20) COLLATE NOCASE);

CREATE TABLE MatTb (
  Sifra INT NOT NULL PRIMARY KEY, Naziv TEXT(50) COLLATE NOCASE, Por1 INT, Por2 INT, Por3 INT, Por4 INT);

CREATE TABLE MatPoreza (
  Sifra INT NOT NULL PRIMARY KEY, Naziv TEXT(50) COLLATE NOCASE, StopaPoreza DOUBLE);

CREATE TABLE KasaCenovnik (
  Sifra TEXT(20) COLLATE NOCASE NOT NULL PRIMARY KEY, Naziv TEXT(50) COLLATE NOCASE, Jm TEXT(10) COLLATE NOCASE,
  Tarifa TEXT(5) COLLATE NOCASE, Konto TEXT(10) COLLATE NOCASE, Grupa INT, SifraUVel TEXT(20) COLLATE NOCASE,
  Cena DOUBLE, Stanje DOUBLE, PopustZnak TEXT(1) COLLATE NOCASE, PopustProcenat DOUBLE, PopustOd DATETIME,
  PopustDo DATETIME, DatumPoslednjeCene DATETIME, Vrsta TEXT(10) COLLATE NOCASE, LagerMin DOUBLE);

CREATE TABLE KasaCenovnikUlaz (
  Sifra TEXT(20) COLLATE NOCASE NOT NULL PRIMARY KEY, Naziv TEXT(100) COLLATE NOCASE, Jm TEXT(10) COLLATE NOCASE,
  Tarifa TEXT(5) COLLATE NOCASE, Konto TEXT(10) COLLATE NOCASE, Grupa INT, SifraUVel TEXT(20) COLLATE NOCASE,
  Cena DOUBLE, DatumPoslednjeCene DATETIME, BrojDokumenta INT, NazivTabele TEXT(20) COLLATE NOCASE);

-- The three receipt tables have the same columns in the same order: INSERT ... SELECT * copies by position.
CREATE TABLE KasaRacun (
  BrojRacuna INT NOT NULL, BrojStavke INT NOT NULL, DatumRacuna DATETIME,
  SifraArtikla TEXT(20) COLLATE NOCASE, Tarifa TEXT(5) COLLATE NOCASE, NazivArtikla TEXT(50) COLLATE NOCASE,
  Cena DOUBLE, Kolicina DOUBLE, Vrednost DOUBLE, PopustZnak TEXT(1) COLLATE NOCASE, PopustProcenat DOUBLE,
  PopustVrednost DOUBLE, CenaPrePopusta DOUBLE, VrednostPrePopusta DOUBLE, IdikatorProdaje TEXT(10) COLLATE NOCASE,
  IndikatorStorniranja INT, Firma INT, Objekat INT, Odeljenje INT, BrojKase INT, SifraKasira INT,
  IndikatorCekanja INT, SifraKomitenta INT, BrojFakture INT, BrojNaseKartice INT, ValutaPlacanja DATETIME,
  BrojFiskala INT, Konto TEXT(10) COLLATE NOCASE, IndPrenFaktrue INT, IndPrenPazara INT,
  PRIMARY KEY (BrojRacuna, BrojStavke));

CREATE TABLE KasaRacunRadni (
  BrojRacuna INT NOT NULL, BrojStavke INT NOT NULL, DatumRacuna DATETIME,
  SifraArtikla TEXT(20) COLLATE NOCASE, Tarifa TEXT(5) COLLATE NOCASE, NazivArtikla TEXT(50) COLLATE NOCASE,
  Cena DOUBLE, Kolicina DOUBLE, Vrednost DOUBLE, PopustZnak TEXT(1) COLLATE NOCASE, PopustProcenat DOUBLE,
  PopustVrednost DOUBLE, CenaPrePopusta DOUBLE, VrednostPrePopusta DOUBLE, IdikatorProdaje TEXT(10) COLLATE NOCASE,
  IndikatorStorniranja INT, Firma INT, Objekat INT, Odeljenje INT, BrojKase INT, SifraKasira INT,
  IndikatorCekanja INT, SifraKomitenta INT, BrojFakture INT, BrojNaseKartice INT, ValutaPlacanja DATETIME,
  BrojFiskala INT, Konto TEXT(10) COLLATE NOCASE, IndPrenFaktrue INT, IndPrenPazara INT,
  PRIMARY KEY (BrojRacuna, BrojStavke));

CREATE TABLE KasaRacunOdlozeni (
  BrojRacuna INT NOT NULL, BrojStavke INT NOT NULL, DatumRacuna DATETIME,
  SifraArtikla TEXT(20) COLLATE NOCASE, Tarifa TEXT(5) COLLATE NOCASE, NazivArtikla TEXT(50) COLLATE NOCASE,
  Cena DOUBLE, Kolicina DOUBLE, Vrednost DOUBLE, PopustZnak TEXT(1) COLLATE NOCASE, PopustProcenat DOUBLE,
  PopustVrednost DOUBLE, CenaPrePopusta DOUBLE, VrednostPrePopusta DOUBLE, IdikatorProdaje TEXT(10) COLLATE NOCASE,
  IndikatorStorniranja INT, Firma INT, Objekat INT, Odeljenje INT, BrojKase INT, SifraKasira INT,
  IndikatorCekanja INT, SifraKomitenta INT, BrojFakture INT, BrojNaseKartice INT, ValutaPlacanja DATETIME,
  BrojFiskala INT, Konto TEXT(10) COLLATE NOCASE, IndPrenFaktrue INT, IndPrenPazara INT,
  PRIMARY KEY (BrojRacuna, BrojStavke));

CREATE TABLE Nalepnice (
  Datum DATETIME, Sifra TEXT(20) COLLATE NOCASE, Naziv TEXT(50) COLLATE NOCASE, Cena DOUBLE, Ind1 INT, Ind2 INT,
  ID INTEGER PRIMARY KEY);

INSERT INTO KasaParametri VALUES (1, 1, 1, 1, 1, 'FP550', 'NE', 'NE', 32, '', '', 'NE',
  '\EVRILIX\KaKasi', '\EVRILIX\IzKase', '\EVRILIX\Komande', '\EVRILIX\Arhiva',
  '50', 'KasaLink', '1', '\EVRILIX\Veleprodaja', '\EVRILIX\Maloprodaja', '', '', 'NE');
INSERT INTO MatFirma VALUES (1, 'Prodavnica Primer', 'Glavna 1', '11000', 'Beograd', '100000001', '10000001',
  '160-0000000000001-01', '011 100 100', 'DA', 1, 0, NULL);
INSERT INTO MatRac VALUES (1, 1, 'Prodavnica 1', '1320', '', 2);
INSERT INTO MatKasira VALUES (1, '1', 'Prvi Kasir');
INSERT INTO MatTb VALUES (1, 'Opsta stopa', 1, 0, 0, 0);
INSERT INTO MatTb VALUES (2, 'Posebna stopa', 2, 0, 0, 0);
INSERT INTO MatPoreza VALUES (1, 'PDV opsta stopa', 20);
INSERT INTO MatPoreza VALUES (2, 'PDV posebna stopa', 10);
