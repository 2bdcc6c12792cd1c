-- Stand-in for the ERP's SQL Server company and configuration databases (one PostgreSQL
-- database here): what SQL Server takes by definition (schemas cdn and dbo, GETDATE, ISNULL,
-- + on strings, type nvarchar), the ERP tables and columns the program's SQL names, the ERP's
-- function cdn.fnObliczRabat and a small demo data set. Reloaded from scratch by tools/db.sh.
SET client_min_messages = warning;
DROP SCHEMA IF EXISTS cdn, dbo CASCADE;
CREATE SCHEMA cdn;
CREATE SCHEMA dbo;
-- Unqualified names resolve in dbo first, as in SQL Server.
DO $$ BEGIN EXECUTE format('ALTER DATABASE %I SET search_path = dbo, public', current_database()); END $$;
SET search_path = dbo, public;

-- SQL Server built-ins
CREATE FUNCTION dbo.getdate() RETURNS timestamp LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';
CREATE FUNCTION dbo.isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2)';
CREATE FUNCTION dbo.tsql_dodaj_tekst(text, text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1 || $2';
CREATE OPERATOR dbo.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = dbo.tsql_dodaj_tekst);
CREATE DOMAIN dbo.nvarchar AS text;

-- Configuration database
CREATE TABLE cdn.Operatorzy (
  Ope_OpeID integer PRIMARY KEY, Ope_Kod varchar(20) NOT NULL, Ope_Nazwa varchar(50) NOT NULL DEFAULT '',
  Ope_Kasa varchar(20) NOT NULL DEFAULT '');
CREATE TABLE cdn.Bazy (
  Baz_BazID integer PRIMARY KEY, Baz_Nazwa varchar(40) NOT NULL, Baz_NazwaBazy varchar(128) NOT NULL,
  Baz_Nieaktywna smallint NOT NULL DEFAULT 0);

-- Company database
CREATE TABLE cdn.DaneBinarne (
  DAB_DABID integer PRIMARY KEY, DAB_Nazwa varchar(100) NOT NULL DEFAULT '', DAB_Wartosc bytea);
CREATE TABLE cdn.DefAtrybuty (
  DeA_DeAId integer PRIMARY KEY, DeA_Kod varchar(40) NOT NULL, DeA_Nazwa varchar(100) NOT NULL DEFAULT '');
CREATE TABLE cdn.TwrGrupy (
  TwG_TwGID integer PRIMARY KEY, TwG_GIDTyp smallint NOT NULL, TwG_GIDNumer integer NOT NULL,
  TwG_GrOTyp smallint NOT NULL, TwG_GrONumer integer NOT NULL,
  TwG_Kod varchar(50) NOT NULL, TwG_Nazwa varchar(100) NOT NULL DEFAULT '');
CREATE TABLE cdn.TwrGrupyAtrybuty (
  TwGA_TwGAId integer PRIMARY KEY, TwGA_TwGId integer NOT NULL, TwGA_DeAId integer NOT NULL,
  TwGA_WartoscTxt varchar(100) NOT NULL DEFAULT '', TwGA_DABID integer);
CREATE TABLE cdn.Towary (
  Twr_TwrId integer PRIMARY KEY, Twr_Kod varchar(50) NOT NULL, Twr_Nazwa varchar(255) NOT NULL,
  Twr_EAN varchar(40) NOT NULL DEFAULT '', Twr_JM varchar(20) NOT NULL, Twr_Stawka numeric(5,2) NOT NULL,
  Twr_TwGGIDNumer integer NOT NULL, Twr_NieAktywny smallint NOT NULL DEFAULT 0);
CREATE TABLE cdn.TwrAtrybuty (
  TwA_TwAId integer PRIMARY KEY, TwA_TwrId integer NOT NULL, TwA_DeAId integer NOT NULL,
  TwA_WartoscTxt varchar(100) NOT NULL DEFAULT '', TwA_DABID integer);
