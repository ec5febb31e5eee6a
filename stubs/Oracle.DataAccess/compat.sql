-- Stand-in for the Oracle built-ins the program's SQL calls that PostgreSQL lacks (run after the schema; re-runnable).
-- NVL(a, b): keeps the argument type (int, bigint, numeric, varchar).
CREATE OR REPLACE FUNCTION nvl(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE PARALLEL SAFE AS 'SELECT COALESCE($1, $2)';

-- TO_DATE(yyyymmdd number, 'YYYYMMDD'): a date, so that "+ days" and TO_CHAR work as in Oracle.
CREATE OR REPLACE FUNCTION to_date(numeric, text) RETURNS date
    LANGUAGE sql STABLE STRICT PARALLEL SAFE AS 'SELECT pg_catalog.to_date($1::text, $2)';
