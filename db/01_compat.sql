-- EturanKanri database, part 1 of 3: what Transact-SQL has and PostgreSQL lacks.
-- The program's SQL was written for SQL Server. The ADODB stand-in (stubs/ADODB) rewrites the
-- syntax PostgreSQL reads differently (brackets, TOP n, db.dbo.table, type names, CONVERT ->
-- tsql_convert, DATEADD(part,...) -> dateadd('part',...)); the functions and operators below,
-- all in schema public, do the rest. See /work/brief/SQL-CONTRACT.md for the agreement.
-- Every statement is safe to run again (CREATE OR REPLACE / guarded).

-- GETDATE(): the server's local date and time, without time zone, as SQL Server's datetime.
CREATE OR REPLACE FUNCTION public.getdate() RETURNS timestamp
  LANGUAGE sql STABLE AS $$ SELECT localtimestamp(3) $$;

-- LEN(x): length without trailing blanks, as SQL Server counts it.
CREATE OR REPLACE FUNCTION public.len(text) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $$ SELECT length(rtrim($1, ' ')) $$;
CREATE OR REPLACE FUNCTION public.len(numeric) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $$ SELECT length($1::text) $$;

-- ISNULL(a, b): a unless it is NULL. Types are unified as in COALESCE.
CREATE OR REPLACE FUNCTION public.isnull(anycompatible, anycompatible) RETURNS anycompatible
  LANGUAGE sql IMMUTABLE AS $$ SELECT COALESCE($1, $2) $$;

-- CHARINDEX(find, text[, start]): 1-based position, 0 when absent.
CREATE OR REPLACE FUNCTION public.charindex(text, text, integer DEFAULT 1) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE WHEN $1 IS NULL OR $2 IS NULL THEN NULL
                WHEN strpos(substr($2, GREATEST($3, 1)), $1) = 0 THEN 0
                ELSE strpos(substr($2, GREATEST($3, 1)), $1) + GREATEST($3, 1) - 1 END $$;

-- SPACE(n), REPLICATE(text, n)
CREATE OR REPLACE FUNCTION public.space(integer) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$ SELECT repeat(' ', $1) $$;
CREATE OR REPLACE FUNCTION public.replicate(text, integer) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$ SELECT repeat($1, $2) $$;

