-- Stand-in for Microsoft SQL Server: the parts of its catalog and its functions that the
-- program's statements use, on PostgreSQL. Loaded once by start.sh, as a superuser, with the
-- psql variable rola naming the program's role.

CREATE SCHEMA sys;
GRANT USAGE ON SCHEMA sys TO :"rola";
CREATE SCHEMA dbo AUTHORIZATION :"rola";

-- PostgreSQL keeps no creation time of a table, so an event trigger records it.
CREATE TABLE sys.daty_utworzenia (objid oid PRIMARY KEY, data timestamp(3) NOT NULL);

CREATE FUNCTION sys.zapisz_date_utworzenia() RETURNS event_trigger LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
    INSERT INTO sys.daty_utworzenia
        SELECT DISTINCT objid, clock_timestamp() FROM pg_event_trigger_ddl_commands() WHERE object_type = 'table'
        ON CONFLICT (objid) DO UPDATE SET data = EXCLUDED.data;
END $$;

CREATE EVENT TRIGGER jk_data_utworzenia ON ddl_command_end WHEN TAG IN ('CREATE TABLE')
    EXECUTE FUNCTION sys.zapisz_date_utworzenia();

-- sys.objects: tables ('U') and triggers ('TR').
CREATE VIEW sys.objects AS
    SELECT c.relname::varchar AS name, c.oid AS object_id, 'U'::varchar AS type, d.data AS create_date
        FROM pg_class c LEFT JOIN sys.daty_utworzenia d ON d.objid = c.oid WHERE c.relkind = 'r'
    UNION ALL
    SELECT t.tgname::varchar, t.oid, 'TR', NULL FROM pg_trigger t WHERE NOT t.tgisinternal;

-- sys.syscomments: the text of each trigger.
CREATE VIEW sys.syscomments AS
    SELECT t.oid AS id, p.prosrc AS text FROM pg_trigger t JOIN pg_proc p ON p.oid = t.tgfoid WHERE NOT t.tgisinternal;

-- OBJECT_ID('[schema].[name]') of a table, ignoring case.
CREATE FUNCTION sys.object_id(nazwa text) RETURNS oid LANGUAGE sql STABLE AS $$
    SELECT c.oid FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
        WHERE lower(n.nspname || '.' || c.relname) = lower(replace(replace(nazwa, '[', ''), ']', ''))
$$;

CREATE FUNCTION sys.getdate() RETURNS timestamp(3) LANGUAGE sql AS $$ SELECT clock_timestamp()::timestamp(3) $$;

-- format(date, .NET pattern) for the patterns yyyy, MM, dd, HH, mm, ss.
CREATE FUNCTION sys.format(data timestamp, wzor text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
    SELECT to_char(data, replace(replace(replace(replace(replace(wzor, 'yyyy', 'YYYY'), 'dd', 'DD'), 'HH', 'HH24'), 'mm', 'MI'), 'ss', 'SS'))
$$;

CREATE FUNCTION sys.isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS $$ SELECT coalesce($1, $2) $$;

-- CONVERT(type, date, 126): ISO 8601, cut to the type's length.
CREATE FUNCTION sys.convert(typ text, data timestamp, styl int) RETURNS text LANGUAGE sql IMMUTABLE AS $$
    SELECT CASE styl WHEN 126 THEN left(to_char(data, 'YYYY-MM-DD"T"HH24:MI:SS.MS'), coalesce(substring(typ from '\((\d+)\)')::int, 30)) END
$$;

CREATE FUNCTION sys.dateadd(czesc text, ile int, data timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
    SELECT data + ile * ('1 ' || czesc)::interval
$$;

CREATE FUNCTION sys.scope_identity() RETURNS bigint LANGUAGE sql AS $$ SELECT lastval() $$;

-- DROP TRIGGER schema.name: drops the trigger from its table, and its function.
CREATE FUNCTION sys.drop_trigger(schemat text, nazwa text) RETURNS void LANGUAGE plpgsql AS $$
DECLARE
    t record;
BEGIN
    FOR t IN SELECT g.tgname, c.relname, n.nspname, g.tgfoid::regprocedure AS funkcja
               FROM pg_trigger g JOIN pg_class c ON c.oid = g.tgrelid JOIN pg_namespace n ON n.oid = c.relnamespace
              WHERE NOT g.tgisinternal AND lower(n.nspname) = lower(schemat) AND lower(g.tgname) = lower(nazwa) LOOP
        EXECUTE format('DROP TRIGGER %I ON %I.%I', t.tgname, t.nspname, t.relname);
        EXECUTE format('DROP FUNCTION %s', t.funkcja);
    END LOOP;
END $$;

GRANT SELECT ON ALL TABLES IN SCHEMA sys TO :"rola";
