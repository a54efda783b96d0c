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

-- Import CKYC Data (frmImportCkycData): the CSV file the screen sent by FTP into the import folder (utl_file_dir) names
-- each client by the record id chosen (B: back-office code, T: terminal id, F: form code, the client code) with its
-- CKYC number, after a header line (the sample file the screen asks for); the number is kept for the holder chosen
-- in the client's KRA details. Each line's outcome goes to the import log; the answer gives the total and the count
-- kept after the message, '$'-separated.
ALTER TABLE zensatro.tblccmkracldetails ADD COLUMN IF NOT EXISTS cckycno varchar(4000);
CREATE TABLE zensatro.tbltemprgrimpdata (cstatus varchar(100), cdata1 varchar(4000), cdata2 varchar(4000),
    cdata3 varchar(4000), cdata4 varchar(4000));
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(1464, 'CK1464', 'PRIYA NAIR', current_date, 1), (1465, 'CK1465', 'ARUN DAS', current_date, 1);
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode, cterminalid) VALUES
(1464, 'HO', '1', 'BO1464', 'T1464'), (1465, 'HO', '1', 'BO1465', 'T1465');
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, centitycode) VALUES (1464, 1, 'CVLKRA');

CREATE PROCEDURE zensatro.sp_bulkckycimport(OUT oresult varchar, icimportfile varchar, inholder numeric,
    icrecordid varchar, icsamplefile varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcfield varchar := CASE icrecordid WHEN 'T' THEN 'Terminal ID' WHEN 'F' THEN 'Form Code' ELSE 'Back Office Code' END;
  r text[];
  n numeric;
  lnline integer := 0;
  lntotal integer := 0;
  lnkept integer := 0;
BEGIN
  IF icsamplefile = 'Y' THEN
    oresult := '99' || lcfield || ',CKYC Number';
    RETURN;
  END IF;
  DELETE FROM zensatro.tbltemprgrimpdata;
  FOR r IN SELECT * FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), icimportfile) LOOP
    lnline := lnline + 1;
    CONTINUE WHEN lnline = 1;
    lntotal := lntotal + 1;
    n := NULL;
    IF icrecordid = 'F' THEN
      SELECT ncommonclientnumber INTO n FROM zensatro.tblclmast WHERE cclientcode = btrim(r[1]);
    ELSE
      SELECT ncommonclientnumber INTO n FROM zensatro.tblldcldetails
      WHERE btrim(r[1]) = CASE WHEN icrecordid = 'T' THEN cterminalid ELSE cowncode END;
    END IF;
    IF n IS NULL OR coalesce(btrim(r[2]), '') = '' THEN
      INSERT INTO zensatro.tbltemprgrimpdata (cstatus, cdata1, cdata2)
        VALUES ('Failure', btrim(r[1]), CASE WHEN n IS NULL THEN 'Client not found' ELSE 'CKYC Number is blank' END);
      CONTINUE;
    END IF;
    UPDATE zensatro.tblccmkracldetails SET cckycno = btrim(r[2]) WHERE ncommonclientnumber = n AND nholder = inholder;
    IF NOT FOUND THEN
      INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, cckycno) VALUES (n, inholder, btrim(r[2]));
    END IF;
    INSERT INTO zensatro.tbltemprgrimpdata (cstatus, cdata1, cdata2) VALUES ('Success', btrim(r[1]), 'CKYC Number updated');
    lnkept := lnkept + 1;
  END LOOP;
  oresult := '99CKYC Data Imported$' || lntotal || '$' || lnkept;
END $$;