-- YEAR(d), MONTH(d), DAY(d)
CREATE OR REPLACE FUNCTION public.year(timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $$ SELECT extract(year FROM $1)::integer $$;
CREATE OR REPLACE FUNCTION public.month(timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $$ SELECT extract(month FROM $1)::integer $$;
CREATE OR REPLACE FUNCTION public.day(timestamp) RETURNS integer
  LANGUAGE sql IMMUTABLE AS $$ SELECT extract(day FROM $1)::integer $$;

-- LEFT/RIGHT on numbers (SQL Server converts them to text first).
CREATE OR REPLACE FUNCTION public."left"(numeric, integer) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$ SELECT left($1::text, $2) $$;
CREATE OR REPLACE FUNCTION public."right"(numeric, integer) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$ SELECT right($1::text, $2) $$;

-- Date parts as DATEADD/DATEDIFF/DATEPART name them (the stand-in passes the part as text).
CREATE OR REPLACE FUNCTION public.tsql_datepart_name(text) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE lower($1)
      WHEN 'year' THEN 'year' WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year'
      WHEN 'quarter' THEN 'quarter' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter'
      WHEN 'month' THEN 'month' WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month'
      WHEN 'dayofyear' THEN 'dayofyear' WHEN 'dy' THEN 'dayofyear' WHEN 'y' THEN 'dayofyear'
      WHEN 'day' THEN 'day' WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day'
      WHEN 'week' THEN 'week' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week'
      WHEN 'weekday' THEN 'weekday' WHEN 'dw' THEN 'weekday' WHEN 'w' THEN 'weekday'
      WHEN 'hour' THEN 'hour' WHEN 'hh' THEN 'hour'
      WHEN 'minute' THEN 'minute' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute'
      WHEN 'second' THEN 'second' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second'
      WHEN 'millisecond' THEN 'millisecond' WHEN 'ms' THEN 'millisecond'
      END $$;

-- DATEADD(part, n, d)
CREATE OR REPLACE FUNCTION public.dateadd(text, numeric, timestamp) RETURNS timestamp
  LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
  p text := public.tsql_datepart_name($1);
  n integer := trunc($2)::integer;
BEGIN
  IF $3 IS NULL OR $2 IS NULL THEN RETURN NULL; END IF;
  CASE p
    WHEN 'year' THEN RETURN $3 + make_interval(years => n);
    WHEN 'quarter' THEN RETURN $3 + make_interval(months => 3 * n);
    WHEN 'month' THEN RETURN $3 + make_interval(months => n);
    WHEN 'week' THEN RETURN $3 + make_interval(weeks => n);
    WHEN 'hour' THEN RETURN $3 + make_interval(hours => n);
    WHEN 'minute' THEN RETURN $3 + make_interval(mins => n);
    WHEN 'second' THEN RETURN $3 + make_interval(secs => n);
    WHEN 'millisecond' THEN RETURN $3 + n * interval '1 millisecond';
    WHEN 'day', 'dayofyear', 'weekday' THEN RETURN $3 + make_interval(days => n);
    ELSE RAISE EXCEPTION 'dateadd: unknown date part %', $1;
  END CASE;
END $$;

-- DATEDIFF(part, a, b): the number of part boundaries crossed from a to b, as SQL Server counts.
CREATE OR REPLACE FUNCTION public.datediff(text, timestamp, timestamp) RETURNS integer
  LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
  p text := public.tsql_datepart_name($1);
BEGIN
  IF $2 IS NULL OR $3 IS NULL THEN RETURN NULL; END IF;
  CASE p
    WHEN 'year' THEN RETURN extract(year FROM $3)::int - extract(year FROM $2)::int;
    WHEN 'quarter' THEN RETURN (extract(year FROM $3)::int * 4 + extract(quarter FROM $3)::int)
                             - (extract(year FROM $2)::int * 4 + extract(quarter FROM $2)::int);
    WHEN 'month' THEN RETURN (extract(year FROM $3)::int * 12 + extract(month FROM $3)::int)
                           - (extract(year FROM $2)::int * 12 + extract(month FROM $2)::int);
    WHEN 'day', 'dayofyear', 'weekday' THEN RETURN $3::date - $2::date;
    WHEN 'week' THEN RETURN (($3::date - extract(dow FROM $3)::int) - ($2::date - extract(dow FROM $2)::int)) / 7;
    WHEN 'hour' THEN RETURN (extract(epoch FROM date_trunc('hour', $3)) - extract(epoch FROM date_trunc('hour', $2)))::bigint / 3600;
    WHEN 'minute' THEN RETURN (extract(epoch FROM date_trunc('minute', $3)) - extract(epoch FROM date_trunc('minute', $2)))::bigint / 60;
    WHEN 'second' THEN RETURN (extract(epoch FROM date_trunc('second', $3)) - extract(epoch FROM date_trunc('second', $2)))::bigint;
    WHEN 'millisecond' THEN RETURN round(extract(epoch FROM ($3 - $2)) * 1000)::integer;
    ELSE RAISE EXCEPTION 'datediff: unknown date part %', $1;
  END CASE;
END $$;

-- DATEPART(part, d); weekday counts Sunday as 1 (SQL Server's default DATEFIRST 7).
CREATE OR REPLACE FUNCTION public.datepart(text, timestamp) RETURNS integer
  LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
  p text := public.tsql_datepart_name($1);
BEGIN
  IF $2 IS NULL THEN RETURN NULL; END IF;
  CASE p
    WHEN 'year' THEN RETURN extract(year FROM $2)::int;
    WHEN 'quarter' THEN RETURN extract(quarter FROM $2)::int;
    WHEN 'month' THEN RETURN extract(month FROM $2)::int;
    WHEN 'dayofyear' THEN RETURN extract(doy FROM $2)::int;
    WHEN 'day' THEN RETURN extract(day FROM $2)::int;
    WHEN 'week' THEN RETURN (extract(doy FROM $2)::int + extract(dow FROM date_trunc('year', $2))::int - 1) / 7 + 1;
    WHEN 'weekday' THEN RETURN extract(dow FROM $2)::int + 1;
    WHEN 'hour' THEN RETURN extract(hour FROM $2)::int;
    WHEN 'minute' THEN RETURN extract(minute FROM $2)::int;
    WHEN 'second' THEN RETURN floor(extract(second FROM $2))::int;
    WHEN 'millisecond' THEN RETURN (extract(milliseconds FROM $2)::int % 1000);
    ELSE RAISE EXCEPTION 'datepart: unknown date part %', $1;
  END CASE;
END $$;

-- CONVERT(T, e[, style]) arrives as tsql_convert(NULL::T, e[, style]). The result has the type
-- of the first argument; the text in between follows SQL Server's styles for dates:
--   23 yyyy-mm-dd, 101 mm/dd/yyyy, 102 yyyy.mm.dd, 103 dd/mm/yyyy, 108 hh:mi:ss,
--   111 yyyy/mm/dd, 112 yyyymmdd, 120 yyyy-mm-dd hh:mi:ss, 121 yyyy-mm-dd hh:mi:ss.mmm,
--   126 yyyy-mm-ddThh:mi:ss.mmm; no style: yyyy-mm-dd hh:mi:ss.
CREATE OR REPLACE FUNCTION public.tsql_date_style(integer) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE $1
      WHEN 23 THEN 'YYYY-MM-DD' WHEN 101 THEN 'MM/DD/YYYY' WHEN 102 THEN 'YYYY.MM.DD'
      WHEN 103 THEN 'DD/MM/YYYY' WHEN 108 THEN 'HH24:MI:SS' WHEN 111 THEN 'YYYY/MM/DD'
      WHEN 112 THEN 'YYYYMMDD' WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS'
      WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 126 THEN 'YYYY-MM-DD"T"HH24:MI:SS.MS'
      ELSE 'YYYY-MM-DD HH24:MI:SS' END $$;

-- From a date/time to T.
CREATE OR REPLACE FUNCTION public.tsql_convert(anyelement, timestamp, integer DEFAULT NULL) RETURNS anyelement
  LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
  t text := pg_typeof($1)::text;
BEGIN
  IF $2 IS NULL THEN RETURN NULL; END IF;
  IF t IN ('timestamp without time zone', 'timestamp with time zone', 'date') THEN
    RETURN $2;
  END IF;
  RETURN to_char($2, public.tsql_date_style($3));
END $$;
CREATE OR REPLACE FUNCTION public.tsql_convert(anyelement, date, integer DEFAULT NULL) RETURNS anyelement
  LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_convert($1, $2::timestamp, $3) $$;

-- From text to T. Dates are read by the style when one is given, else in any form PostgreSQL
-- reads (yyyy/mm/dd, yyyymmdd, yyyy-mm-dd hh:mi:ss, ...); numbers are trimmed first.
CREATE OR REPLACE FUNCTION public.tsql_convert(anyelement, text, integer DEFAULT NULL) RETURNS anyelement
  LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
  t text := pg_typeof($1)::text;
  s text := btrim($2);
BEGIN
  IF $2 IS NULL THEN RETURN NULL; END IF;
  IF t IN ('timestamp without time zone', 'timestamp with time zone', 'date') THEN
    IF s = '' THEN RETURN '1900-01-01'; END IF;
    IF $3 IN (101, 102, 103, 111, 112, 23) THEN
      RETURN to_timestamp(s, public.tsql_date_style($3))::timestamp;
    END IF;
    RETURN s;
  END IF;
  IF t IN ('integer', 'bigint', 'smallint', 'numeric', 'real', 'double precision') THEN
    IF s = '' THEN RETURN 0; END IF;
    RETURN s;
  END IF;
  RETURN $2;
END $$;

-- From a number to T.
CREATE OR REPLACE FUNCTION public.tsql_convert(anyelement, numeric, integer DEFAULT NULL) RETURNS anyelement
  LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
  t text := pg_typeof($1)::text;
BEGIN
  IF $2 IS NULL THEN RETURN NULL; END IF;
  IF t IN ('integer', 'bigint', 'smallint') THEN
    RETURN trunc($2);
  END IF;
  RETURN $2::text;
END $$;

-- From a boolean to T (bit columns read as 0/1).
CREATE OR REPLACE FUNCTION public.tsql_convert(anyelement, boolean, integer DEFAULT NULL) RETURNS anyelement
  LANGUAGE plpgsql IMMUTABLE AS $$
BEGIN
  IF $2 IS NULL THEN RETURN NULL; END IF;
  IF pg_typeof($1)::text = 'boolean' THEN RETURN $2; END IF;
  RETURN CASE WHEN $2 THEN '1' ELSE '0' END;
END $$;

-- '+' between texts joins them (NULL if either side is NULL, as in SQL Server).
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+'
                 AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
  END IF;
END $$;

-- date/time + n and - n add or take days, as SQL Server does with datetime.
CREATE OR REPLACE FUNCTION public.tsql_timestamp_add_days(timestamp, numeric) RETURNS timestamp
  LANGUAGE sql IMMUTABLE AS $$ SELECT $1 + $2 * interval '1 day' $$;
CREATE OR REPLACE FUNCTION public.tsql_timestamp_sub_days(timestamp, numeric) RETURNS timestamp
  LANGUAGE sql IMMUTABLE AS $$ SELECT $1 - $2 * interval '1 day' $$;
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+'
                 AND oprleft = 'timestamp'::regtype AND oprright = 'numeric'::regtype) THEN
    CREATE OPERATOR public.+ (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = public.tsql_timestamp_add_days);
  END IF;
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '-'
                 AND oprleft = 'timestamp'::regtype AND oprright = 'numeric'::regtype) THEN
    CREATE OPERATOR public.- (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = public.tsql_timestamp_sub_days);
  END IF;
END $$;

-- SQL Server compares a text column with a number by converting the text to a number
-- ([状態フラグ] of one table against '1', [金融機関コード] against CAST(... AS smallint), ...).
-- These operators do the same for text against numeric (integer and bigint reach them by
-- PostgreSQL's implicit casts); text against text and number against number stay as they are.
CREATE OR REPLACE FUNCTION public.tsql_text_to_numeric(text) RETURNS numeric
  LANGUAGE sql IMMUTABLE AS $$ SELECT NULLIF(btrim($1), '')::numeric $$;
CREATE OR REPLACE FUNCTION public.tsql_eq_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_text_to_numeric($1) = $2 $$;
CREATE OR REPLACE FUNCTION public.tsql_ne_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_text_to_numeric($1) <> $2 $$;
CREATE OR REPLACE FUNCTION public.tsql_lt_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_text_to_numeric($1) < $2 $$;
CREATE OR REPLACE FUNCTION public.tsql_le_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_text_to_numeric($1) <= $2 $$;
CREATE OR REPLACE FUNCTION public.tsql_gt_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_text_to_numeric($1) > $2 $$;
CREATE OR REPLACE FUNCTION public.tsql_ge_tn(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT public.tsql_text_to_numeric($1) >= $2 $$;
CREATE OR REPLACE FUNCTION public.tsql_eq_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1 = public.tsql_text_to_numeric($2) $$;
CREATE OR REPLACE FUNCTION public.tsql_ne_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1 <> public.tsql_text_to_numeric($2) $$;
CREATE OR REPLACE FUNCTION public.tsql_lt_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1 < public.tsql_text_to_numeric($2) $$;
CREATE OR REPLACE FUNCTION public.tsql_le_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1 <= public.tsql_text_to_numeric($2) $$;
CREATE OR REPLACE FUNCTION public.tsql_gt_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1 > public.tsql_text_to_numeric($2) $$;
CREATE OR REPLACE FUNCTION public.tsql_ge_nt(numeric, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1 >= public.tsql_text_to_numeric($2) $$;
DO $$
DECLARE
  o record;
BEGIN
  FOR o IN SELECT * FROM (VALUES ('=', 'eq', '=', '<>'), ('<>', 'ne', '<>', '='), ('<', 'lt', '>', '>='),
                                 ('<=', 'le', '>=', '>'), ('>', 'gt', '<', '<='), ('>=', 'ge', '<=', '<'))
                         AS v(op, name, com, neg) LOOP
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = o.op
                   AND oprleft = 'text'::regtype AND oprright = 'numeric'::regtype) THEN
      EXECUTE format('CREATE OPERATOR public.%s (LEFTARG = text, RIGHTARG = numeric, FUNCTION = public.tsql_%s_tn)',
                     o.op, o.name);
    END IF;
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = o.op
                   AND oprleft = 'numeric'::regtype AND oprright = 'text'::regtype) THEN
      EXECUTE format('CREATE OPERATOR public.%s (LEFTARG = numeric, RIGHTARG = text, FUNCTION = public.tsql_%s_nt)',
                     o.op, o.name);
    END IF;
  END LOOP;
END $$;

-- LIKE on a date column: the program searches 生年月日 with patterns of yyyyMMdd text
-- (frmPersonEdit.vb, frm給付情報個別修正.バーコード検索.vb), so the date is compared in that form.
CREATE OR REPLACE FUNCTION public.tsql_like(timestamp, text) RETURNS boolean
  LANGUAGE sql IMMUTABLE AS $$ SELECT to_char($1, 'YYYYMMDD') LIKE $2 $$;
DO $$ BEGIN
  CREATE OPERATOR public.~~ (LEFTARG = timestamp, RIGHTARG = text, FUNCTION = public.tsql_like);
EXCEPTION WHEN duplicate_function THEN NULL;
END $$;
