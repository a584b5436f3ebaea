-- Stand-in for the ERP's SQL Server database: schema cdn with the tables and columns that the
-- program's SQL reads, the tables that the business objects' Save writes (DokNag, DokElem, DokAtr,
-- Towary, TwrEan), the T-SQL that the program's SQL uses (text + text, LEN), and sample rows.

CREATE FUNCTION len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length($1)';
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

CREATE SCHEMA cdn;

CREATE TABLE cdn.DokDefinicje (DDf_DDfID serial PRIMARY KEY, DDf_Symbol text NOT NULL, DDf_Klasa integer NOT NULL);
INSERT INTO cdn.DokDefinicje (DDf_Symbol, DDf_Klasa) VALUES ('PW', 24), ('RW', 25), ('RW1', 25);

CREATE TABLE cdn.Kontrahenci (Knt_KntID serial PRIMARY KEY, Knt_Kod text NOT NULL, Knt_Nazwa1 text NOT NULL,
  Knt_NIP text NOT NULL DEFAULT '', Knt_Nieaktywny integer NOT NULL DEFAULT 0);
INSERT INTO cdn.Kontrahenci (Knt_Kod, Knt_Nazwa1, Knt_NIP, Knt_Nieaktywny) VALUES
  ('DREWBUD', 'Drewbud Sp. z o.o.', '5261040828', 0),
  ('CHEMSTAL', 'Hurtownia Chemstal', '7740001454', 0),
  ('ARCHIWUM', 'Dawny dostawca', '9510000009', 1);

CREATE TABLE cdn.Magazyny (Mag_MagId serial PRIMARY KEY, Mag_Symbol text NOT NULL);
INSERT INTO cdn.Magazyny (Mag_Symbol) VALUES ('MAGAZYN'), ('HURT');

CREATE TABLE cdn.Kategorie (Kat_KatID serial PRIMARY KEY, Kat_KodSzczegol text NOT NULL);
INSERT INTO cdn.Kategorie (Kat_KodSzczegol) VALUES ('PRODUKCJA'), ('REMONTY');

CREATE TABLE cdn.DefAtrybuty (DeA_DeAId integer PRIMARY KEY, DeA_Kod text NOT NULL);
INSERT INTO cdn.DefAtrybuty VALUES (99, 'ZLECENIE');

CREATE TABLE cdn.Towary (Twr_TwrId serial PRIMARY KEY, Twr_Kod text NOT NULL, Twr_Nazwa text NOT NULL,
  Twr_JM text NOT NULL, Twr_NumerKat text, Twr_KodDostawcy text, Twr_DostawcaID integer, Twr_TwGGIDNumer integer,
  Twr_Stawka numeric(5, 2), Twr_StawkaZak numeric(5, 2), Twr_Flaga integer, Twr_FlagaZak integer,
  Twr_JMCalkowite integer, Twr_SplitPay integer, Twr_Produkt integer, Twr_Typ integer, Twr_Opis text,
  Twr_EdycjaNazwy integer, Twr_EdycjaOpisu integer);
INSERT INTO cdn.Towary (Twr_Kod, Twr_Nazwa, Twr_JM) VALUES
  ('DESKA', 'Deska sosnowa 100x25', 'SZT'),
  ('GWOZDZ', 'Gwoździe budowlane 50 mm', 'KG'),
  ('KLEJ', 'Klej do drewna', 'SZT'),
  ('LAKIER', 'Lakier bezbarwny', 'L');

CREATE TABLE cdn.TwrIlosci (TwI_TwrId integer NOT NULL, TwI_MagId integer NOT NULL, TwI_Ilosc numeric(15, 4) NOT NULL,
  TwI_Wartosc numeric(15, 2) NOT NULL);
INSERT INTO cdn.TwrIlosci VALUES (1, 1, 12, 150.50), (1, 2, 3, 30), (2, 1, 0, 40);

CREATE TABLE cdn.TwrCeny (TwC_TwrID integer NOT NULL, TwC_TwCNumer integer NOT NULL, TwC_Wartosc numeric(15, 4) NOT NULL);
INSERT INTO cdn.TwrCeny VALUES (1, 1, 20), (2, 1, 8.456), (2, 2, 9.99), (3, 1, 19.999);

CREATE TABLE cdn.Grupy (Gru_Nazwa text NOT NULL, Gru_Typ integer NOT NULL);
INSERT INTO cdn.Grupy VALUES ('szt', 32), ('kg', 32), ('l', 32), ('Dostawcy krajowi', 16);

CREATE TABLE cdn.Konfig (Kon_Numer integer NOT NULL, Kon_Wartosc text NOT NULL);
INSERT INTO cdn.Konfig VALUES (301, '23.00'), (301, '8.00'), (301, '5.00'), (301, '0.00'), (301, '23.00'), (302, 'PLN');

CREATE TABLE cdn.TwrGrupy (TwG_GIDTyp integer NOT NULL, TwG_GIDNumer integer NOT NULL, TwG_GrOTyp integer NOT NULL,
  TwG_GrONumer integer NOT NULL, TwG_Kod text NOT NULL, TwG_Nazwa text NOT NULL);
INSERT INTO cdn.TwrGrupy VALUES (-16, 1, -16, 0, 'CHEMIA', 'Chemia budowlana'), (-16, 2, -16, 0, 'DREWNO', 'Drewno'),
  (-16, 3, -16, 1, 'KLEJE', 'Kleje'), (-16, 4, -16, 2, 'TARCICA', 'Tarcica');

CREATE TABLE cdn.TwrEan (TwE_TwrId integer NOT NULL, TwE_EAN text NOT NULL);
INSERT INTO cdn.TwrEan VALUES (1, '2000000000008'), (2, '2000000000015'), (3, '5901234123457');

CREATE TABLE cdn.DokNag (DoN_DoNID serial PRIMARY KEY, DoN_DDfID integer NOT NULL, DoN_Symbol text NOT NULL,
  DoN_NumerNr integer NOT NULL, DoN_NumerPelny text NOT NULL, DoN_DataDok date NOT NULL, DoN_DataWys date NOT NULL,
  DoN_Rodzaj integer NOT NULL, DoN_TypDokumentu integer NOT NULL, DoN_PodmiotID integer NOT NULL,
  DoN_MagZrdID integer NOT NULL, DoN_KatID integer, DoN_Bufor integer NOT NULL);
CREATE TABLE cdn.DokElem (DoE_DoNID integer NOT NULL, DoE_Lp integer NOT NULL, DoE_TwrID integer NOT NULL,
  DoE_Ilosc numeric(15, 4) NOT NULL, DoE_CenaT numeric(15, 4) NOT NULL);
CREATE TABLE cdn.DokAtr (DoA_DoNID integer NOT NULL, DoA_DeAId integer NOT NULL, DoA_Wartosc text NOT NULL);
