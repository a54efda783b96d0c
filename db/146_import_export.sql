-- The import and export screens.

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
INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (1464), (1465);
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

-- Import UN sanctioned list (FrmDalvezoImpDebarred): the UN Security Council's consolidated list (an XML file of
-- CONSOLIDATED_LIST/INDIVIDUALS/INDIVIDUAL entries, each with its DATAID and FIRST_NAME .. FOURTH_NAME) that the screen
-- sent by FTP into the import folder; SP_READXML lists the firm's clients whose name is a listed name (a 100% match)
-- with their details, and logs the file read.
CREATE TABLE zensatro.tbltempccmimpdebarred (dataid varchar(20), clientname varchar(4000), clientcode varchar(20),
    branchcode varchar(20), firmnumber varchar(10), pannumber varchar(20), passportnumber varchar(40), address1 varchar(4000),
    address2 varchar(4000), address3 varchar(4000), city varchar(100), state varchar(100), country varchar(100),
    pin varchar(20), primaryemail varchar(200), secondaryemail varchar(200), mobileno varchar(40), dob date,
    stdisdcode varchar(20), tel1 varchar(40), tel2 varchar(40), tel3 varchar(40), fax varchar(40), activationdate date,
    activationstatus varchar(20), modifieddt timestamp);
CREATE TABLE zensatro.tblccmdbudet (user_name varchar(100), file_name varchar(400), dt_consolited varchar(40),
    export_date timestamp);
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(1466, 'UN1466', 'RAVI KUMAR SHARMA', current_date, 1), (1467, 'UN1467', 'KIRAN MEHTA', current_date, 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber, cmobilenumber) VALUES
(1466, 'ABCPS1466K', '9800001466'), (1467, 'ABCPM1467L', '9800001467');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode) VALUES
(1466, 'HO', '1', 'UN1466'), (1467, 'HO', '1', 'UN1467');
CREATE SCHEMA pk_debarredxmlimport;
GRANT USAGE ON SCHEMA pk_debarredxmlimport TO dba;
CREATE PROCEDURE pk_debarredxmlimport.sp_readxml(OUT oresult varchar, icxmlfilename varchar, icxmldirectory varchar,
    icfirmnumber varchar, icresponsefilename varchar, icusername varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  doc xml := replace(pg_read_file(rtrim((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), '/') || '/'
      || icxmlfilename), U&'\FEFF', '')::xml;
  lnlisted integer;
BEGIN
  DELETE FROM zensatro.tbltempccmimpdebarred;
  SELECT count(*) INTO lnlisted FROM unnest(xpath('//INDIVIDUAL', doc));
  INSERT INTO zensatro.tbltempccmimpdebarred (dataid, clientname, clientcode, branchcode, firmnumber, pannumber,
      mobileno, modifieddt)
  SELECT u.dataid, m.cclientname, m.cclientcode, l.cbranchcode, l.cfirmnumber, d.cpannumber, d.cmobilenumber, now()
  FROM (SELECT (xpath('/*/DATAID/text()', i))[1]::text AS dataid,
               upper(concat_ws(' ', (xpath('/*/FIRST_NAME/text()', i))[1]::text, (xpath('/*/SECOND_NAME/text()', i))[1]::text,
                   (xpath('/*/THIRD_NAME/text()', i))[1]::text, (xpath('/*/FOURTH_NAME/text()', i))[1]::text)) AS name
        FROM unnest(xpath('//INDIVIDUAL', doc)) AS i) u
  JOIN zensatro.tblclmast m ON upper(trim(m.cclientname)) = u.name
  JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
      AND (coalesce(icfirmnumber, '') = '' OR l.cfirmnumber = icfirmnumber)
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber;
  INSERT INTO zensatro.tblccmdbudet VALUES (icusername, icxmlfilename, lnlisted::varchar, now());
  oresult := '99' || lnlisted || ' listed individual(s) read';
END $$;

-- Client Import from View (frmClientViewImport, New clients): the KYC front office's pending forms, seen through its
-- views (dbo.VW_LD_PRIMARYINFORMATION and dbo.VW_LD_KYCINFORMATION over CMKYCLINK, kept here as tables of those
-- names); the ticked form codes (a quoted, comma-separated list, or all pending ones) become clients of the firm
-- chosen (pk_clientviewimport.readxml, each with its line of the import log) and are marked imported
-- (sp_updateSqlData), so they are listed no more.
CREATE SCHEMA dbo;
GRANT USAGE ON SCHEMA dbo TO dba;
CREATE TABLE dbo.vw_ld_primaryinformation ("form code" varchar(20), "holder" integer, "statusflag" varchar(1),
    "firmnumber" varchar(10), "account type" integer);
CREATE TABLE dbo.vw_ld_kycinformation ("form code" varchar(20), "Holder" integer, "client name" varchar(100));
GRANT ALL ON ALL TABLES IN SCHEMA dbo TO dba;
INSERT INTO dbo.vw_ld_primaryinformation VALUES ('KF1468', 1, 'P', '1', 1), ('KF1469', 1, 'P', '1', 1);
INSERT INTO dbo.vw_ld_kycinformation VALUES ('KF1468', 1, 'SEEMA JAIN'), ('KF1469', 1, 'VIJAY RAO');
-- Oracle's TO_CLOB, which the import log's query names (a text is its own CLOB here).
CREATE FUNCTION public.to_clob(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT $1 $$;
CREATE TABLE zensatro.tblimportlog (ntransactionid numeric, cclientcode varchar(20), cfirmnumber varchar(10),
    nholder integer, cuser varchar(100), ddate timestamp, cimportstatus varchar(1), cfilename varchar(400),
    cinfo varchar(4000), coption varchar(20), cmessage_type varchar(40));
CREATE SCHEMA pk_clientviewimport;
GRANT USAGE ON SCHEMA pk_clientviewimport TO dba;
CREATE PROCEDURE pk_clientviewimport.readxml(OUT oresult varchar, icfilename varchar, icfiledirectory varchar,
    icfirmnumber varchar, inselectall varchar, icformcode varchar, icuserid varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lntran numeric;
  r record;
  n numeric;
BEGIN
  SELECT coalesce(max(ntransactionid), 0) + 1 INTO lntran FROM zensatro.tblimportlog;
  FOR r IN SELECT a."form code" AS formcode, b."client name" AS cname, a."account type" AS accounttype
           FROM dbo.vw_ld_primaryinformation a JOIN dbo.vw_ld_kycinformation b
             ON b."form code" = a."form code" AND b."Holder" = a."holder"
           WHERE a."holder" = 1 AND a."statusflag" = 'P' AND a."firmnumber" = icfirmnumber
             AND (inselectall = '1' OR '''' || a."form code" || '''' = ANY (string_to_array(icformcode, ','))) LOOP
    SELECT coalesce(max(ncommonclientnumber), 0) + 1 INTO n FROM zensatro.tblclmast;
    INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype)
      VALUES (n, r.formcode, r.cname, current_date, r.accounttype);
    INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (n);
    INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cbranchcode, cowncode) VALUES (n, icfirmnumber, 'HO', r.formcode);
    INSERT INTO zensatro.tblimportlog VALUES (lntran, r.formcode, icfirmnumber, 1, icuserid, now(), 'S', icfilename, '',
      'CLIMP', 'Informational');
  END LOOP;
  oresult := '99';
END $$;
CREATE PROCEDURE pk_clientviewimport.sp_updatesqldata(OUT oresult varchar, icformcode varchar, inselectall varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE k integer;
BEGIN
  UPDATE dbo.vw_ld_primaryinformation a SET "statusflag" = 'I'
  WHERE a."statusflag" = 'P' AND EXISTS (SELECT 1 FROM zensatro.tblclmast m WHERE m.cclientcode = a."form code")
    AND (inselectall = '1' OR '''' || a."form code" || '''' = ANY (string_to_array(icformcode, ',')));
  GET DIAGNOSTICS k = ROW_COUNT;
  oresult := '99~' || k || ' Client(s) Imported';
END $$;

-- UTI files export (frmutiExportNorkom): each option's procedure writes its file into the folder the screen passes
-- (gcOutputfolder, the database's utl_file_dir), under the name the screen then fetches from there by FTP; a line a
-- client, its fields '|'-separated. Norkom lists the clients opened or modified in the dates given; the four TAW files
-- (client master CBM, depository accounts CDP, contacts CLT, mobile and email MLC) list the default firm's clients of
-- the dates given (all when none is given: the screen sends the dates' empty text for the entire period), by the
-- date of their change when modified data is asked for. The screen takes no answer from them.
CREATE FUNCTION zensatro.write_export_file(p_folder varchar, p_file varchar, p_lines text[]) RETURNS void
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  EXECUTE format('COPY (SELECT unnest(%L::text[])) TO %L', coalesce(p_lines, '{}'), rtrim(p_folder, '/') || '/' || p_file);
END $$;
CREATE FUNCTION zensatro.taw_file_name(p_kind varchar, p_batch varchar) RETURNS varchar LANGUAGE sql AS $$
  SELECT p_kind || to_char(current_date, 'yyyymmdd') || '_'
    || CASE WHEN length(trim(p_batch)) < 2 THEN lpad(trim(p_batch), 2, '0') ELSE trim(p_batch) END || '.Dat'
$$;
CREATE FUNCTION zensatro.taw_clients(p_firm varchar, p_start varchar, p_end varchar, p_modified varchar)
RETURNS TABLE (n numeric, code varchar, firm varchar) LANGUAGE sql AS $$
  SELECT m.ncommonclientnumber, coalesce(l.cowncode, m.cclientcode), l.cfirmnumber
  FROM zensatro.tblclmast m JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
  WHERE l.cfirmnumber = p_firm
    AND (coalesce(trim(p_start), '') = '' OR CASE WHEN p_modified = '1' THEN coalesce(m.dmodifieddate, m.daccountopendon)
          ELSE m.daccountopendon END::date BETWEEN to_date(p_start, 'dd/mm/yyyy') AND to_date(p_end, 'dd/mm/yyyy'))
  ORDER BY 2
$$;

CREATE PROCEDURE zensatro.sp_ccmnorkomexpdata(idstartdate date, idenddate date, icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcfile varchar := 'IN_SCSI_CUSTOMER_GNS_' || to_char(current_date - 1, 'yyyymmdd') || '.dat';
  lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[m.cclientcode, m.cclientname, d.cpannumber, to_char(d.ddateofbirth, 'dd-mm-yyyy'),
      d.cmobilenumber, d.cemailid, to_char(m.daccountopendon, 'dd-mm-yyyy')]::text[], '|', '') ORDER BY m.cclientcode) INTO lines
  FROM zensatro.tblclmast m LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
  WHERE coalesce(m.dmodifieddate, m.daccountopendon)::date BETWEEN idstartdate AND idenddate
     OR m.daccountopendon::date BETWEEN idstartdate AND idenddate;
  PERFORM zensatro.write_export_file(icfiledirectory, lcfile, lines);
END $$;

CREATE PROCEDURE zensatro.sp_tawcbmfilegen(icfirmnumber varchar, icfinancialyear varchar,
    icfiledirectory varchar, icstartdate varchar, icenddate varchar, inmodified varchar, icloginname varchar,
    lcbatchno varchar, inboth varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[c.code, m.cclientname, d.cpannumber, a.caccountdesc, to_char(m.daccountopendon, 'dd-mm-yyyy'),
      m.cclientstatus]::text[], '|', '') ORDER BY c.code) INTO lines
  FROM zensatro.taw_clients(icfirmnumber, icstartdate, icenddate, inmodified) c
  JOIN zensatro.tblclmast m ON m.ncommonclientnumber = c.n
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = c.n
  LEFT JOIN zensatro.tblaccounttype a ON a.naccounttype = m.naccounttype;
  PERFORM zensatro.write_export_file(icfiledirectory, zensatro.taw_file_name('CBM', lcbatchno), lines);
END $$;
CREATE PROCEDURE zensatro.sp_tawcdpfilegen(icfirmnumber varchar, icfinancialyear varchar,
    icfiledirectory varchar, icstartdate varchar, icenddate varchar, inmodified varchar, icloginname varchar,
    lcbatchno varchar, inboth varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[c.code, b.cdpid, b.cbenificiaryaccount, b.cpoagiven]::text[], '|', '') ORDER BY c.code, b.cdpid) INTO lines
  FROM zensatro.taw_clients(icfirmnumber, icstartdate, icenddate, inmodified) c
  JOIN zensatro.tblldcldpbank b ON b.ncommonclientnumber = c.n AND b.cfirmnumber = c.firm
  WHERE coalesce(b.cbenificiaryaccount, '') <> '';
  PERFORM zensatro.write_export_file(icfiledirectory, zensatro.taw_file_name('CDP', lcbatchno), lines);
END $$;
CREATE PROCEDURE zensatro.sp_tawcltfilegen(icfirmnumber varchar, icfinancialyear varchar,
    icfiledirectory varchar, icstartdate varchar, icenddate varchar, inmodified varchar, icloginname varchar,
    lcbatchno varchar, inboth varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[c.code, d.cclientaddress1, d.cclientaddress2, d.cclientaddress3, d.cclientcity,
      d.cclientstate, d.cclientpin, d.cclientcountry]::text[], '|', '') ORDER BY c.code) INTO lines
  FROM zensatro.taw_clients(icfirmnumber, icstartdate, icenddate, inmodified) c
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = c.n;
  PERFORM zensatro.write_export_file(icfiledirectory, zensatro.taw_file_name('Clt', lcbatchno), lines);
END $$;
CREATE PROCEDURE zensatro.sp_tawmlcfilegen(icfirmnumber varchar, icfinancialyear varchar,
    icfiledirectory varchar, icstartdate varchar, icenddate varchar, inmodified varchar, icloginname varchar,
    lcbatchno varchar, inboth varchar, inentiredate numeric)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[c.code, d.cmobilenumber, d.cemailid]::text[], '|', '') ORDER BY c.code) INTO lines
  FROM zensatro.taw_clients(icfirmnumber, CASE WHEN inentiredate = 1 THEN '' ELSE icstartdate END, icenddate, '1') c
  JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = c.n
  WHERE coalesce(d.cmobilenumber, d.cemailid) IS NOT NULL;
  PERFORM zensatro.write_export_file(icfiledirectory, zensatro.taw_file_name('MLC', lcbatchno), lines);