CREATE TABLE cdn.DefCeny (DfC_DfCId integer PRIMARY KEY, DfC_Nazwa varchar(40) NOT NULL);
-- TwC_Typ: 1 net price, 2 gross price
CREATE TABLE cdn.TwrCeny (
  TwC_TwCID integer PRIMARY KEY, TwC_TwrID integer NOT NULL, TwC_TwCNumer integer NOT NULL,
  TwC_Typ smallint NOT NULL, TwC_Wartosc numeric(15,2) NOT NULL);
CREATE TABLE cdn.TwrJMZ (
  TwJZ_TwJZId integer PRIMARY KEY, TwJZ_TwrID integer NOT NULL, TwJZ_JM varchar(20) NOT NULL,
  TwJZ_JMPrzelicznikL integer NOT NULL, TwJZ_JMPrzelicznikM integer NOT NULL);
CREATE TABLE cdn.Magazyny (
  Mag_MagID integer PRIMARY KEY, Mag_Symbol varchar(20) NOT NULL, Mag_Nazwa varchar(100) NOT NULL,
  Mag_Opis varchar(255) NOT NULL DEFAULT '', Mag_Nieaktywny smallint NOT NULL DEFAULT 0);
-- Stock of a good in a warehouse as of a date (the latest row up to a date holds)
CREATE TABLE cdn.TwrIlosci (
  TwI_TwIId integer PRIMARY KEY, TwI_TwrId integer NOT NULL, TwI_MagId integer NOT NULL,
  TwI_Data date NOT NULL, TwI_Ilosc numeric(15,4) NOT NULL, TwI_Rezerwacje numeric(15,4) NOT NULL DEFAULT 0);
CREATE TABLE cdn.FormyPlatnosci (
  FPl_FPlId integer PRIMARY KEY, FPl_Nazwa varchar(40) NOT NULL, FPl_Typ smallint NOT NULL,
  FPl_Termin integer NOT NULL DEFAULT 0, FPl_BRaID integer);
CREATE TABLE cdn.Kontrahenci (
  Knt_KntId integer PRIMARY KEY, Knt_Kod varchar(50) NOT NULL,
  Knt_Nazwa1 varchar(50) NOT NULL DEFAULT '', Knt_Nazwa2 varchar(50) NOT NULL DEFAULT '', Knt_Nazwa3 varchar(50) NOT NULL DEFAULT '',
  Knt_Nipe varchar(20) NOT NULL DEFAULT '', Knt_EAN varchar(40) NOT NULL DEFAULT '', Knt_GLN varchar(40) NOT NULL DEFAULT '',
  Knt_Kraj varchar(50) NOT NULL DEFAULT '', Knt_KodPocztowy varchar(10) NOT NULL DEFAULT '', Knt_Miasto varchar(50) NOT NULL DEFAULT '',
  Knt_Ulica varchar(50) NOT NULL DEFAULT '', Knt_NrDomu varchar(10) NOT NULL DEFAULT '', Knt_NrLokalu varchar(10) NOT NULL DEFAULT '',
  Knt_PodatekVat smallint NOT NULL DEFAULT 1, Knt_Finalny smallint NOT NULL DEFAULT 0,
  Knt_Export smallint NOT NULL DEFAULT 0, Knt_Algorytm smallint NOT NULL DEFAULT 0,
  Knt_LimitKredytu numeric(15,2) NOT NULL DEFAULT 0, Knt_LimitPrzeterKredytWartosc numeric(15,2) NOT NULL DEFAULT 0,
  Knt_Termin integer NOT NULL DEFAULT 0, Knt_Ceny integer NOT NULL DEFAULT 0, Knt_FplID integer NOT NULL DEFAULT 1,
  Knt_NieAktywny smallint NOT NULL DEFAULT 0);
-- Rab_TypRabatu: 0 percent off, 1 fixed price; Rab_TypCenyNB: 1 net, 2 gross price;
-- an empty Rab_PodmiotId / Rab_TwrId applies to every customer / good
CREATE TABLE cdn.Rabaty (
  Rab_RabId integer PRIMARY KEY, Rab_PodmiotTyp smallint NOT NULL DEFAULT 1, Rab_PodmiotId integer, Rab_TwrId integer,
  Rab_TypRabatu smallint NOT NULL, Rab_Wartosc numeric(15,2) NOT NULL, Rab_TypCenyNB smallint NOT NULL DEFAULT 2);
