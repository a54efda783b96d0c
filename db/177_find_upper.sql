-- Oracle's UPPER takes a number as its text: the Find window's "Like" on a number column (a DP id, a state code) runs
-- UPPER(column) LIKE 'TEXT%' (frmCommonSearch.Search.vb).
CREATE FUNCTION public.upper(value numeric) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT value::text $$;