END $$;
-- Closure lists the firm's accounts closed in the dates given (AccountClosure.csv, ','-separated), Suspension its
-- clients made inactive but not closed (CSS<date>_<batch number>.Dat), by the date of that change.
CREATE PROCEDURE zensatro.sp_accclosurefile(icfirmnumber varchar, icfiledirectory varchar, icfromdate varchar, ictodate varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[coalesce(l.cowncode, m.cclientcode), m.cclientname, d.cpannumber,
      to_char(c.ddateofclosure, 'dd-mm-yyyy')]::text[], ',', '') ORDER BY m.cclientcode) INTO lines
  FROM zensatro.tblldclcontactinfo c
  JOIN zensatro.tblclmast m ON m.ncommonclientnumber = c.ncommonclientnumber
  JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = c.ncommonclientnumber AND l.cfirmnumber = c.cfirmnumber
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = c.ncommonclientnumber
  WHERE c.cfirmnumber = icfirmnumber AND c.ddateofclosure IS NOT NULL
    AND (coalesce(trim(icfromdate), '') = '' OR c.ddateofclosure::date BETWEEN to_date(icfromdate, 'dd/mm/yyyy') AND to_date(ictodate, 'dd/mm/yyyy'));
  PERFORM zensatro.write_export_file(icfiledirectory, 'AccountClosure.csv', lines);
