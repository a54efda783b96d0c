-- Client master, its other tabs (CDSL, NSDL, KRA, FATCA, special, stock holding, Dalvezo, NORBENO, JV): the fields
-- each tab shows, kept by the client master's save beside the client's main fields (db/122_client_master.sql), and
-- given back when the client is found again.

-- One field of one tab of a client: the tab's user control and the field's control by name, with its value.
CREATE TABLE zensatro.tblclmasttabfields (
    cclientcode varchar(20),
    ctab varchar(40),
    cfield varchar(60),
    cvalue varchar(500)
);

-- Keeps a tab's fields for the client: its earlier ones go, then one row per "name=value" line of icfields.
CREATE PROCEDURE zensatro.sp_saveclientmastertab(OUT oresult varchar, icclientcode varchar, ictab varchar, icfields varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  DELETE FROM zensatro.tblclmasttabfields WHERE upper(cclientcode) = upper(icclientcode) AND ctab = ictab;
  INSERT INTO zensatro.tblclmasttabfields (cclientcode, ctab, cfield, cvalue)
    SELECT icclientcode, ictab, split_part(f, '=', 1), substr(f, strpos(f, '=') + 1)
    FROM regexp_split_to_table(coalesce(icfields, ''), E'\n') AS f
    WHERE strpos(f, '=') > 1;
  oresult := '99' || ictab || ' Saved';
END $$;

-- The fields of every tab kept for the client, its status first (OK), as the service's cursor call reads it.
CREATE PROCEDURE zensatro.sp_clientmastertabs(OUT oresult varchar, icclientcode varchar, OUT ocurtabs refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocurtabs FOR
    SELECT ctab, cfield, cvalue FROM zensatro.tblclmasttabfields WHERE upper(cclientcode) = upper(icclientcode);
  oresult := 'OK';
END $$;

-- The other program's code lists the FATCA tab's look-ups read (UsrFATCADet.9): FATCA status and entity, by list id.
CREATE TABLE zensatro.cfmaster (id varchar(30), code1 varchar(20), desc1 varchar(100), recid numeric, defaultnat varchar(1));
INSERT INTO zensatro.cfmaster (id, code1, desc1, recid) VALUES
  ('CC_FATCA_STATUS', 'US', 'US Person', 1), ('CC_FATCA_STATUS', 'NUS', 'Non US Person', 2),
  ('CC_FATCA_ENTITY', 'FI', 'Financial Institution', 1), ('CC_FATCA_ENTITY', 'NFE', 'Non Financial Entity', 2);

-- The reporting lists of the FATCA tab's exchange and FFI flag look-ups (UsrFATCADet.3).
CREATE TABLE zensatro.exchangelistreporting (kode varchar(10), deskripsi varchar(100), ljk_code varchar(10));
INSERT INTO zensatro.exchangelistreporting (kode, deskripsi, ljk_code) VALUES ('NSE', 'National Stock Exchange', 'L1'), ('BSE', 'Bombay Stock Exchange', 'L2');
CREATE TABLE zensatro.ffiflagreporting (kode varchar(10), deskripsi varchar(100));
INSERT INTO zensatro.ffiflagreporting (kode, deskripsi) VALUES ('Y', 'FFI'), ('N', 'Not FFI');
