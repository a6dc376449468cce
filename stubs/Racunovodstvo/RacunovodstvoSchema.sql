-- Stands in for the accounting program's databases (<Par6>\EVRILIX<year>.mdb retail, <Par5>\EVRILIX<year>.mdb wholesale): only what this program reads and writes there.

CREATE TABLE RobIRac (
  Firma INT,
  Prodavnica INT,
  Sifarnik INT,
  SifArtikla TEXT(20) COLLATE NOCASE,
  KontoP TEXT(10) COLLATE NOCASE,
  MpCena DOUBLE,
  DatDokumenta DATETIME,
  BrojDokumenta INT,
  NazivTabele TEXT(20) COLLATE NOCASE
);

CREATE TABLE RobKalM (
  Firma INT,
  Magacin INT,
  Sifarnik INT,
  SifArtikla TEXT(20) COLLATE NOCASE,
  Konto TEXT(10) COLLATE NOCASE,
  VpCena DOUBLE,
  DatDokumenta DATETIME,
  BrojDokumenta INT,
  NazivTabele TEXT(20) COLLATE NOCASE
);

CREATE TABLE RobNiveM (
  Firma INT,
  Magacin INT,
  Sifarnik INT,
  SifArtikla TEXT(20) COLLATE NOCASE,
  Konto TEXT(10) COLLATE NOCASE,
  VpCenaN DOUBLE,
  VP INT,
  DatDokumenta DATETIME,
  BrojDokumenta INT,
  NazivTabele TEXT(20) COLLATE NOCASE
);

CREATE TABLE RobOst (
  Firma INT,
  Magacin INT,
  Sifarnik INT,
  SifArtikla TEXT(20) COLLATE NOCASE,
  Konto TEXT(10) COLLATE NOCASE,
  Cena DOUBLE,
  Ulaz DOUBLE,
  DatDokumenta DATETIME,
  BrojDokumenta INT,
  NazivTabele TEXT(20) COLLATE NOCASE
);

CREATE TABLE RobStanje (
  Firma INT,
  Magacin INT,
  Konto TEXT(10) COLLATE NOCASE,
  SifArtikla TEXT(20) COLLATE NOCASE,
  Cena DOUBLE
);

-- Columns in the order of the wholesale SELECT of the import: rows are copied by position.
CREATE TABLE MatArtikla (
  Firma INT,
  Sifra TEXT(20) COLLATE NOCASE,
  Naziv TEXT(50) COLLATE NOCASE,
  Jm TEXT(5) COLLATE NOCASE,
  Tb TEXT(2) COLLATE NOCASE,
  Tip INT,
  Indikator INT,
  Taksa DOUBLE,
  Kalo DOUBLE,
  AkcizaUp DOUBLE,
  AkcizaUDin DOUBLE,
  IndikatorVA INT,
  Tezina DOUBLE,
  BrojUPakovanju DOUBLE,
  Grupa INT,
  Barkod TEXT(20) COLLATE NOCASE,
  ValutaDana INT,
  Zamena TEXT(20) COLLATE NOCASE,
  Koeficijent DOUBLE,
  Rezerva TEXT(20) COLLATE NOCASE,
  Rezerva1 TEXT(20) COLLATE NOCASE,
  Rezerva2 TEXT(20) COLLATE NOCASE,
  PlanskaCena DOUBLE,
  Korisnik TEXT(20) COLLATE NOCASE,
  PRIMARY KEY (Firma, Sifra)
);

CREATE TABLE MatKomitent (
  Sifra INT NOT NULL PRIMARY KEY, Naziv TEXT(50) COLLATE NOCASE, Adresa TEXT(50) COLLATE NOCASE,
  PTT TEXT(10) COLLATE NOCASE, Mesto TEXT(30) COLLATE NOCASE, Ziro TEXT(30) COLLATE NOCASE,
  Ziro1 TEXT(30) COLLATE NOCASE, MB TEXT(20) COLLATE NOCASE, SD TEXT(10) COLLATE NOCASE,
  PIB TEXT(20) COLLATE NOCASE, PDV TEXT(2) COLLATE NOCASE, TeL TEXT(30) COLLATE NOCASE,
  Tel3 TEXT(30) COLLATE NOCASE, Tel4 TEXT(30) COLLATE NOCASE, Email TEXT(50) COLLATE NOCASE, Tip INT,
  Region TEXT(30) COLLATE NOCASE, Teren TEXT(30) COLLATE NOCASE, Drzava TEXT(30) COLLATE NOCASE,
  TipRabata INT, ValutaDana INT, Opis TEXT(255) COLLATE NOCASE, Indikator INT, Indikator1 INT, Logo IMAGE,
  Korisnik TEXT(20) COLLATE NOCASE);

-- The takings, as the register's KasaRacun.
CREATE TABLE KasaRacun (
  BrojRacuna INT NOT NULL, BrojStavke INT NOT NULL, DatumRacuna DATETIME,
  SifraArtikla TEXT(20) COLLATE NOCASE, Tarifa TEXT(5) COLLATE NOCASE, NazivArtikla TEXT(50) COLLATE NOCASE,
  Cena DOUBLE, Kolicina DOUBLE, Vrednost DOUBLE, PopustZnak TEXT(1) COLLATE NOCASE, PopustProcenat DOUBLE,
  PopustVrednost DOUBLE, CenaPrePopusta DOUBLE, VrednostPrePopusta DOUBLE, IdikatorProdaje TEXT(10) COLLATE NOCASE,
  IndikatorStorniranja INT, Firma INT, Objekat INT, Odeljenje INT, BrojKase INT, SifraKasira INT,
  IndikatorCekanja INT, SifraKomitenta INT, BrojFakture INT, BrojNaseKartice INT, ValutaPlacanja DATETIME,
  BrojFiskala INT, Konto TEXT(10) COLLATE NOCASE, IndPrenFaktrue INT, IndPrenPazara INT,
  PRIMARY KEY (BrojRacuna, BrojStavke));
