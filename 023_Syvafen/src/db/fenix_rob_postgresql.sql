-- Tables of the Fenix database that VSfunc.NactiVS_csv reads (population register rob*, territorial
-- register uir*), in their plainest form for PostgreSQL; the job's Oracle SQL (TypDb "O") runs on it
-- through the PostgreSQL ODBC driver. The uir* tables are shared with UirTool (036_Syvafen).
CREATE TABLE IF NOT EXISTS uirzuj (kobc integer PRIMARY KEY, nazobc varchar(48));
CREATE TABLE IF NOT EXISTS uirco (kobc integer, kco integer, nazco varchar(48), PRIMARY KEY (kobc, kco));
CREATE TABLE IF NOT EXISTS uirnuvp (pcnuvp integer PRIMARY KEY, nazuvp varchar(48));
CREATE TABLE IF NOT EXISTS uiruvp (kobc integer, cuvp integer, pcnuvp integer, PRIMARY KEY (kobc, cuvp));
CREATE TABLE IF NOT EXISTS uirdat (indexd integer PRIMARY KEY, kobc integer, kmc integer, kco integer, cuvp integer,
    cislod integer, znakdc varchar(1), ciso integer, porc varchar(1), id_centralni_reg bigint);
CREATE TABLE IF NOT EXISTS uiriuo (indexd integer, koduo1 integer, koduo2 integer, koduo3 integer, koduo4 integer,
    koduo5 integer, koduo6 integer, koduo7 integer, koduo8 integer, koduo9 integer, koduo10 integer, cislovo_rn integer);
CREATE TABLE IF NOT EXISTS uirstat (idstat integer PRIMARY KEY, idobcanstvi integer, zkratka_3p varchar(3),
    nazev_stat varchar(48), clenstvi_eu integer);
CREATE TABLE IF NOT EXISTS robdruhpobyt (idpobyt integer PRIMARY KEY, pobyt varchar(1));
CREATE TABLE IF NOT EXISTS robobcan (pco integer PRIMARY KEY, kobc integer, pcd integer, jmeno varchar(48),
    prijmeni varchar(48), narozeni date, rodne varchar(48), evidence varchar(1), idobcanstvi integer, idpobyt integer);
CREATE TABLE IF NOT EXISTS rob2obcan (pco integer PRIMARY KEY);
CREATE TABLE IF NOT EXISTS rob6narozeni (pco integer PRIMARY KEY, misto6 varchar(48), idstat6 integer);
CREATE TABLE IF NOT EXISTS rob25obcanstvid (idobcanstvid integer PRIMARY KEY, pco integer, idobcanstvi integer);
