-- Stand-in for SQL Server on PostgreSQL: the T-SQL functions, operators and types the program's SQL uses.
-- What a function can't carry (TOP n, [names], unit and type words) is rewritten by stubs/SqlServer/Reescritura.vb.

CREATE DOMAIN datetime AS timestamp;

CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

CREATE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible
  LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1, $2)';
CREATE FUNCTION iif(boolean, anycompatible, anycompatible) RETURNS anycompatible
  LANGUAGE sql IMMUTABLE AS 'SELECT CASE WHEN $1 THEN $2 ELSE $3 END';
CREATE FUNCTION getdate() RETURNS timestamp
  LANGUAGE sql STABLE AS 'SELECT LOCALTIMESTAMP';

CREATE FUNCTION len(text) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT length(rtrim($1))';
CREATE FUNCTION charindex(text, text) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT strpos($2, $1)';
CREATE FUNCTION round(double precision, integer) RETURNS numeric
  LANGUAGE sql IMMUTABLE AS 'SELECT round($1::numeric, $2)';

CREATE FUNCTION year(timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT extract(year FROM $1)::integer';
CREATE FUNCTION month(timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT extract(month FROM $1)::integer';
CREATE FUNCTION day(timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT extract(day FROM $1)::integer';

-- The unit names of DATEADD/DATEDIFF/DATEPART/DATENAME, full or short, as one word.
CREATE FUNCTION unidad(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE lower($1)
    WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter'
    WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'dy' THEN 'dayofyear' WHEN 'y' THEN 'dayofyear'
    WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week'
    WHEN 'dw' THEN 'weekday' WHEN 'w' THEN 'weekday' WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute'
    WHEN 'n' THEN 'minute' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second' ELSE lower($1) END $$;

-- A number as a date counts days from 1900-01-01, as in SQL Server.
CREATE FUNCTION fecha(integer) RETURNS timestamp
  LANGUAGE sql IMMUTABLE AS $$SELECT timestamp '1900-01-01' + $1 * interval '1 day'$$;

CREATE FUNCTION dateadd(text, double precision, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE unidad($1)
    WHEN 'year' THEN $3 + trunc($2) * interval '1 year'
    WHEN 'quarter' THEN $3 + trunc($2) * interval '3 months'
    WHEN 'month' THEN $3 + trunc($2) * interval '1 month'
    WHEN 'week' THEN $3 + trunc($2) * interval '7 days'
    WHEN 'hour' THEN $3 + trunc($2) * interval '1 hour'
    WHEN 'minute' THEN $3 + trunc($2) * interval '1 minute'
    WHEN 'second' THEN $3 + trunc($2) * interval '1 second'
    ELSE $3 + trunc($2) * interval '1 day' END $$;
CREATE FUNCTION dateadd(text, double precision, integer) RETURNS timestamp
  LANGUAGE sql IMMUTABLE AS 'SELECT dateadd($1, $2, fecha($3))';
CREATE FUNCTION dateadd(text, double precision, text) RETURNS timestamp
  LANGUAGE sql STABLE AS 'SELECT dateadd($1, $2, $3::timestamp)';

-- DATEDIFF counts the unit boundaries crossed between the two dates.
CREATE FUNCTION datediff(text, timestamp, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE unidad($1)
    WHEN 'year' THEN extract(year FROM $3) - extract(year FROM $2)
    WHEN 'quarter' THEN (extract(year FROM $3) - extract(year FROM $2)) * 4 + extract(quarter FROM $3) - extract(quarter FROM $2)
    WHEN 'month' THEN (extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2)
    WHEN 'week' THEN ((date_trunc('day', $3)::date - extract(dow FROM $3)::integer) - (date_trunc('day', $2)::date - extract(dow FROM $2)::integer)) / 7
    WHEN 'hour' THEN extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600
    WHEN 'minute' THEN extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60
    WHEN 'second' THEN extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2))
    ELSE $3::date - $2::date END::integer $$;
CREATE FUNCTION datediff(text, integer, timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT datediff($1, fecha($2), $3)';

-- Weekdays count from Sunday = 1 (SQL Server's DATEFIRST 7); weeks of the year start on Sunday, 1 January in week 1.
CREATE FUNCTION datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE unidad($1)
    WHEN 'weekday' THEN extract(dow FROM $2) + 1
    WHEN 'week' THEN (extract(doy FROM $2)::integer - 1 + extract(dow FROM date_trunc('year', $2))::integer) / 7 + 1
    WHEN 'dayofyear' THEN extract(doy FROM $2)
    ELSE date_part(unidad($1), $2) END::integer $$;
CREATE FUNCTION datepart(text, time) RETURNS integer
  LANGUAGE sql IMMUTABLE AS 'SELECT date_part(unidad($1), $2)::integer';
CREATE FUNCTION datepart(text, text) RETURNS integer
  LANGUAGE sql STABLE AS 'SELECT datepart($1, $2::timestamp)';

-- Day and month names in English, as SQL Server's default language gives them.
CREATE FUNCTION datename(text, timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE unidad($1)
    WHEN 'weekday' THEN to_char($2, 'FMDay')
    WHEN 'month' THEN to_char($2, 'FMMonth')
    ELSE datepart($1, $2)::text END $$;

-- CONVERT(type, date, style) of the rewrite: 103 dd/mm/yyyy, 105 dd-mm-yyyy, 108 hh:mi:ss, 112 yyyymmdd, 120 ODBC.
CREATE FUNCTION convertir(timestamp, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT to_char($1, CASE $2 WHEN 103 THEN 'DD/MM/YYYY' WHEN 105 THEN 'DD-MM-YYYY' WHEN 108 THEN 'HH24:MI:SS'
    WHEN 112 THEN 'YYYYMMDD' WHEN 101 THEN 'MM/DD/YYYY' WHEN 104 THEN 'DD.MM.YYYY' ELSE 'YYYY-MM-DD HH24:MI:SS' END) $$;

-- STRING_AGG of numbers, as SQL Server takes them.
CREATE FUNCTION string_agg_paso(text, anynonarray, text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN $2 IS NULL THEN $1 WHEN $1 IS NULL THEN $2::text ELSE $1 || $3 || $2::text END $$;
CREATE AGGREGATE string_agg(anynonarray, text) (SFUNC = string_agg_paso, STYPE = text);

-- SQL Server compares a text with a number as numbers.
CREATE FUNCTION texto_igual_numero(text, numeric) RETURNS boolean
  LANGUAGE sql IMMUTABLE AS 'SELECT $1::numeric = $2';
CREATE FUNCTION numero_igual_texto(numeric, text) RETURNS boolean
  LANGUAGE sql IMMUTABLE AS 'SELECT $1 = $2::numeric';
CREATE OPERATOR = (LEFTARG = text, RIGHTARG = numeric, FUNCTION = texto_igual_numero);
CREATE OPERATOR = (LEFTARG = numeric, RIGHTARG = text, FUNCTION = numero_igual_texto);

-- Dates written as text are read day first, as SQL Server reads them in Spanish.
DO $$ BEGIN EXECUTE format('ALTER DATABASE %I SET datestyle = %L', current_database(), 'ISO, DMY'); END $$;
