-- Tables of the Fenix territorial register (uir*) that VOfunc.NactiVO_csv and XMLtool.NactiXmlVFR
-- read and write, in their plainest form for PostgreSQL; the jobs' Oracle SQL (TypDb "O") runs on
-- it through the PostgreSQL ODBC driver. The same tables serve RobTool (023_Syvafen).
CREATE TABLE IF NOT EXISTS uirokr (kokr integer PRIMARY KEY, nazokr varchar(48));
CREATE TABLE IF NOT EXISTS uirzuj (kobc integer PRIMARY KEY, nazobc varchar(48));
CREATE TABLE IF NOT EXISTS uirmc (kobc integer, kmc integer, nazmc varchar(48), PRIMARY KEY (kobc, kmc));
CREATE TABLE IF NOT EXISTS uirco (kobc integer, kco integer, nazco varchar(48), PRIMARY KEY (kobc, kco));
CREATE TABLE IF NOT EXISTS uirnuvp (pcnuvp integer PRIMARY KEY, nazuvp varchar(48));
CREATE TABLE IF NOT EXISTS uiruvp (kobc integer, cuvp integer, pcnuvp integer, PRIMARY KEY (kobc, cuvp));
CREATE TABLE IF NOT EXISTS uirdat (indexd integer PRIMARY KEY, kobc integer, kmc integer, kco integer, cuvp integer,
    cislod integer, znakdc varchar(1), ciso integer, porc varchar(1), id_centralni_reg bigint);
CREATE TABLE IF NOT EXISTS uiriuo (indexd integer, koduo1 integer, koduo2 integer, koduo3 integer, koduo4 integer,
    koduo5 integer, koduo6 integer, koduo7 integer, koduo8 integer, koduo9 integer, koduo10 integer, cislovo_rn integer);
-- Oracle's dictionary view that SqlOraFunc asks before it drops a TEMP_ table: the session's own tables, upper case.
CREATE OR REPLACE VIEW user_tables AS
    SELECT upper(relname)::varchar(128) AS table_name FROM pg_class
    WHERE relkind = 'r' AND (relnamespace = pg_my_temp_schema() OR relnamespace = current_schema()::regnamespace);
