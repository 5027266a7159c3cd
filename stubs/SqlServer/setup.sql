-- Stand-in for SQL Server: compatibility functions and operators that the translated T-SQL calls in PostgreSQL.
-- Run by the stand-in on template1 and on each database it opens; every statement may run again.
CREATE EXTENSION IF NOT EXISTS citext;
-- bit columns are boolean here; T-SQL compares and stores them as 0 and 1.
UPDATE pg_cast SET castcontext = 'i' WHERE castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype;
CREATE TABLE IF NOT EXISTS tds_procedures (name citext PRIMARY KEY, params text NOT NULL, body text NOT NULL);
CREATE OR REPLACE FUNCTION tds_textcat(text, text) RETURNS text LANGUAGE sql IMMUTABLE STRICT AS 'SELECT $1 || $2';
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = tds_textcat);
  END IF;
END $$;
-- datetime + n adds n days, as in T-SQL.
CREATE OR REPLACE FUNCTION tds_adddays(timestamp, integer) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 + $2 * interval '1 day'$$;
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'timestamp'::regtype AND oprright = 'integer'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = integer, FUNCTION = tds_adddays);
  END IF;
END $$;
CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp LANGUAGE sql VOLATILE AS 'SELECT localtimestamp(3)';
CREATE OR REPLACE FUNCTION getutcdate() RETURNS timestamp LANGUAGE sql VOLATILE AS $$SELECT (now() AT TIME ZONE 'UTC')::timestamp(3)$$;
CREATE OR REPLACE FUNCTION newid() RETURNS uuid LANGUAGE sql VOLATILE AS 'SELECT gen_random_uuid()';
CREATE OR REPLACE FUNCTION scope_identity() RETURNS numeric LANGUAGE plpgsql VOLATILE AS
  'BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END';