CREATE TABLE cdn.DokDefinicje (
  DDf_DDfID integer PRIMARY KEY, DDf_Symbol varchar(20) NOT NULL, DDf_Nazwa varchar(100) NOT NULL DEFAULT '',
  DDf_Klasa integer NOT NULL DEFAULT 0, DDf_Nieaktywna smallint NOT NULL DEFAULT 0);
CREATE TABLE cdn.BnkRachunki (
  BRa_BRaID integer PRIMARY KEY, BRa_Symbol varchar(20) NOT NULL, BRa_Akronim varchar(20) NOT NULL,
  BRa_Nazwa varchar(100) NOT NULL DEFAULT '', BRa_Typ smallint NOT NULL, BRa_NumerRachunku varchar(50) NOT NULL DEFAULT '');
CREATE TABLE cdn.BnkRaporty (
  BRp_BRpID integer PRIMARY KEY, BRp_BRaID integer NOT NULL, BRp_NumerPelny varchar(50) NOT NULL,
  BRp_NumerObcy varchar(50) NOT NULL DEFAULT '', BRp_DataDok date NOT NULL, BRp_DataZam date,
  BRp_Zamkniety smallint NOT NULL DEFAULT 0, BRp_SaldoBOSys numeric(15,2) NOT NULL DEFAULT 0,
  BRp_PrzychodySys numeric(15,2) NOT NULL DEFAULT 0, BRp_RozchodySys numeric(15,2) NOT NULL DEFAULT 0,
  BRp_RoznicaKursowaSysMW numeric(15,2) NOT NULL DEFAULT 0);
-- BZp_Kierunek: 1 income (KP), -1 expense (KW)
CREATE TABLE cdn.BnkZapisy (
  BZp_BZpID integer PRIMARY KEY, BZp_BRpID integer NOT NULL, BZp_BRaID integer NOT NULL, BZp_DataDok date NOT NULL,
  BZp_Kierunek smallint NOT NULL, BZp_Kwota numeric(15,2) NOT NULL, BZp_NumerPelny varchar(50) NOT NULL DEFAULT '',
  BZp_Opis varchar(255) NOT NULL DEFAULT '');

-- The discount of a good for a customer: the customer's own for the good, else the customer's
-- for every good, else the one for every customer on the good; with none, RabatCena 0.
CREATE FUNCTION cdn.fnObliczRabat(_PodmiotTyp integer, _KntId integer, _TwrId integer)
RETURNS TABLE (RabatCena numeric(15,2), TypRabatu smallint, TypCenyNB smallint) LANGUAGE sql STABLE AS $$
  SELECT coalesce(R.Rab_Wartosc, 0), coalesce(R.Rab_TypRabatu, 0)::smallint, coalesce(R.Rab_TypCenyNB, 2)::smallint
  FROM (SELECT 1) AS X LEFT JOIN LATERAL (
    SELECT Rab_Wartosc, Rab_TypRabatu, Rab_TypCenyNB FROM cdn.Rabaty
    WHERE Rab_PodmiotTyp = _PodmiotTyp AND (Rab_PodmiotId = _KntId OR Rab_PodmiotId IS NULL)
      AND (Rab_TwrId = _TwrId OR Rab_TwrId IS NULL)
    ORDER BY Rab_PodmiotId IS NULL, Rab_TwrId IS NULL, Rab_RabId LIMIT 1) AS R ON true
$$;

-- Demo data
INSERT INTO cdn.Operatorzy VALUES (1, 'ADMIN', 'Administrator', 'KASA'), (2, 'KASJER', 'Kasjer', 'KASA');
INSERT INTO cdn.Bazy VALUES (1, 'DEMO', 'jkoptdetal', 0), (2, 'FILIA', 'CDN_Filia', 0), (3, 'ARCHIWUM', 'CDN_Archiwum', 1);

