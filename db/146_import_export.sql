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

-- LD Client Import (frmLDClientImport): the L&D back office's clients of a firm (ldfibs, with their UCC details and
-- bank) that the firm's client details don't hold are listed; a file of client codes ticks those it names, and Save
-- makes the ticked ones clients of the main firm (or of the multi-firm chosen), each with its line of the import log.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, cbranchcode) VALUES
('1', 'LC1461', 'LC1461', 'LATA CHAWLA', 'Client', 'HO'), ('1', 'LC1462', 'LC1462', 'MANOJ PILLAI', 'Client', 'HO'),
('1', 'LC1463', 'LC1463', 'NEHA BOSE', 'Client', 'HO');
INSERT INTO ldbo.tblclientuccdetail (cfirmnumber, cinternalcode, cclientcode) VALUES
('1', 'LC1461', 'LC1461'), ('1', 'LC1462', 'LC1462'), ('1', 'LC1463', 'LC1463');
INSERT INTO ldbo.accountbank (firmnumber, code, oowncode) VALUES
('1', 'LC1461', 'LC1461'), ('1', 'LC1462', 'LC1462'), ('1', 'LC1463', 'LC1463');
CREATE TABLE zensatro.tbltempbulkimport (cclientcode varchar(20), cfirmnumber varchar(10), cvalue1 varchar(100),
    cvalue2 varchar(4000));

CREATE PROCEDURE zensatro.sp_ldclientimport(OUT oresult varchar, icclientlist varchar, icmainfirm varchar,
    icimportinmf varchar, icmultifirm varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcfirm varchar := CASE WHEN icimportinmf = 'Y' THEN icmultifirm ELSE icmainfirm END;
  lccode varchar;
  r record;
  n numeric;
BEGIN
  DELETE FROM zensatro.tbltempbulkimport;
  FOREACH lccode IN ARRAY string_to_array(icclientlist, '~') LOOP
    SELECT * INTO r FROM zensatro.ldfibs WHERE firmnumber = icmainfirm AND trim(oowncode) = lccode;
    IF NOT FOUND THEN
      INSERT INTO zensatro.tbltempbulkimport VALUES (lccode, lcfirm, 'Rejected', 'Client not found in the back office');
    ELSIF EXISTS (SELECT 1 FROM zensatro.tblldcldetails WHERE cfirmnumber = lcfirm AND cowncode = lccode) THEN
      INSERT INTO zensatro.tbltempbulkimport VALUES (lccode, lcfirm, 'Rejected', 'Client already present');
    ELSE
      SELECT coalesce(max(ncommonclientnumber), 0) + 1 INTO n FROM zensatro.tblclmast;
      INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype)
        VALUES (n, lccode, r.fibsacct, current_date, 1);
      INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (n);
      INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cbranchcode, cowncode)
        VALUES (n, lcfirm, r.cbranchcode, lccode);
      INSERT INTO zensatro.tbltempbulkimport VALUES (lccode, lcfirm, 'Imported', '');
    END IF;
  END LOOP;
  oresult := '99';
END $$;