END $$;
CREATE PROCEDURE zensatro.sp_clientsuspension(icfirmnumber varchar, icfiledirectory varchar, icstartdate varchar, icenddate varchar,
    lcbatchno varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lines text[];
BEGIN
  SELECT array_agg(array_to_string(ARRAY[coalesce(l.cowncode, m.cclientcode), m.cclientname, d.cpannumber]::text[], '|', '')
      ORDER BY m.cclientcode) INTO lines
  FROM zensatro.tblldclcontactinfo c
  JOIN zensatro.tblclmast m ON m.ncommonclientnumber = c.ncommonclientnumber
  JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = c.ncommonclientnumber AND l.cfirmnumber = c.cfirmnumber
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = c.ncommonclientnumber
  WHERE c.cfirmnumber = icfirmnumber AND c.cactiveclient = 'N' AND c.ddateofclosure IS NULL
    AND (coalesce(trim(icstartdate), '') = '' OR coalesce(m.dmodifieddate, m.daccountopendon)::date
         BETWEEN to_date(icstartdate, 'dd/mm/yyyy') AND to_date(icenddate, 'dd/mm/yyyy'));
  PERFORM zensatro.write_export_file(icfiledirectory, 'CSS' || to_char(current_date, 'yyyymmdd') || '_' || trim(lcbatchno) || '.Dat', lines);
END $$;
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(1470, 'NK1470', 'DEEPA KULKARNI', current_date, 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber, cmobilenumber, cemailid, cclientaddress1, cclientcity, cclientpin)
VALUES (1470, 'ABCPK1470M', '9800001470', 'deepa@example.com', '12 MG ROAD', 'PUNE', '411001');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode) VALUES (1470, 'HO', '1', 'NK1470');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode, cdpid, cbenificiaryaccount, cpoagiven)
VALUES (1470, '1', 'HO', '12345678', '1234567800001470', 'N');
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(1473, 'CL1473', 'GOPAL VERMA', current_date, 1), (1474, 'SU1474', 'NISHA REDDY', current_date, 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber) VALUES (1473, 'ABCPV1473R'), (1474, 'ABCPR1474S');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode) VALUES
(1473, 'HO', '1', 'CL1473'), (1474, 'HO', '1', 'SU1474');
INSERT INTO zensatro.tblldclcontactinfo (ncommonclientnumber, cfirmnumber, cactiveclient, ddateofclosure) VALUES
(1473, '1', 'N', current_date), (1474, '1', 'N', NULL);