INSERT INTO cdn.DaneBinarne VALUES
 (1, 'rosliny.png', decode('iVBORw0KGgoAAAANSUhEUgAAACAAAAAgCAIAAAD8GO2jAAAAKUlEQVR42u3NMQ0AAAgDsGmZXUyjgoOkSf+m01MRCAQCgUAgEAgEX4IF8kQ8Ls6W+pEAAAAASUVORK5CYII=', 'base64')),
 (2, 'narzedzia.png', decode('iVBORw0KGgoAAAANSUhEUgAAACAAAAAgCAIAAAD8GO2jAAAAKklEQVR42mNwa9pCU8QwasGoBaMWjFowasGoBaMWjFowasGoBaMWDBULAHAR8EyzFV9qAAAAAElFTkSuQmCC', 'base64')),
 (3, 'cyprys.png', decode('iVBORw0KGgoAAAANSUhEUgAAACAAAAAgCAIAAAD8GO2jAAAAKElEQVR42u3NQQkAAAgAsQtr/wym8CEM9l9NtwQCgUAgEAgEAsGXYAGaN5AQ2j/A3gAAAABJRU5ErkJggg==', 'base64')),
 (4, 'tuja.png', decode('iVBORw0KGgoAAAANSUhEUgAAACAAAAAgCAIAAAD8GO2jAAAAKklEQVR42mPodhWmKWIYtWDUglELRi0YtWDUglELRi0YtWDUglELhooFAO7NjC6T1ZgpAAAAAElFTkSuQmCC', 'base64')),
 (5, 'sekator.png', decode('iVBORw0KGgoAAAANSUhEUgAAACAAAAAgCAIAAAD8GO2jAAAAKUlEQVR42u3NsQkAAAgDsB7W//Esr3AQAtmTaU9FIBAIBAKBQCAQfAkWAwwATPGfc7wAAAAASUVORK5CYII=', 'base64'));
INSERT INTO cdn.DefAtrybuty VALUES (49, 'ZDJECIE', 'Zdjęcie towaru'), (52, 'DETAL_POMIN', 'Pomijaj grupę w programie detalicznym'), (53, 'IKONA', 'Ikona grupy');

-- Groups (GIDTyp -16) under the root 0, and goods in groups (GIDTyp 16, GIDNumer = Twr_TwrId)
INSERT INTO cdn.TwrGrupy VALUES
 (13, -16, 13, -16, 0, 'ROSLINY', 'Rośliny'), (14, -16, 14, -16, 0, 'NARZEDZIA', 'Narzędzia i akcesoria'),
 (15, -16, 15, -16, 13, 'IGLAKI', 'Iglaki'), (16, -16, 16, -16, 13, 'LISCIASTE', 'Drzewa liściaste'),
 (17, -16, 17, -16, 14, 'RECZNE', 'Narzędzia ręczne'), (18, -16, 18, -16, 14, 'WYPRZEDAZ', 'Wyprzedaż (ukryta)'),
 (101, 16, 1, -16, 15, 'IGLAKI_CYPRYS', ''), (102, 16, 2, -16, 15, 'IGLAKI_TUJA', ''), (103, 16, 3, -16, 16, 'LISC_KLON', ''),
 (104, 16, 4, -16, 17, 'NARZ_SEKATOR', ''), (105, 16, 5, -16, 17, 'NARZ_LOPATA', ''), (106, 16, 5, -16, 13, 'NARZ_LOPATA', ''),
 (107, 16, 6, -16, 13, 'ZIEMIA_50L', ''), (108, 16, 7, -16, 14, 'DONICA_CER', ''), (109, 16, 8, -16, 18, 'WYCOFANY', ''),
 (110, 16, 9, -16, 14, 'BEZ_CENY', '');
INSERT INTO cdn.TwrGrupyAtrybuty VALUES
 (1, 13, 53, '', 1), (2, 14, 53, '', 2), (3, 18, 52, 'Tak', NULL), (4, 16, 52, 'Nie', NULL);

