-- The client master's KRA tab, kept by sp_saveclientmastertab (db/122_client_master_tabs.sql), also keeps the
-- client's KRA first holder row (tblccmkracldetails, holder 1), where Upload And View Documents and the other readers
-- of that row find the client, with the entity the tab's entity box gives (its documents' KRA category), else the
-- one the row has.
CREATE OR REPLACE PROCEDURE zensatro.sp_saveclientmastertab(OUT oresult varchar, icclientcode varchar, ictab varchar, icfields varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  n numeric;
BEGIN
  DELETE FROM zensatro.tblclmasttabfields WHERE upper(cclientcode) = upper(icclientcode) AND ctab = ictab;
  INSERT INTO zensatro.tblclmasttabfields (cclientcode, ctab, cfield, cvalue)
    SELECT icclientcode, ictab, split_part(f, '=', 1), substr(f, strpos(f, '=') + 1)
    FROM regexp_split_to_table(coalesce(icfields, ''), E'\n') AS f
    WHERE strpos(f, '=') > 1;
  IF ictab = 'UsrKRADetails' THEN
    SELECT ncommonclientnumber INTO n FROM zensatro.tblclmast WHERE upper(cclientcode) = upper(icclientcode);
    IF NOT EXISTS (SELECT 1 FROM zensatro.tblccmkracldetails WHERE ncommonclientnumber = n AND nholder = 1) THEN
      INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder) VALUES (n, 1);
    END IF;
    UPDATE zensatro.tblccmkracldetails SET centitycode = coalesce((SELECT cvalue FROM zensatro.tblclmasttabfields
        WHERE upper(cclientcode) = upper(icclientcode) AND ctab = ictab AND cfield = 'ctxtfhkraentity'), centitycode, '')
      WHERE ncommonclientnumber = n AND nholder = 1;
  END IF;
  oresult := '99' || ictab || ' Saved';
END $$;
