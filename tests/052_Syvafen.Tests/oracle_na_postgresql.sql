-- The module's Oracle SQL on PostgreSQL: the DUAL table (by which 045 tells an Oracle connection over ODBC) and NVL.
CREATE OR REPLACE VIEW dual AS SELECT 'X'::varchar(1) AS dummy;
CREATE OR REPLACE FUNCTION nvl(numeric, numeric) RETURNS numeric AS 'SELECT coalesce($1, $2)' LANGUAGE sql IMMUTABLE;
CREATE OR REPLACE FUNCTION nvl(text, text) RETURNS text AS 'SELECT coalesce($1, $2)' LANGUAGE sql IMMUTABLE;
CREATE OR REPLACE FUNCTION nvl(timestamp, timestamp) RETURNS timestamp AS 'SELECT coalesce($1, $2)' LANGUAGE sql IMMUTABLE;
CREATE OR REPLACE VIEW all_tables AS SELECT table_name::varchar(128) AS table_name, table_schema::varchar(128) AS owner FROM information_schema.tables;