INSERT INTO cdn.Towary VALUES
 (1, 'IGLAKI_CYPRYS', 'Cyprys Leylanda 80 cm', '5901234000017', 'szt', 8, 15, 0),
 (2, 'IGLAKI_TUJA', 'Tuja szmaragd 100 cm', '5901234000024', 'szt', 8, 15, 0),
 (3, 'LISC_KLON', 'Klon palmowy', '5901234000031', 'szt', 8, 16, 0),
 (4, 'NARZ_SEKATOR', 'Sekator ogrodowy', '5901234000048', 'szt', 23, 17, 0),
 (5, 'NARZ_LOPATA', 'Łopata szpadel', '5901234000055', 'szt', 23, 17, 0),
 (6, 'ZIEMIA_50L', 'Ziemia uniwersalna 50 l', '5901234000062', 'worek', 8, 13, 0),
 (7, 'DONICA_CER', 'Donica ceramiczna', '5901234000079', 'szt', 23, 14, 0),
 (8, 'WYCOFANY', 'Towar wycofany', '5901234000086', 'szt', 23, 18, 1),
 (9, 'BEZ_CENY', 'Towar bez ceny detalicznej', '5901234000093', 'szt', 23, 14, 0);
INSERT INTO cdn.TwrAtrybuty VALUES (1, 1, 49, '', 3), (2, 2, 49, '', 4), (3, 4, 49, '', 5);
INSERT INTO cdn.DefCeny VALUES (1, 'Detaliczna'), (2, 'Hurtowa');
INSERT INTO cdn.TwrCeny VALUES
 (1, 1, 1, 1, 50.00), (2, 1, 2, 1, 45.00), (3, 2, 1, 2, 32.40), (4, 2, 2, 2, 29.16), (5, 3, 1, 1, 120.00),
 (6, 4, 1, 2, 49.20), (7, 5, 1, 1, 65.00), (8, 6, 1, 2, 19.99), (9, 7, 1, 2, 89.00), (10, 8, 1, 2, 10.00),
 (11, 9, 2, 1, 15.00);
INSERT INTO cdn.TwrJMZ VALUES (1, 4, 'opak', 10, 1), (2, 6, 'paleta', 40, 1), (3, 6, 'kpl', 5, 1);

INSERT INTO cdn.Magazyny VALUES
 (1, 'MAGAZYN', 'Magazyn główny', 'Magazyn główny sklepu', 0), (2, 'FILIA', 'Sklep filia', 'detal - sklep filia', 0),
 (3, 'PLAC', 'Plac', 'detal - plac sprzedaży', 0), (4, 'SERWIS', 'Magazyn serwisowy', 'Magazyn serwisowy', 0);
INSERT INTO cdn.TwrIlosci VALUES
 (1, 1, 1, current_date - 30, 8, 0), (2, 1, 1, current_date - 1, 5, 0), (3, 1, 1, current_date + 7, 50, 0),
 (4, 1, 2, current_date - 1, 3, 0), (5, 1, 3, current_date - 1, 10, 0), (6, 1, 4, current_date - 1, 7, 0),
 (7, 2, 1, current_date - 1, 12, 2), (8, 2, 3, current_date - 1, 25, 0), (9, 3, 1, current_date - 1, 2, 0),
 (10, 4, 1, current_date - 1, 20, 0), (11, 4, 2, current_date - 1, 4, 0), (12, 5, 1, current_date - 1, 1, 0),
 (13, 6, 1, current_date - 1, 100, 0), (14, 6, 3, current_date - 1, 200, 0), (15, 7, 1, current_date - 1, 0, 0),
 (16, 9, 1, current_date - 1, 3, 0);

INSERT INTO cdn.BnkRachunki VALUES
 (1, 'KASA', 'KASA', 'Kasa sklepu', 1, ''), (2, 'PKO', 'PKO', 'Rachunek w PKO BP', 2, '12 1020 1026 0000 0102 0000 0000'),
 (3, 'KARTA', 'KARTA', 'Terminal płatniczy', 2, '');
INSERT INTO cdn.FormyPlatnosci VALUES (1, 'Gotówka', 1, 0, 1), (2, 'Karta', 3, 0, 3), (3, 'Przelew', 2, 14, 2);
INSERT INTO cdn.DokDefinicje VALUES
 (1, 'WZ', 'Wydanie zewnętrzne', 306, 0), (2, 'WZP', 'Wydanie zewnętrzne - plac', 306, 0),
 (3, 'PA', 'Paragon', 305, 0), (4, 'FA', 'Faktura sprzedaży', 302, 0), (5, 'KP', 'Kasa przyjmie', 0, 0);