-- FATCA details export (frmFatcaDetailsExport): the screen sends by FTP its list of the ticked clients (client code~name~
-- a line, '99~' last) into the folder it passes; Sp_Fatcafileldccm writes the FATCA declaration of those of the firm into
-- the file named (or, for the attorney/guardian option, the day's ExportFatcaPoaGurdianFile), a line a client, its
-- fields '|'-separated, marks them exported (tblclmast.nfatcaexport) and lists the codes it can't export in
-- tbltempfatcaerror, which the screen shows; the answer counts the records exported.
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS nfatcaexport numeric DEFAULT 0;
CREATE TABLE zensatro.tbltempfatcaerror (cclientcode varchar(20), cerrordesc varchar(4000), cfirmnumber varchar(10),
    cexchange varchar(20));
CREATE PROCEDURE zensatro.sp_fatcafileldccm(OUT oresult varchar, icfirmnumber varchar, icfinancialyear varchar,
    inclientselection numeric, icimportfile varchar, icfiledirectory varchar, icsecuritiesfile varchar,
    inonlyunexported numeric, inentirebranch numeric, icbranchcode varchar, icstartclientcode varchar,
    icendclientcode varchar, inignoreinactiveclient numeric, inonlymodified numeric, icfatcapogurdianfag varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  codes varchar[];
  lines text[];
BEGIN
  DELETE FROM zensatro.tbltempfatcaerror;
  SELECT array_agg(btrim(f[1])) INTO codes
  FROM (SELECT string_to_array(array_to_string(l, ','), '~') AS f FROM zensatro.read_import_file(icfiledirectory, icimportfile) AS l) x
  WHERE btrim(f[1]) NOT IN ('', '99');
  SELECT array_agg(array_to_string(ARRAY[m.cclientcode, m.cclientname, d.cpannumber, f.ccountryofbirth, f.cplaceofbirth,
      f.ctaxresidence1, f.ctaxpayidnumber1, f.cidtype1, f.cfatcacategory, f.csourceofwealth]::text[], '|', '') ORDER BY m.cclientcode)
    INTO lines
  FROM zensatro.tblclmast m
  JOIN zensatro.tblccmclfatcadetails f ON f.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
  WHERE m.cclientcode = ANY (codes)
    AND (icfatcapogurdianfag = 'Y' OR EXISTS (SELECT 1 FROM zensatro.tblldcldetails l
         WHERE l.ncommonclientnumber = m.ncommonclientnumber AND l.cfirmnumber = icfirmnumber));
  INSERT INTO zensatro.tbltempfatcaerror (cclientcode, cerrordesc, cfirmnumber, cexchange)
  SELECT c, 'FATCA details not found', icfirmnumber, '' FROM unnest(codes) AS c
  WHERE NOT EXISTS (SELECT 1 FROM unnest(lines) AS x WHERE split_part(x, '|', 1) = c);
  PERFORM zensatro.write_export_file(icfiledirectory, CASE WHEN icfatcapogurdianfag = 'Y'
      THEN 'ExportFatcaPoaGurdianFile.' || to_char(current_date, 'ddmmyyyy') || '.txt' ELSE icsecuritiesfile END, lines);
  UPDATE zensatro.tblclmast SET nfatcaexport = 1 WHERE cclientcode IN (SELECT split_part(x, '|', 1) FROM unnest(lines) AS x);
  oresult := '99' || coalesce(array_length(lines, 1), 0) || ' Records Exported';
END $$;
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(1471, 'FT1471', 'SANJAY GUPTA', current_date, 1), (1472, 'FT1472', 'ALKA MISHRA', current_date, 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber) VALUES (1471, 'ABCPG1471N'), (1472, 'ABCPM1472P');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode) VALUES
(1471, 'HO', '1', 'FT1471'), (1472, 'HO', '1', 'FT1472');
INSERT INTO zensatro.tblldclcontactinfo (ncommonclientnumber, cfirmnumber, cactiveclient) VALUES (1471, '1', 'Y'), (1472, '1', 'Y');
INSERT INTO zensatro.tblldclcostinfo (ncommonclientnumber) VALUES (1471), (1472);
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) VALUES (1471, '1', 'HO'), (1472, '1', 'HO');
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder) VALUES (1471, 1), (1472, 1);
INSERT INTO zensatro.tblccmclfatcadetails (ncommonclientnumber, ccountryofbirth, cplaceofbirth, ctaxresidence1, ctaxpayidnumber1,
    cidtype1, cfatcacategory, csourceofwealth) VALUES
