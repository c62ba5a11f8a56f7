-- Stand-in for Microsoft SQL Server: the ERP's company database, schema CDN, with a few rows.
-- Column names are lower case, as PostgreSQL folds the names that the trigger writes bare.
-- Operatorzy is read bare as <configuration db>.CDN.Operatorzy, so its name is lower case too.

CREATE SCHEMA "CDN";

CREATE TABLE "CDN".operatorzy (ope_opeid int PRIMARY KEY, ope_kod varchar(20), ope_nazwisko varchar(100));
INSERT INTO "CDN".operatorzy VALUES (1, 'ADMIN', 'Administrator'), (2, 'JKOW', 'Jan Kowalski'), (3, 'ANOW', 'Anna Nowak');

CREATE TABLE "CDN"."TwrKarty" (twr_twrid int PRIMARY KEY, twr_kod varchar(40), twr_nazwa varchar(255), twr_cena numeric(12,2), twr_opemodid int);
INSERT INTO "CDN"."TwrKarty" VALUES (1, 'KRZ-01', 'Krzesło biurowe', 349.00, 1), (2, 'BIU-02', 'Biurko narożne', 899.00, 2), (3, 'LAM-03', 'Lampa stojąca', 129.50, 1);

CREATE TABLE "CDN"."KntKarty" (knt_kntid int PRIMARY KEY, knt_kod varchar(40), knt_nazwa varchar(255), knt_miasto varchar(100), knt_opemodid int);
INSERT INTO "CDN"."KntKarty" VALUES (1, 'ALFA', 'Alfa Sp. z o.o.', 'Kraków', 1), (2, 'BETA', 'Beta S.A.', 'Gdańsk', 3);

-- A table without an OpeModID column: its changes record no operator.
CREATE TABLE "CDN"."TraNag" (trn_trnid int PRIMARY KEY, trn_numer varchar(30), trn_data date, trn_wartosc numeric(12,2));
INSERT INTO "CDN"."TraNag" VALUES (1, 'FS-1/2026', '2026-11-02', 1200.00), (2, 'FS-2/2026', '2026-11-20', 455.90);

-- A table without a primary key: no trigger can pair its old and new rows.
CREATE TABLE "CDN"."BezKlucza" (bez_id int, bez_opis varchar(40));
INSERT INTO "CDN"."BezKlucza" VALUES (1, 'Pierwszy');