CREATE OR REPLACE FUNCTION len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim($1))';
CREATE OR REPLACE FUNCTION datalength(anyelement) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT octet_length($1::text)';
CREATE OR REPLACE FUNCTION charindex(text, text, integer DEFAULT 1) RETURNS integer LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN position(lower($1) in lower(substr($2, $3))) = 0 THEN 0 ELSE position(lower($1) in lower(substr($2, $3))) + greatest($3, 1) - 1 END';
CREATE OR REPLACE FUNCTION space(integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT repeat(' ', $1)$$;
CREATE OR REPLACE FUNCTION replicate(text, integer) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT repeat($1, $2)';
CREATE OR REPLACE FUNCTION round(double precision, integer) RETURNS double precision LANGUAGE sql IMMUTABLE AS 'SELECT round($1::numeric, $2)::double precision';
CREATE OR REPLACE FUNCTION isnumeric(text) RETURNS integer LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN $1 ~ '^\s*[-+]?(\d+\.?\d*|\.\d+)\s*$' THEN 1 ELSE 0 END$$;
-- A T-SQL date argument: a date, a string or a number of days since 1900-01-01.
DROP FUNCTION IF EXISTS tds_date(anyelement);
CREATE OR REPLACE FUNCTION tds_date(timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION tds_date(text) RETURNS timestamp LANGUAGE sql STABLE AS 'SELECT $1::timestamp';
CREATE OR REPLACE FUNCTION tds_date(double precision) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT timestamp '1900-01-01' + $1 * interval '1 day'$$;
CREATE OR REPLACE FUNCTION tds_datepart_name(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE lower($1) WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter'
    WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day' WHEN 'dy' THEN 'doy' WHEN 'y' THEN 'doy'
    WHEN 'dayofyear' THEN 'doy' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week' WHEN 'dw' THEN 'dow' WHEN 'weekday' THEN 'dow'
    WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second'
    WHEN 'ms' THEN 'millisecond' ELSE lower($1) END$$;
CREATE OR REPLACE FUNCTION dateadd(text, double precision, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE tds_datepart_name($1)
    WHEN 'year' THEN $3 + trunc($2)::int * interval '1 year' WHEN 'quarter' THEN $3 + trunc($2)::int * interval '3 month'
    WHEN 'month' THEN $3 + trunc($2)::int * interval '1 month' WHEN 'week' THEN $3 + trunc($2)::int * interval '7 day'
    WHEN 'hour' THEN $3 + trunc($2)::int * interval '1 hour' WHEN 'minute' THEN $3 + trunc($2)::int * interval '1 minute'
    WHEN 'second' THEN $3 + trunc($2)::int * interval '1 second' WHEN 'millisecond' THEN $3 + trunc($2)::int * interval '1 millisecond'
    ELSE $3 + trunc($2)::int * interval '1 day' END$$;
CREATE OR REPLACE FUNCTION datediff(text, timestamp, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE tds_datepart_name($1)
    WHEN 'year' THEN extract(year from $3)::int - extract(year from $2)::int
    WHEN 'quarter' THEN (extract(year from $3)::int * 4 + extract(quarter from $3)::int) - (extract(year from $2)::int * 4 + extract(quarter from $2)::int)
    WHEN 'month' THEN (extract(year from $3)::int * 12 + extract(month from $3)::int) - (extract(year from $2)::int * 12 + extract(month from $2)::int)
    WHEN 'week' THEN ((date_trunc('day', $3)::date - extract(dow from $3)::int) - (date_trunc('day', $2)::date - extract(dow from $2)::int)) / 7
    WHEN 'hour' THEN floor(extract(epoch from date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600)::int
    WHEN 'minute' THEN floor(extract(epoch from date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
    WHEN 'second' THEN floor(extract(epoch from date_trunc('second', $3) - date_trunc('second', $2)))::int
    WHEN 'millisecond' THEN floor(extract(epoch from $3 - $2) * 1000)::int
    ELSE $3::date - $2::date END$$;
CREATE OR REPLACE FUNCTION datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE tds_datepart_name($1) WHEN 'dow' THEN extract(dow from $2)::int + 1
    ELSE date_part(tds_datepart_name($1), $2)::int END$$;
-- After SET IDENTITY_INSERT ... OFF: identity columns go on after the largest value inserted.
CREATE OR REPLACE FUNCTION tds_reseed(tbl text) RETURNS void LANGUAGE plpgsql AS $$
DECLARE c record;
BEGIN
  FOR c IN SELECT column_name FROM information_schema.columns WHERE table_name = lower(tbl) AND is_identity = 'YES' LOOP
    EXECUTE format('SELECT setval(pg_get_serial_sequence(%L, %L), coalesce((SELECT max(%I) FROM %I), 0) + 1, false)', lower(tbl), c.column_name, c.column_name, lower(tbl));
  END LOOP;
END $$;
CREATE OR REPLACE FUNCTION year(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(year from $1)::int';
CREATE OR REPLACE FUNCTION month(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(month from $1)::int';
CREATE OR REPLACE FUNCTION day(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS 'SELECT extract(day from $1)::int';
-- The spelling of the names that the schema script gave, for the column names of results.
CREATE TABLE IF NOT EXISTS tds_names (name citext PRIMARY KEY);
-- T-SQL's ISNULL(x, literal): the literal takes x's type, as T-SQL converts it ('' is 0 for a number, 1 is true for a bit).
CREATE OR REPLACE FUNCTION tds_isnull(anyelement, text) RETURNS anyelement LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE r ALIAS FOR $0;
BEGIN
  IF $1 IS NOT NULL THEN RETURN $1; END IF;
  IF $2 IS NULL THEN RETURN NULL; END IF;
  IF pg_typeof($1) = 'boolean'::regtype THEN r := $2 NOT IN ('0', '', 'false', 'False');
  ELSIF $2 = '' AND pg_typeof($1) IN ('integer'::regtype, 'bigint'::regtype, 'smallint'::regtype, 'numeric'::regtype, 'double precision'::regtype, 'real'::regtype) THEN r := 0;
  ELSIF $2 = '' AND pg_typeof($1) IN ('timestamp without time zone'::regtype, 'date'::regtype) THEN r := '1900-01-01';
  ELSE r := $2; END IF;
  RETURN r;
END $$;
-- A number compared with a text column: T-SQL converts; here the number becomes text.
DO $$ DECLARE t text; BEGIN
  FOREACH t IN ARRAY ARRAY['integer', 'bigint', 'smallint', 'numeric'] LOOP
    IF NOT EXISTS (SELECT 1 FROM pg_cast WHERE castsource = t::regtype AND casttarget = 'citext'::regtype) THEN
      EXECUTE format('CREATE CAST (%s AS citext) WITH INOUT AS IMPLICIT', t);
    END IF;
  END LOOP;
END $$;