(1471, 'IN', 'DELHI', 'IN', 'ABCPG1471N', 'C', 'I', '01'), (1472, 'IN', 'AGRA', 'IN', 'ABCPM1472P', 'C', 'I', '02');

-- FATCA details export, XML option (the report and entity types chosen): the list the screen sends names each account
-- holder (code~holder type~: the own code or BO id with '1Holder'..'3Holder', 'NSDLGuardian', 'CDSLGuardian' or '3poa');
-- sp_exportfatcadetails writes them, with the FATCA declaration, into an XML file named after the list
-- (FATCAReport<its stamp>.xml) and answers its name after a '$' for the screen to fetch.
ALTER TABLE zensatro.tblccmkracldetails ADD COLUMN IF NOT EXISTS cacholdertypeflag varchar(4000),
    ADD COLUMN IF NOT EXISTS ccountryofresidenence varchar(4000), ADD COLUMN IF NOT EXISTS ctaxidentificationno varchar(4000),
    ADD COLUMN IF NOT EXISTS ctinissuingcountry varchar(4000);
ALTER TABLE zensatro.tblcdslclguardian ADD COLUMN IF NOT EXISTS cguardianaddress1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardianaddress2 varchar(4000), ADD COLUMN IF NOT EXISTS cguardianaddress3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardiancity varchar(4000), ADD COLUMN IF NOT EXISTS cguardiancountry varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardianpincode varchar(4000), ADD COLUMN IF NOT EXISTS cguardianstate varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardiantelephoneno varchar(4000);
ALTER TABLE zensatro.tblnsdlclguardian ADD COLUMN IF NOT EXISTS c1stguardiantelno varchar(4000),
    ADD COLUMN IF NOT EXISTS cgiardianpincode varchar(4000), ADD COLUMN IF NOT EXISTS cguardianaddress1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardianaddress2 varchar(4000), ADD COLUMN IF NOT EXISTS cguardianaddress3 varchar(4000),
    ADD COLUMN IF NOT EXISTS n1stguardianmobileno numeric;
