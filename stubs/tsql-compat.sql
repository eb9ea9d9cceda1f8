-- Stands in for the parts of SQL Server's T-SQL that the program's SQL uses and PostgreSQL lacks.
-- Loaded into the database before the schema (stubs/start-database.sh); the program's SQL stays as written.

-- GetDate(): the server's current date and time (SQL Server's datetime keeps milliseconds).
CREATE FUNCTION getdate() RETURNS timestamp(3) LANGUAGE sql STABLE AS $$ SELECT localtimestamp(3) $$;

-- Month(d), Year(d): parts of a date as integers.
CREATE FUNCTION month(d timestamp) RETURNS integer LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT extract(month FROM d)::integer $$;
CREATE FUNCTION year(d timestamp) RETURNS integer LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT extract(year FROM d)::integer $$;

-- Str(n [, length [, decimals]]): the number rounded to `decimals` places, right-aligned in `length`
-- characters (10 by default); '*' repeated when it does not fit.
CREATE FUNCTION str(n double precision, len integer DEFAULT 10, decimals integer DEFAULT 0) RETURNS varchar
LANGUAGE sql IMMUTABLE STRICT AS $$
    SELECT CASE WHEN length(s) > len THEN repeat('*', len) ELSE lpad(s, len) END
    FROM (SELECT round(n::numeric, decimals)::text AS s) AS t
$$;

-- CharIndex(find, text): 1-based position of find in text, 0 when absent.
CREATE FUNCTION charindex(find text, within text) RETURNS integer LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT strpos(within, find) $$;

-- Round(float, places): PostgreSQL rounds only numeric to places.
CREATE FUNCTION round(n double precision, places integer) RETURNS double precision LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT round(n::numeric, places)::double precision $$;

-- '+' between strings is concatenation (NULL when either side is NULL, as in SQL Server).
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

-- Cast(<text> As datetime): SQL Server reads a date text with blanks around its parts, e.g.
-- Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime). PostgreSQL's own timestamp input does not,
-- so datetime is a type of its own, cast from text by dropping those blanks, compared with timestamps
-- (and with date texts, which PostgreSQL then reads as timestamps).
CREATE TYPE datetime AS (value timestamp);
CREATE FUNCTION datetime(t text) RETURNS datetime LANGUAGE sql IMMUTABLE STRICT AS $$
    SELECT ROW(regexp_replace(btrim(t), '\s*([-/.:])\s*', '\1', 'g')::timestamp)::datetime
$$;
CREATE CAST (text AS datetime) WITH FUNCTION datetime(text);
CREATE FUNCTION datetime_lt(a datetime, b timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a.value < b $$;
CREATE FUNCTION datetime_le(a datetime, b timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a.value <= b $$;
CREATE FUNCTION datetime_eq(a datetime, b timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a.value = b $$;
CREATE FUNCTION datetime_ne(a datetime, b timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a.value <> b $$;
CREATE FUNCTION datetime_ge(a datetime, b timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a.value >= b $$;
CREATE FUNCTION datetime_gt(a datetime, b timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a.value > b $$;
CREATE OPERATOR < (LEFTARG = datetime, RIGHTARG = timestamp, FUNCTION = datetime_lt);
CREATE OPERATOR <= (LEFTARG = datetime, RIGHTARG = timestamp, FUNCTION = datetime_le);
CREATE OPERATOR = (LEFTARG = datetime, RIGHTARG = timestamp, FUNCTION = datetime_eq);
CREATE OPERATOR <> (LEFTARG = datetime, RIGHTARG = timestamp, FUNCTION = datetime_ne);
CREATE OPERATOR >= (LEFTARG = datetime, RIGHTARG = timestamp, FUNCTION = datetime_ge);
CREATE OPERATOR > (LEFTARG = datetime, RIGHTARG = timestamp, FUNCTION = datetime_gt);
