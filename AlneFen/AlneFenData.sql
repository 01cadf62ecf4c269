-- The empty database of the main module (AlneFenData.sdf), before the 1.0.1 to 1.0.3 upgrade steps of
-- DatabaseUpgrade.vb. The file is a SQL Server CE database as the SqlServerCe stand-in keeps it: a SQLite file,
-- built from this text when the module is built; the column types are the SQL Server CE ones.
CREATE TABLE interest_config (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  version nvarchar(20),
  country nvarchar(10),
  startup_passed bit,
  ispis_margin_top numeric(18,2),
  ispis_margin_bottom numeric(18,2));

CREATE TABLE interest_kamata_glava (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  naziv nvarchar(200),
  [guid] nvarchar(50),
  drzava_guid nvarchar(50),
  drzava_naziv nvarchar(100),
  imported bit DEFAULT 0);

CREATE TABLE interest_kamata_stavka (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  kamata_glava_id bigint NOT NULL,
  datum datetime,
  stopa numeric(18,4),
  oznaka nvarchar(1),
  tip nvarchar(1),
  pripis bit DEFAULT 0,
  [guid] nvarchar(50));

CREATE TABLE interest_obracun_glava (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  naziv nvarchar(200),
  datum datetime,
  kamata_glava_id bigint,
  glavnica numeric(18,2),
  kamata numeric(18,2),
  uplata numeric(18,2),
  dug numeric(18,2),
  duznik_naziv nvarchar(200),
  duznik_adresa nvarchar(200),
  duznik_mjesto nvarchar(200),
  duznik_oib nvarchar(20),
  datum_obracuna datetime,
  datum_obracuna_zakljucan bit DEFAULT 0);

CREATE TABLE interest_obracun_stavka (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  obracun_glava_id bigint NOT NULL,
  parent_id bigint,
  vrsta nvarchar(1),
  datum datetime,
  datum_kamate datetime,
  dug_pot int,
  iznos numeric(18,2),
  opis nvarchar(500),
  poz int DEFAULT 0,
  obracun_kamate bit DEFAULT 1);

CREATE TABLE interest_obracun_kamate (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  obracun_glava_id bigint NOT NULL,
  obracun_stavka_id bigint,
  opis nvarchar(500),
  datum_od datetime,
  datum_do datetime,
  dana int,
  glavnica numeric(18,2),
  kamata numeric(18,2),
  oznaka nvarchar(1),
  oznaka1 nvarchar(20),
  stopa numeric(18,4),
  tip nvarchar(1),
  tip1 nvarchar(20),
  poz int);

CREATE TABLE interest_obracun_uplata (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  obracun_glava_id bigint NOT NULL,
  datum datetime,
  opis nvarchar(500),
  iznos numeric(18,2));

CREATE TABLE interest_greska (
  id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL,
  datum datetime,
  tekst ntext,
  izvor ntext);
