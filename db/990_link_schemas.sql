-- A link's user sees what this database keeps for it: each table or view of zensatro that its schema (LDBO, DPCDSL,
-- DPNSDL, LDMDM) does not hold itself is there as a view of the same name. Runs last, after every table is made.
DO $$
DECLARE
  s text;
  t record;
BEGIN
  FOREACH s IN ARRAY ARRAY['ldbo', 'dpcdsl', 'dpnsdl', 'ldmdm'] LOOP
    FOR t IN SELECT c.relname FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
             WHERE n.nspname = 'zensatro' AND c.relkind IN ('r', 'v')
               AND NOT EXISTS (SELECT 1 FROM pg_class c2 JOIN pg_namespace n2 ON n2.oid = c2.relnamespace
                               WHERE n2.nspname = s AND c2.relname = c.relname) LOOP
      EXECUTE format('CREATE VIEW %I.%I AS SELECT * FROM zensatro.%I', s, t.relname, t.relname);
    END LOOP;
  END LOOP;
END $$;
