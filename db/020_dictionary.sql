-- Oracle's dictionary views that the code reads, over PostgreSQL's catalog. Users are the login
-- roles, roles the others; names in upper case as Oracle gives them.
CREATE VIEW public.user_users AS
SELECT upper(r.rolname)::varchar AS username, r.oid::bigint::numeric AS user_id, 'OPEN'::varchar AS account_status,
       NULL::date AS lock_date, r.rolvaliduntil::date AS expiry_date, 'USERS'::varchar AS default_tablespace,
       'TEMP'::varchar AS temporary_tablespace, NULL::date AS created
FROM pg_roles r WHERE r.rolname = current_user;

CREATE VIEW public.dba_users AS
SELECT upper(r.rolname)::varchar AS username, r.oid::bigint::numeric AS user_id, NULL::varchar AS password,
       'OPEN'::varchar AS account_status, NULL::date AS lock_date, r.rolvaliduntil::date AS expiry_date,
       'USERS'::varchar AS default_tablespace, NULL::date AS created, 'DEFAULT'::varchar AS profile
FROM pg_roles r WHERE r.rolcanlogin;

CREATE VIEW public.all_users AS
SELECT username, user_id, created FROM public.dba_users;

CREATE VIEW public.dba_role_privs AS
SELECT upper(m.rolname)::varchar AS grantee, upper(r.rolname)::varchar AS granted_role,
       CASE WHEN am.admin_option THEN 'YES' ELSE 'NO' END::varchar AS admin_option, 'YES'::varchar AS default_role
FROM pg_auth_members am JOIN pg_roles r ON r.oid = am.roleid JOIN pg_roles m ON m.oid = am.member;

CREATE VIEW public.session_roles AS
SELECT upper(r.rolname)::varchar AS role FROM pg_roles r
WHERE r.rolname <> current_user AND pg_has_role(current_user, r.oid, 'MEMBER');

CREATE VIEW public.v$database AS
SELECT d.oid::bigint::numeric AS dbid, upper(d.datname)::varchar AS name, pg_postmaster_start_time()::date AS created
FROM pg_database d WHERE d.datname = current_database();

-- utl_file_dir: the folder where the database's file exports go (start.sh creates it).
CREATE VIEW public.v$parameter AS
SELECT s.name::varchar AS name, s.setting::varchar AS value FROM pg_settings s
UNION ALL SELECT 'utl_file_dir', '/tmp/ccm/utl_file';

GRANT SELECT ON public.user_users, public.dba_users, public.all_users, public.dba_role_privs,
    public.session_roles, public.v$database, public.v$parameter TO PUBLIC;

-- Oracle's TO_DATE on a date value: the date written and read back in the given format.
CREATE FUNCTION public.to_date(timestamp, text) RETURNS date LANGUAGE sql STABLE
AS $$ SELECT oracle.to_date(pg_catalog.to_char($1, $2), $2) $$;

-- The database links the code names (table@link) and the user each logs in as; every link points at this database.
CREATE VIEW public.user_db_links AS
SELECT db_link::varchar, username::varchar, '127.0.0.1'::varchar AS host, DATE '2020-04-01' AS created
FROM (VALUES ('CMLDLINK', 'LDBO'), ('CMCDSLLINK', 'DPCDSL'), ('CMNSDLLINK', 'DPNSDL'), ('CMMDMLINK', 'LDMDM')) AS l (db_link, username);
GRANT SELECT ON public.user_db_links TO PUBLIC;
