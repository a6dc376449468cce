-- Stands in for the accounting program's databases (<Par6>\EVRILIX<year>.mdb retail, <Par5>\EVRILIX<year>.mdb wholesale): only what this program reads and writes there.

CREATE TABLE RobIRac (
  Firma INTEGER,
  Prodavnica INTEGER,
  Sifarnik INTEGER,
  SifArtikla TEXT(20),
  KontoP TEXT(10),
  MpCena DOUBLE,
  DatDokumenta DATETIME,
  BrojDokumenta INTEGER,
  NazivTabele TEXT(20)
);

CREATE TABLE RobKalM (
  Firma INTEGER,
  Magacin INTEGER,
  Sifarnik INTEGER,
  SifArtikla TEXT(20),
  Konto TEXT(10),
  VpCena DOUBLE,
  DatDokumenta DATETIME,
  BrojDokumenta INTEGER,
  NazivTabele TEXT(20)
);

CREATE TABLE RobNiveM (
  Firma INTEGER,
  Magacin INTEGER,
  Sifarnik INTEGER,
  SifArtikla TEXT(20),
  Konto TEXT(10),
  VpCenaN DOUBLE,
  VP INTEGER,
  DatDokumenta DATETIME,
  BrojDokumenta INTEGER,
  NazivTabele TEXT(20)
);

CREATE TABLE RobOst (
  Firma INTEGER,
  Magacin INTEGER,
  Sifarnik INTEGER,
  SifArtikla TEXT(20),
  Konto TEXT(10),
  Cena DOUBLE,
  Ulaz DOUBLE,
  DatDokumenta DATETIME,
  BrojDokumenta INTEGER,
  NazivTabele TEXT(20)
);

CREATE TABLE RobStanje (
  Firma INTEGER,
  Magacin INTEGER,
  Konto TEXT(10),
  SifArtikla TEXT(20),
  Cena DOUBLE
);

-- Columns in the order of the wholesale SELECT of the import: rows are copied by position.
CREATE TABLE MatArtikla (
  Firma INTEGER,
  Sifra TEXT(20),
  Naziv TEXT(50),
  Jm TEXT(5),
  Tb TEXT(2),
  Tip INTEGER,
  Indikator INTEGER,
  Taksa DOUBLE,
  Kalo DOUBLE,
  AkcizaUp DOUBLE,
  AkcizaUDin DOUBLE,
  IndikatorVA INTEGER,
  Tezina DOUBLE,
  BrojUPakovanju DOUBLE,
  Grupa INTEGER,
  Barkod TEXT(20),
  ValutaDana INTEGER,
  Zamena TEXT(20),
  Koeficijent DOUBLE,
  Rezerva TEXT(20),
  Rezerva1 TEXT(20),
  Rezerva2 TEXT(20),
  PlanskaCena DOUBLE,
  Korisnik TEXT(20),
  PRIMARY KEY (Firma, Sifra)
);

CREATE TABLE MatKomitent (
  Sifra INTEGER PRIMARY KEY,
  Naziv TEXT(50),
  Adresa TEXT(50),
  PTT TEXT(10),
  Mesto TEXT(30),
  Ziro TEXT(30),
  Ziro1 TEXT(30),
  MB TEXT(15),
  SD TEXT(10),
  PIB TEXT(15),
  PDV TEXT(15),
  TeL TEXT(30),
  Tel3 TEXT(30),
  Tel4 TEXT(30),
  Email TEXT(50),
  Tip INTEGER,
  Region INTEGER,
  Teren INTEGER,
  Drzava TEXT(30),
  TipRabata INTEGER,
  ValutaDana INTEGER,
  Opis TEXT(255),
  Indikator INTEGER,
  Indikator1 INTEGER,
  Logo TEXT(255),
  Korisnik TEXT(20)
);

-- The takings, as the register's KasaRacun.
CREATE TABLE KasaRacun (
  BrojRacuna INTEGER,
  BrojStavke INTEGER,
  DatumRacuna DATETIME,
  SifraArtikla TEXT(20),
  Tarifa TEXT(2),
  NazivArtikla TEXT(50),
  Cena DOUBLE,
  Kolicina DOUBLE,
  Vrednost DOUBLE,
  PopustZnak TEXT(1),
  PopustProcenat DOUBLE,
  PopustVrednost DOUBLE,
  CenaPrePopusta DOUBLE,
  VrednostPrePopusta DOUBLE,
  IdikatorProdaje TEXT(10),
  IndikatorStorniranja INTEGER,
  Firma INTEGER,
  Objekat INTEGER,
  Odeljenje INTEGER,
  BrojKase INTEGER,
  SifraKasira INTEGER,
  IndikatorCekanja INTEGER,
  SifraKomitenta INTEGER,
  BrojFakture INTEGER,
  BrojNaseKartice INTEGER,
  ValutaPlacanja DATETIME,
  BrojFiskala INTEGER,
  Konto TEXT(10),
  IndPrenFaktrue INTEGER,
  IndPrenPazara INTEGER,
  PRIMARY KEY (BrojRacuna, BrojStavke)
);