INSERT INTO cdn.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nazwa1, Knt_Nazwa2, Knt_Nipe, Knt_EAN, Knt_GLN, Knt_Kraj,
  Knt_KodPocztowy, Knt_Miasto, Knt_Ulica, Knt_NrDomu, Knt_NrLokalu, Knt_PodatekVat, Knt_Finalny, Knt_Export, Knt_Algorytm,
  Knt_LimitKredytu, Knt_LimitPrzeterKredytWartosc, Knt_Termin, Knt_Ceny, Knt_FplID, Knt_NieAktywny) VALUES
 (1, '!NIEOKREŚLONY!', 'Odbiorca nieokreślony', '', '', '', '', '', '', '', '', '', '', 0, 1, 0, 1, 0, 0, 0, 0, 1, 0),
 (2, 'OGRODEX', 'Ogrodex Sp. z o.o.', 'Hurtownia ogrodnicza', '527-100-34-09', '5909876000013', '5909876000020', 'Polska',
  '00-950', 'Warszawa', 'Ogrodowa', '12', '3', 1, 0, 0, 0, 10000, 250.50, 14, 1, 3, 0),
 (3, 'KOWALSKI', 'Jan Kowalski', '', '', '', '', '', '31-001', 'Kraków', 'Kwiatowa', '5', '', 0, 1, 0, 1, 0, 0, 0, 0, 1, 0),
 (4, 'ZIELONY_SAD', 'Zielony Sad', 'Gospodarstwo ogrodnicze', '951 234 56 75', '5909876000037', '', 'Polska',
  '60-001', 'Poznań', 'Sadowa', '7', '', 1, 0, 0, 0, 5000, 0, 7, 2, 2, 0),
 (5, 'GARTEN_DE', 'Garten GmbH', '', 'DE123456789', '', '5909876000044', 'Niemcy',
  '10115', 'Berlin', 'Gartenstraße', '1', '', 1, 0, 3, 0, 0, 0, 30, 0, 3, 0),
 (6, 'STARY_KLIENT', 'Klient nieaktywny', '', '777-000-11-11', '', '', '', '00-001', 'Warszawa', 'Stara', '1', '', 1, 0, 0, 0, 0, 0, 0, 0, 1, 1);
INSERT INTO cdn.Rabaty VALUES
 (1, 1, NULL, 6, 0, 5.00, 2), (2, 1, 2, 1, 1, 45.00, 2), (3, 1, 3, NULL, 0, 10.00, 2), (4, 1, 4, 4, 1, 35.00, 1);

-- Cash desk KASA: an earlier closed report, an earlier open one and today's open one
INSERT INTO cdn.BnkRaporty VALUES
 (1, 1, 'RKB/1/KASA', '', current_date - 61, current_date - 31, 1, 0, 300, 200, 0),
 (2, 1, 'RKB/2/KASA', '', current_date - 30, NULL, 0, 100, 50, 20, 0),
 (3, 1, 'RKB/3/KASA', '', current_date, NULL, 0, 130, 40, 10, 0),
 (4, 2, 'RKB/1/PKO', 'WB/1', current_date - 30, current_date - 1, 1, 1000, 500, 0, 0);
INSERT INTO cdn.BnkZapisy VALUES
 (1, 1, 1, current_date - 61, 1, 300, 'KP/1/KASA', 'Sprzedaż'), (2, 1, 1, current_date - 60, -1, 200, 'KW/1/KASA', 'Wypłata do banku'),
 (3, 2, 1, current_date - 30, 1, 50, 'KP/2/KASA', 'Sprzedaż'), (4, 2, 1, current_date - 29, -1, 20, 'KW/2/KASA', 'Zakup materiałów'),
 (5, 3, 1, current_date, 1, 25, 'KP/3/KASA', 'Sprzedaż'), (6, 3, 1, current_date, -1, 10, 'KW/3/KASA', 'Drobne wydatki'),
 (7, 3, 1, current_date, 1, 15, 'KP/4/KASA', 'Sprzedaż'), (8, 4, 2, current_date - 30, 1, 500, 'WB/1/1', 'Wpłata');
