-- The import and export screens (group C-import-export).

-- DP Client Import (frmDPClientImport): the depositories' back-office clients (dpcdsl/dpnsdl.tblclientmaster, db/125)
-- that the client tables don't hold yet are listed; the ticked ones ('~'-separated BO ids) become clients of this
-- program, account type 2 (CDSL) or 4 (NSDL), as the KRA details read them, under their BO id as client code.
INSERT INTO dpcdsl.tblclientmaster (nfirmnumber, cclientboid, cclientname) VALUES
(1, '1234567800001461', 'meera iyer'), (1, '1234567800001462', 'rohit sen');
INSERT INTO dpnsdl.tblclientmaster (nfirmnumber, cclientboid, cclientname) VALUES (1, '10001463', 'Sunil Rao');
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cclientboid varchar(4000);

CREATE PROCEDURE zensatro.sp_dpclientimport(OUT oresult varchar, icclientlist varchar, icoption varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  r record;
  n numeric;
  k integer := 0;
BEGIN
  FOR r IN EXECUTE format('SELECT DISTINCT trim(cclientboid) AS boid, upper(cclientname) AS cname FROM %I.tblclientmaster
      WHERE trim(cclientboid) = ANY (string_to_array($1, ''~''))', CASE WHEN icoption = 'NSDL' THEN 'dpnsdl' ELSE 'dpcdsl' END)
      USING icclientlist LOOP
    SELECT coalesce(max(ncommonclientnumber), 0) + 1 INTO n FROM zensatro.tblclmast;
    INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype)
      VALUES (n, r.boid, r.cname, current_date, CASE WHEN icoption = 'NSDL' THEN 4 ELSE 2 END);
    INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (n);
    IF icoption = 'NSDL' THEN
      INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cbranchcode, cclientboid) VALUES (n, 'HO', r.boid);
    ELSE
      INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cbranchcode, cclientboid) VALUES (n, 'HO', r.boid);
    END IF;
    k := k + 1;
  END LOOP;
  oresult := '99' || k || ' Client(s) Imported';
END $$;

CREATE PROCEDURE zensatro.sp_nsdlclientimport(OUT oresult varchar, icclientlist varchar, icoption varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  CALL zensatro.sp_dpclientimport(oresult, icclientlist, 'NSDL');
END $$;