ALTER TABLE zensatro.tblutispecific ADD COLUMN IF NOT EXISTS cpoaaddress1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoaaddress2 varchar(4000), ADD COLUMN IF NOT EXISTS cpoaaddress3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoacity varchar(4000), ADD COLUMN IF NOT EXISTS cpoacountry varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoamobile varchar(4000), ADD COLUMN IF NOT EXISTS cpoaname varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoapan varchar(4000), ADD COLUMN IF NOT EXISTS cpoapincode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoastate varchar(4000);
CREATE PROCEDURE zensatro.sp_exportfatcadetails(OUT oresult varchar, inclientselection numeric, icimportfile varchar,
    icfiledirectory varchar, icsecuritiesfile varchar, icfromdate varchar, ictodate varchar, inselectall varchar,
    icentitytype varchar, icreporttype varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcfile varchar := regexp_replace(icimportfile, '^FATCAClientList(.*)\.csv$', 'FATCAReport\1.xml');
  doc xml;
  n integer;
BEGIN
  DELETE FROM zensatro.tbltempfatcaerror;
  DROP TABLE IF EXISTS fatca_listed;
  CREATE TEMP TABLE fatca_listed ON COMMIT DROP AS
  SELECT btrim(f[1]) AS code, btrim(f[2]) AS ctype
  FROM (SELECT string_to_array(array_to_string(l, ','), '~') AS f FROM zensatro.read_import_file(icfiledirectory, icimportfile) AS l) x
  WHERE btrim(f[1]) NOT IN ('', '99');
  SELECT count(*), xmlelement(name "FATCA", xmlattributes(icreporttype AS "ReportType", icentitytype AS "EntityType"),
      xmlagg(xmlelement(name "Account", xmlforest(a.code AS "ClientCode", a.ctype AS "HolderType",
        CASE a.ctype WHEN 'NSDLGuardian' THEN ng.cguardianname WHEN 'CDSLGuardian' THEN cg.cguardianname
          WHEN '3poa' THEN u.cpoaname ELSE m.cclientname END AS "Name",
        CASE a.ctype WHEN 'CDSLGuardian' THEN cg.cguardianpannumber WHEN '3poa' THEN u.cpoapan
          WHEN 'NSDLGuardian' THEN NULL ELSE d.cpannumber END AS "PAN",
        f.ccountryofbirth AS "CountryOfBirth", f.cplaceofbirth AS "PlaceOfBirth", f.ctaxresidence1 AS "TaxResidence",
        f.ctaxpayidnumber1 AS "TIN")) ORDER BY a.code, a.ctype))
    INTO n, doc
  FROM fatca_listed a
  JOIN zensatro.tblclmast m ON m.ncommonclientnumber = (SELECT min(c.ncommonclientnumber) FROM zensatro.tblclmast c
       LEFT JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = c.ncommonclientnumber
       LEFT JOIN zensatro.tblcdslcldetails cd ON cd.ncommonclientnumber = c.ncommonclientnumber
       LEFT JOIN zensatro.tblnsdlcldetails nd ON nd.ncommonclientnumber = c.ncommonclientnumber
       WHERE a.code IN (l.cowncode, cd.cclientboid, nd.cclientboid))
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblccmclfatcadetails f ON f.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblnsdlclguardian ng ON ng.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblcdslclguardian cg ON cg.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblutispecific u ON u.ncommonclientnumber = m.ncommonclientnumber;
  INSERT INTO zensatro.tbltempfatcaerror (cclientcode, cerrordesc, cfirmnumber, cexchange)
  SELECT a.code, 'Client not found', '', '' FROM fatca_listed a
  WHERE NOT EXISTS (SELECT 1 FROM zensatro.tblldcldetails l WHERE l.cowncode = a.code)
    AND NOT EXISTS (SELECT 1 FROM zensatro.tblcdslcldetails c WHERE c.cclientboid = a.code)
    AND NOT EXISTS (SELECT 1 FROM zensatro.tblnsdlcldetails c WHERE c.cclientboid = a.code);
  PERFORM zensatro.write_export_file(icfiledirectory, lcfile, ARRAY['<?xml version="1.0" encoding="UTF-8"?>',
      coalesce(doc::text, '<FATCA/>')]);
  oresult := '99' || n || ' Records Exported$' || lcfile;
END $$;
UPDATE zensatro.tblccmkracldetails SET cacholdertypeflag = '02', centitycode = 'I' WHERE ncommonclientnumber IN (1471, 1472);
INSERT INTO zensatro.tblutispecific (ncommonclientnumber, cpoaname, cpoapan) VALUES (1471, 'RAJESH GUPTA', 'ABCPG1473Q');
INSERT INTO zensatro.tblccmclfatcapoagurdetails (ncommonclientnumber, ctype, ccountryofbirth, cplaceofbirth) VALUES
(1471, 'P', 'IN', 'DELHI');
