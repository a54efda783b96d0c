-- UTI masters: the tables the screens read and the
-- procedures their Save and Delete and the bulk master picker (frmAddBulkMasters) call. Each procedure takes the
-- screen's arguments in the screen's order: the result text first (OUT: "99" and a message when done, "98Error..."
-- with the reason otherwise), then the mode ("I" add, "U" edit, "D" delete) and the record's fields.
-- The names a master's name must be one of (the F2 help lists those not yet taken) are the L&D and KRA lookups.

CREATE TABLE zensatro.tblutibankmast (nbankcode numeric(6) PRIMARY KEY, cbankname varchar(100) NOT NULL);
CREATE TABLE zensatro.tbluticitymast (ncitycode numeric(6) PRIMARY KEY, ccityname varchar(100) NOT NULL);
CREATE TABLE zensatro.tbluticountrymast (ncountrycode numeric(6) PRIMARY KEY, ccountryname varchar(100) NOT NULL);
CREATE TABLE zensatro.tblutioccupationmast (noccupationcode numeric(6) PRIMARY KEY, coccupationname varchar(100) NOT NULL);
CREATE TABLE zensatro.tblutistatemast (nstatecode numeric(6) PRIMARY KEY, cstatename varchar(100) NOT NULL);
CREATE TABLE zensatro.tblutitaxstatusmast (ntaxstatuscode numeric(6) PRIMARY KEY, ctaxstatusname varchar(100) NOT NULL,
  cpersonalstatuscode varchar(10));
CREATE TABLE zensatro.tblutisuspension (csuspensioncode varchar(10) PRIMARY KEY, creason varchar(100) NOT NULL,
  cactive char(1));
-- The city master's check that a code is free names the city table tblUticitymaster.
CREATE VIEW zensatro.tbluticitymaster AS SELECT * FROM zensatro.tbluticitymast;

-- The lookups the names come from: the L&D bank accounts and client categories, the KRA states, the CDSL occupations.
CREATE TABLE zensatro.bankaccts (fibsacct varchar(100) PRIMARY KEY, oowncode varchar(20), firmnumber varchar(10));
INSERT INTO zensatro.bankaccts (fibsacct, oowncode, firmnumber) VALUES ('HDFC', 'B01', '1'), ('AXIS', 'B02', '1'), ('CANARA', 'B03', '1');
CREATE TABLE zensatro.tbllducccategory (cucccategorycode varchar(10) PRIMARY KEY, cucccategorydesc varchar(100));
INSERT INTO zensatro.tbllducccategory (cucccategorycode, cucccategorydesc) VALUES ('01', 'INDIVIDUAL'), ('02', 'PARTNERSHIP'), ('03', 'HUF');
CREATE TABLE zensatro.tblccmkrastates (cstatecode varchar(10) PRIMARY KEY, cstatedesc varchar(100));
INSERT INTO zensatro.tblccmkrastates (cstatecode, cstatedesc) VALUES ('027', 'MAHARASHTRA'), ('029', 'KARNATAKA'), ('030', 'GOA');
INSERT INTO zensatro.tblccmkracountry (ccountrycode, ccountrydesc) VALUES ('US', 'United States'), ('SG', 'Singapore'), ('JP', 'Japan');
INSERT INTO zensatro.tblcitylookup (ccity) VALUES ('CHENNAI'), ('PUNE');
CREATE TABLE dpcdsl.tblcustomeroccupationlookup (ncustomeroccupation numeric, ccustomeroccupationtype varchar(50));
INSERT INTO dpcdsl.tblcustomeroccupationlookup (ncustomeroccupation, ccustomeroccupationtype) VALUES
(1, 'SERVICE'), (2, 'BUSINESS'), (3, 'PROFESSIONAL'), (4, 'STUDENT');

-- One numbered UTI master: add (the next code when the bulk picker leaves it empty), change or delete the row whose
-- code is p_code; a name is held once.
CREATE FUNCTION zensatro.save_uti_master(p_table text, p_codecol text, p_namecol text, p_uact varchar,
                                         p_code varchar, p_name varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE n integer; c numeric;
BEGIN
  c := nullif(trim(coalesce(p_code, '')), '')::numeric;
  IF upper(p_uact) = 'I' THEN
    IF c IS NULL THEN
      EXECUTE format('SELECT coalesce(max(%I), 0) + 1 FROM zensatro.%I', p_codecol, p_table) INTO c;
    END IF;
    EXECUTE format('SELECT count(*) FROM zensatro.%I WHERE %I = $1', p_table, p_codecol) INTO n USING c;
    IF n > 0 THEN RETURN '98Error: the code ' || c || ' already exists'; END IF;
    EXECUTE format('SELECT count(*) FROM zensatro.%I WHERE upper(trim(%I)) = upper(trim($1))', p_table, p_namecol) INTO n USING p_name;
    IF n > 0 THEN RETURN '98Error: the name ' || p_name || ' already exists'; END IF;
    EXECUTE format('INSERT INTO zensatro.%I (%I, %I) VALUES ($1, $2)', p_table, p_codecol, p_namecol) USING c, trim(p_name);
    RETURN '99Record Saved Successfully';
  END IF;
  IF c IS NULL THEN RETURN '98Error: the code is empty'; END IF;
  IF upper(p_uact) = 'U' THEN
    EXECUTE format('UPDATE zensatro.%I SET %I = $2 WHERE %I = $1', p_table, p_namecol, p_codecol) USING c, trim(p_name);
  ELSIF upper(p_uact) = 'D' THEN
    EXECUTE format('DELETE FROM zensatro.%I WHERE %I = $1', p_table, p_codecol) USING c;
  ELSE
    RETURN '98Error: unknown mode ' || coalesce(p_uact, '');
  END IF;
  GET DIAGNOSTICS n = ROW_COUNT;
  IF n = 0 THEN RETURN '98Error: the code ' || c || ' does not exist'; END IF;
  RETURN CASE WHEN upper(p_uact) = 'U' THEN '99Record Updated Successfully' ELSE '99Record Deleted Successfully' END;
END $$;

CREATE PROCEDURE zensatro.sp_utibankmast(OUT oresult varchar, IN iuact varchar, IN icbankcode varchar, IN icbankname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_uti_master('tblutibankmast', 'nbankcode', 'cbankname', iuact, icbankcode, icbankname);
END $$;

CREATE PROCEDURE zensatro.sp_uticitymast(OUT oresult varchar, IN iuact varchar, IN incitycode varchar, IN iccityname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_uti_master('tbluticitymast', 'ncitycode', 'ccityname', iuact, incitycode, iccityname);
END $$;

CREATE PROCEDURE zensatro.sp_uticountrymast(OUT oresult varchar, IN iuact varchar, IN incountrycode varchar, IN iccountryname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_uti_master('tbluticountrymast', 'ncountrycode', 'ccountryname', iuact, incountrycode, iccountryname);
END $$;

CREATE PROCEDURE zensatro.sp_utioccupationmast(OUT oresult varchar, IN iuact varchar, IN inoccupationcode varchar, IN icoccupationname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_uti_master('tblutioccupationmast', 'noccupationcode', 'coccupationname', iuact, inoccupationcode, icoccupationname);
END $$;

CREATE PROCEDURE zensatro.sp_utistatemast(OUT oresult varchar, IN iuact varchar, IN instatecode varchar, IN icstatename varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_uti_master('tblutistatemast', 'nstatecode', 'cstatename', iuact, instatecode, icstatename);
END $$;

CREATE PROCEDURE zensatro.sp_utitaxstatusmast(OUT oresult varchar, IN iuact varchar, IN intaxstatuscode varchar,
                                              IN ictaxstatusname varchar, IN icpersonalstatuscode varchar)
LANGUAGE plpgsql AS $$
DECLARE c numeric;
BEGIN
  oresult := zensatro.save_uti_master('tblutitaxstatusmast', 'ntaxstatuscode', 'ctaxstatusname', iuact, intaxstatuscode, ictaxstatusname);
  IF left(oresult, 2) = '99' AND upper(iuact) IN ('I', 'U') THEN
    c := nullif(trim(coalesce(intaxstatuscode, '')), '')::numeric;
    UPDATE zensatro.tblutitaxstatusmast SET cpersonalstatuscode = icpersonalstatuscode
     WHERE ntaxstatuscode = coalesce(c, (SELECT max(ntaxstatuscode) FROM zensatro.tblutitaxstatusmast));
  END IF;
END $$;

CREATE PROCEDURE zensatro.sp_utisuspensionmaster(OUT oresult varchar, IN iuact varchar, IN icsuspensioncode varchar,
                                                 IN icreason varchar, IN icactive varchar)
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  IF trim(coalesce(icsuspensioncode, '')) = '' THEN oresult := '98Error: the code is empty'; RETURN; END IF;
  IF upper(iuact) = 'I' THEN
    SELECT count(*) INTO n FROM zensatro.tblutisuspension WHERE trim(csuspensioncode) = trim(icsuspensioncode);
    IF n > 0 THEN oresult := '98Error: the code ' || icsuspensioncode || ' already exists'; RETURN; END IF;
    INSERT INTO zensatro.tblutisuspension (csuspensioncode, creason, cactive) VALUES (trim(icsuspensioncode), icreason, icactive);
    oresult := '99Record Saved Successfully'; RETURN;
  ELSIF upper(iuact) = 'U' THEN
    UPDATE zensatro.tblutisuspension SET creason = icreason, cactive = icactive WHERE trim(csuspensioncode) = trim(icsuspensioncode);
  ELSIF upper(iuact) = 'D' THEN
    DELETE FROM zensatro.tblutisuspension WHERE trim(csuspensioncode) = trim(icsuspensioncode);
  ELSE
    oresult := '98Error: unknown mode ' || coalesce(iuact, ''); RETURN;
  END IF;
  GET DIAGNOSTICS n = ROW_COUNT;
  IF n = 0 THEN oresult := '98Error: the code ' || icsuspensioncode || ' does not exist'; RETURN; END IF;
  oresult := CASE WHEN upper(iuact) = 'U' THEN '99Record Updated Successfully' ELSE '99Record Deleted Successfully' END;
END $$;

-- SIP details (frmSIPclientDetails): a new plan takes its reference number from SEQREFNUMBER; Browse and Find list
-- the saved plans.
CREATE SEQUENCE zensatro.seqrefnumber;
CREATE TABLE zensatro.tblsipclientdet (
  ncommonclientnumber numeric, nsiprefno numeric NOT NULL, cucccode varchar(20), csipstatus varchar(20),
  cclientname varchar(100), cbranchname varchar(60), cbranchregion varchar(60), dperiodfrom date, dperiodto date,
  ctriggerdate varchar(5), cfrequency varchar(20), cauthremark varchar(100), cauthuser varchar(30), ntenure numeric,
  cscripcode varchar(20), cscripname varchar(100), nquantity numeric);

-- RM master (FrmutiRmmaster): the relationship managers, with the L&D branches and zones their look-ups list;
-- the save takes the mode and the RM's fields (dates as dd-Mon-yyyy, empty when not given), the delete the same.
CREATE TABLE zensatro.tblrmutimaster (
  crmcode varchar(10) PRIMARY KEY, crmname varchar(100) NOT NULL, crmtype varchar(30), cpannumber varchar(10),
  cbranchname varchar(20), czone varchar(20), cdepartment varchar(60), djoiningdate date, dreleiveddate date);
CREATE TABLE zensatro.tblzonalmaster (czocode varchar(10) PRIMARY KEY, czoname varchar(60));
INSERT INTO zensatro.tblzonalmaster (czocode, czoname) VALUES ('WEST', 'West Zone'), ('SOUTH', 'South Zone');

CREATE PROCEDURE zensatro.sp_utirmmaster(OUT oresult varchar, IN icuact varchar, IN icrmcode varchar, IN icrmname varchar,
  IN icrmtype varchar, IN icpannumber varchar, IN icbranchname varchar, IN iczone varchar, IN icdepartment varchar,
  IN idjoiningdate varchar, IN idreleiveddate varchar)
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  IF trim(coalesce(icrmcode, '')) = '' THEN oresult := '98Error: the employee code is empty'; RETURN; END IF;
  IF upper(icuact) = 'I' THEN
    SELECT count(*) INTO n FROM zensatro.tblrmutimaster WHERE trim(crmcode) = trim(icrmcode);
    IF n > 0 THEN oresult := '98Error: the employee code ' || icrmcode || ' already exists'; RETURN; END IF;
    INSERT INTO zensatro.tblrmutimaster (crmcode, crmname, crmtype, cpannumber, cbranchname, czone, cdepartment, djoiningdate, dreleiveddate)
    VALUES (trim(icrmcode), icrmname, icrmtype, icpannumber, icbranchname, iczone, icdepartment,
            nullif(trim(idjoiningdate), '')::date, nullif(trim(idreleiveddate), '')::date);
    oresult := '99Record Saved Successfully'; RETURN;
  ELSIF upper(icuact) = 'U' THEN
    UPDATE zensatro.tblrmutimaster SET crmname = icrmname, crmtype = icrmtype, cpannumber = icpannumber, cbranchname = icbranchname,
           czone = iczone, cdepartment = icdepartment, djoiningdate = nullif(trim(idjoiningdate), '')::date,
           dreleiveddate = nullif(trim(idreleiveddate), '')::date
     WHERE trim(crmcode) = trim(icrmcode);
  ELSIF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblrmutimaster WHERE trim(crmcode) = trim(icrmcode);
  ELSE
    oresult := '98Error: unknown mode ' || coalesce(icuact, ''); RETURN;
  END IF;
  GET DIAGNOSTICS n = ROW_COUNT;
  IF n = 0 THEN oresult := '98Error: the employee code ' || icrmcode || ' does not exist'; RETURN; END IF;
  oresult := CASE WHEN upper(icuact) = 'U' THEN '99Record Updated Successfully' ELSE '99Record Deleted Successfully' END;
END $$;

CREATE PROCEDURE zensatro.sp_dramenormmaster(OUT oresult varchar, IN icuact varchar, IN icrmcode varchar, IN icrmname varchar,
  IN icrmtype varchar, IN icpannumber varchar, IN icbranchname varchar, IN iczone varchar, IN icdepartment varchar,
  IN idjoiningdate varchar, IN idreleiveddate varchar)
LANGUAGE plpgsql AS $$
BEGIN
  CALL zensatro.sp_utirmmaster(oresult, icuact, icrmcode, icrmname, icrmtype, icpannumber, icbranchname, iczone, icdepartment,
                               idjoiningdate, idreleiveddate);
END $$;

-- NACH registration entry (frmNachRegistrationEntry): the clients' NACH mandates that Browse lists and a client's
-- display reads.
CREATE TABLE zensatro.tblnachregentry (
  ncommonclientnumber numeric PRIMARY KEY, cucccode varchar(20), capplicantname varchar(100), cclientname varchar(100),
  cemailid varchar(100), ccontactno varchar(20), cbankacholdername varchar(100), cbankname varchar(100), cbankacno varchar(30),
  cbranchname varchar(100), cbankaccounttype varchar(10), cbankmicrcode varchar(20), crtgsname varchar(100), cumrn varchar(30),
  cutilitycode varchar(30), csponserbankcode varchar(20), namount numeric, dstartdate date, denddate date, cfrequency varchar(30),
  cdebittype varchar(30), crefno1 varchar(30), crefno2 varchar(30), cuntilcancel varchar(1), cnoofinstallment varchar(5),
  cifsccode varchar(20), cstatus varchar(20), cstatusremark varchar(100), dactivationdate date);

-- User Level Setting (frmUtiUserMenuRole): add (I), change (U) or delete (D) a UTI user: its tblutiuser row, which
-- waits for User Level Approval (capproved 'N'), and its login, locked (NOLOGIN) as the screen says.
CREATE PROCEDURE zensatro.sp_uticreateuser(OUT oresult varchar, icuact varchar, icuserid varchar, icpassword varchar,
    icusername varchar, icdepartment varchar, icuserlevel varchar, icgroupid varchar, icuserlock varchar,
    icuserbranch varchar, icuserbankid varchar, icuseremailid varchar, icloginstatus varchar, icuseridstatus varchar,
    icpwdexpire varchar, idinactivefrom varchar, idinactiveto varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcuser varchar := upper(trim(icuserid));
BEGIN
  IF coalesce(lcuser, '') = '' THEN oresult := '98User id cannot be empty'; RETURN; END IF;
  IF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblutiuser WHERE upper(cuserid) = lcuser;
    EXECUTE format('DROP ROLE IF EXISTS %I', lower(lcuser));
    oresult := '99User ' || lcuser || ' Deleted Successfully'; RETURN;
  END IF;
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblutiuser WHERE upper(cuserid) = lcuser) THEN
      oresult := '98User ' || lcuser || ' already exists'; RETURN;
    END IF;
    IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = lower(lcuser)) THEN
      EXECUTE format('CREATE ROLE %I LOGIN PASSWORD %L', lower(lcuser), lower(icpassword));
    END IF;
    INSERT INTO zensatro.tblutiuser (cuserid, capproved, ccreatedby, dcreateddate) VALUES (lcuser, 'N', session_user, current_date);
  ELSIF coalesce(trim(icpassword), '') <> '' THEN
    EXECUTE format('ALTER ROLE %I PASSWORD %L', lower(lcuser), lower(icpassword));
  END IF;
  EXECUTE format('ALTER ROLE %I %s', lower(lcuser), CASE WHEN icuserlock = 'Y' THEN 'NOLOGIN' ELSE 'LOGIN' END);
  UPDATE zensatro.tblutiuser SET cusername = icusername, cdepartment = icdepartment, cgroupid = icgroupid,
      cuserlock = icuserlock, cuserbranch = icuserbranch, cuserbankid = icuserbankid, cuseremailid = icuseremailid,
      cloginstatus = icloginstatus, cuseridstatus = icuseridstatus, cpswdexpired = icpwdexpire
  WHERE upper(cuserid) = lcuser;
  oresult := '99User ' || lcuser || ' Saved Successfully';
END $$;

-- The group (G), user level (U) and profile (P) approvals: the file (id|approve Y/N|reject Y/N|) that the screen
-- sends marks each waiting row approved (Y) or rejected (R).
CREATE PROCEDURE zensatro.sp_utiusergrpverify(OUT oresult varchar, icoption varchar, icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lctable varchar := CASE upper(icoption) WHEN 'G' THEN 'tblutigroup' WHEN 'U' THEN 'tblutiuser' WHEN 'P' THEN 'tblutioraprofile' END;
  lckey varchar := CASE upper(icoption) WHEN 'G' THEN 'cgroupid' WHEN 'U' THEN 'cuserid' WHEN 'P' THEN 'cprofileid' END;
  r text[];
  n integer := 0;
BEGIN
  IF lctable IS NULL THEN oresult := '98Unknown option ' || coalesce(icoption, ''); RETURN; END IF;
  FOR r IN SELECT string_to_array(line, '|')
           FROM regexp_split_to_table(replace(pg_read_file(rtrim(icfiledir, '/') || '/' || ltrim(icfilename, '/')), U&'\FEFF', ''), E'\r?\n') AS line
           WHERE replace(line, '|', '') <> '' LOOP
    IF r[2] = 'Y' OR r[3] = 'Y' THEN
      EXECUTE format('UPDATE zensatro.%I SET capproved = $1 WHERE %I = $2 AND capproved = ''N''', lctable, lckey)
        USING CASE WHEN r[2] = 'Y' THEN 'Y' ELSE 'R' END, trim(r[1]);
      n := n + 1;
    END IF;
  END LOOP;
  oresult := '99' || n || ' Record(s) Updated Successfully';
END $$;

-- The Oracle-style user profiles that User Profile Approval lists while they wait (capproved 'N'), with the limits
-- whose help texts CCMOracleProfile holds.
CREATE TABLE zensatro.tblutioraprofile (
  cprofileid varchar(30) PRIMARY KEY,
  cfaillogattempt varchar(20), cpwdlifetime varchar(20), cpwdreusetime varchar(20), cpwdreusemax varchar(20),
  cpwdlocktime varchar(20), cpwdgracetime varchar(20), nminpswlength numeric, cconcurrentsession varchar(1),
  capproved varchar(1));

-- The L&D client details that NACH registration and SIP details look a client up in (by its terminal id, the UCC
-- code): its mobile, e-mail, cheque print name and its DP bank with the bank's MICR, IFSC and RTGS name. The client
-- tables are also other screens' (db/122, db/124, db/129), hence IF NOT EXISTS.
CREATE TABLE IF NOT EXISTS zensatro.tblldclchqprdet (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldclchqprdet ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cchequeprintname varchar(4000);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS crocode varchar(4000);
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cemailaddress varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldcldpbank (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000), ADD COLUMN IF NOT EXISTS cbankcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankname varchar(4000), ADD COLUMN IF NOT EXISTS cbankaccountnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS nbankaccounttype integer, ADD COLUMN IF NOT EXISTS cbankmicrcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankbranchcode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldclbankdetails (ncommonclientnumber numeric, cfirmnumber varchar(4000),
    cbankcode varchar(4000), cbankname varchar(4000), cbankaccountnumber varchar(4000), cifsccode varchar(4000),
    cbranchcode varchar(4000), nbankaccounttype integer);
ALTER TABLE zensatro.tblldclbankdetails ADD COLUMN IF NOT EXISTS cbankmicrcode varchar(4000),
    ADD COLUMN IF NOT EXISTS crtgsname varchar(4000);

-- NACH registration's Save: the client of the UCC code (its L&D terminal id) gets (I) or changes (U) its mandate, or
-- loses it (D); a mandate saved as Verify is activated that day. Answers "99~" and the message, as the screen splits it.
CREATE PROCEDURE zensatro.sp_cmnachregistration(OUT oresult varchar, iuact varchar, icucccode varchar,
    icapplicantname varchar, icclientname varchar, icemailid varchar, iccontactno varchar, icbankacholdername varchar,
    icbankname varchar, icbankacno varchar, icbranchname varchar, icbankaccounttype varchar, icbankmicrcode varchar,
    icrtgsname varchar, icumrn varchar, icutilitycode varchar, icsponserbankcode varchar, inamount varchar,
    idstartdate varchar, idenddate varchar, icfrequency varchar, icdebittype varchar, icrefno1 varchar, icrefno2 varchar,
    icuntilcancel varchar, icnoofinstallment varchar, icifsccode varchar, icstatus varchar, icstatusremark varchar)
LANGUAGE plpgsql AS $$
DECLARE n numeric;
BEGIN
  SELECT max(ncommonclientnumber) INTO n FROM zensatro.tblldcldetails WHERE trim(cterminalid) = trim(icucccode);
  IF n IS NULL THEN oresult := '98UCC Code ' || coalesce(icucccode, '') || ' does not exist in LD'; RETURN; END IF;
  IF upper(iuact) = 'D' THEN
    DELETE FROM zensatro.tblnachregentry WHERE ncommonclientnumber = n;
    oresult := '99~NACH Registration Deleted Successfully'; RETURN;
  ELSIF upper(iuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblnachregentry WHERE ncommonclientnumber = n) THEN
      oresult := '98UCC Code Already Exist in database.'; RETURN;
    END IF;
    INSERT INTO zensatro.tblnachregentry (ncommonclientnumber) VALUES (n);
  END IF;
  UPDATE zensatro.tblnachregentry SET cucccode = trim(icucccode), capplicantname = icapplicantname,
      cclientname = icclientname, cemailid = icemailid, ccontactno = iccontactno, cbankacholdername = icbankacholdername,
      cbankname = icbankname, cbankacno = icbankacno, cbranchname = icbranchname, cbankaccounttype = icbankaccounttype,
      cbankmicrcode = icbankmicrcode, crtgsname = icrtgsname, cumrn = icumrn, cutilitycode = icutilitycode,
      csponserbankcode = icsponserbankcode, namount = nullif(trim(inamount), '')::numeric,
      dstartdate = to_date(nullif(trim(idstartdate), ''), 'DD/MM/YYYY'), denddate = to_date(nullif(trim(idenddate), ''), 'DD/MM/YYYY'),
      cfrequency = icfrequency, cdebittype = icdebittype, crefno1 = icrefno1, crefno2 = icrefno2, cuntilcancel = icuntilcancel,
      cnoofinstallment = icnoofinstallment, cifsccode = icifsccode, cstatus = icstatus, cstatusremark = icstatusremark,
      dactivationdate = CASE WHEN icstatus = 'Verify' THEN coalesce(dactivationdate, current_date) ELSE dactivationdate END
  WHERE ncommonclientnumber = n;
  oresult := '99~NACH Registration Saved Successfully';
END $$;

-- SIP details' Save: the plan (I new, U changed) with one row for each scrip of the file (code,name,quantity,) that
-- the screen sends by FTP to the output folder; a changed plan's rows are written again.
CREATE PROCEDURE zensatro.sp_sipclientdetails(OUT oresult varchar, iuact varchar, incommonclientnumber varchar,
    insiprefno numeric, icucccode varchar, icsipstatus varchar, icclientname varchar, icbranchname varchar,
    icbranchregion varchar, idperiodfrom varchar, idperiodto varchar, ictriggerdate varchar, icfrequency varchar,
    icauthremark varchar, icauthuser varchar, icfiledirectory varchar, icscriptfile varchar, intenure numeric)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  r text[];
  n integer := 0;
BEGIN
  IF coalesce(trim(icucccode), '') = '' THEN oresult := '98UCC Code cannot be blank'; RETURN; END IF;
  IF upper(iuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblsipclientdet WHERE nsiprefno = insiprefno) THEN
    oresult := '98SIP Ref No ' || insiprefno || ' already exists'; RETURN;
  END IF;
  DELETE FROM zensatro.tblsipclientdet WHERE nsiprefno = insiprefno;
  FOR r IN SELECT string_to_array(line, ',')
           FROM regexp_split_to_table(replace(pg_read_file(rtrim(icfiledirectory, '/') || '/' || ltrim(icscriptfile, '/')), U&'\FEFF', ''), E'\r?\n') AS line
           WHERE trim(split_part(line, ',', 1)) <> '' LOOP
    INSERT INTO zensatro.tblsipclientdet (ncommonclientnumber, nsiprefno, cucccode, csipstatus, cclientname, cbranchname,
        cbranchregion, dperiodfrom, dperiodto, ctriggerdate, cfrequency, cauthremark, cauthuser, ntenure, cscripcode,
        cscripname, nquantity)
    VALUES (nullif(trim(incommonclientnumber), '')::numeric, insiprefno, trim(icucccode), icsipstatus, icclientname,
        icbranchname, icbranchregion, to_date(nullif(trim(idperiodfrom), ''), 'DD/MM/YYYY'),
        to_date(nullif(trim(idperiodto), ''), 'DD/MM/YYYY'), ictriggerdate, icfrequency, icauthremark, icauthuser, intenure,
        trim(r[1]), trim(r[2]), nullif(trim(r[3]), '')::numeric);
    n := n + 1;
  END LOOP;
  IF n = 0 THEN oresult := '98Error: the plan has no scrip'; RETURN; END IF;
  oresult := '99SIP Ref No ' || coalesce(insiprefno::text, '') || CASE WHEN upper(iuact) = 'I' THEN ' Saved' ELSE ' Updated' END || ' Successfully';
END $$;

-- Remisier details (frmRemisierDetails): a remisier or authorised person with its branch head, parent branch, their
-- addresses and contacts, holidays, references, state, bank and branch settings; the save adds (I) or changes (U) it,
-- the delete (D) drops it.
CREATE TABLE zensatro.tblremisierbranchdet (
  cremisiercode varchar(20) PRIMARY KEY, coption varchar(30), cfirmnumber varchar(10), cbranchhead varchar(100),
  cparentbranch varchar(20), cremisiername varchar(100), cremisieraddline1 varchar(100), cremisieraddline2 varchar(100),
  cremisieraddline3 varchar(100), cremisierpincode varchar(10), cremisierphone1 varchar(20), cremisierphone2 varchar(20),
  cremisiermobileno varchar(20), cremisierfaxno varchar(20), cremisieremailid varchar(100), cparentaddline1 varchar(100),
  cparentaddline2 varchar(100), cparentaddline3 varchar(100), cparentpincode varchar(10), cparentphone1 varchar(20),
  cparentphone2 varchar(20), cparentmobileno varchar(20), cparentfaxno varchar(20), cparentemailid varchar(100),
  choliday1 varchar(30), choliday2 varchar(30), dstartdate date, cremisierref1 varchar(30), cremisierref2 varchar(30),
  cbranchref3 varchar(30), cbranchstampduty varchar(30), cstatename varchar(60), nremisiernumber numeric,
  cbankname varchar(100), cbankacno varchar(30), cbankmicrcode varchar(15), cifscrtgscd varchar(20),
  cbranchbackoffice varchar(30), cbranchzone varchar(30), cbranchregion varchar(30));

CREATE PROCEDURE zensatro.sp_remisierbranchdetails(OUT oresult varchar, icuact varchar, icoption varchar,
    icfirmnumber varchar, icremisiercode varchar, icbranchhead varchar, icparentbranch varchar, icremisiername varchar,
    icremisieraddline1 varchar, icremisieraddline2 varchar, icremisieraddline3 varchar, icremisierpincode varchar,
    icremisierphone1 varchar, icremisierphone2 varchar, icremisiermobileno varchar, icremisierfaxno varchar,
    icremisieremailid varchar, icparentaddline1 varchar, icparentaddline2 varchar, icparentaddline3 varchar,
    icparentpincode varchar, icparentphone1 varchar, icparentphone2 varchar, icparentmobileno varchar,
    icparentfaxno varchar, icparentemailid varchar, icholiday1 varchar, icholiday2 varchar, idstartdate varchar,
    icremisierref1 varchar, icremisierref2 varchar, icbranchref3 varchar, icbranchstampduty varchar,
    icstatename varchar, inremisiernumber varchar, icbankname varchar, icbankacno varchar, icbankmicrcode varchar,
    icifscrtgscd varchar, icbranchbackoffice varchar, icbranchzone varchar, icbranchregion varchar)
LANGUAGE plpgsql AS $$
DECLARE
  lccode varchar := trim(coalesce(icremisiercode, ''));
  lfound boolean;
BEGIN
  IF lccode = '' THEN oresult := '98Remisier Code Should Not Be Blank.'; RETURN; END IF;
  lfound := EXISTS (SELECT 1 FROM zensatro.tblremisierbranchdet WHERE cremisiercode = lccode);
  IF upper(icuact) = 'I' AND lfound THEN oresult := '98Remisier Code ' || lccode || ' already exists'; RETURN; END IF;
  IF upper(icuact) IN ('U', 'D') AND NOT lfound THEN oresult := '98Remisier Code ' || lccode || ' does not exist'; RETURN; END IF;
  DELETE FROM zensatro.tblremisierbranchdet WHERE cremisiercode = lccode;
  IF upper(icuact) = 'D' THEN oresult := '99Record Deleted Successfully'; RETURN; END IF;
  INSERT INTO zensatro.tblremisierbranchdet VALUES (lccode, icoption, icfirmnumber, icbranchhead, icparentbranch,
    icremisiername, icremisieraddline1, icremisieraddline2, icremisieraddline3, icremisierpincode, icremisierphone1,
    icremisierphone2, icremisiermobileno, icremisierfaxno, icremisieremailid, icparentaddline1, icparentaddline2,
    icparentaddline3, icparentpincode, icparentphone1, icparentphone2, icparentmobileno, icparentfaxno, icparentemailid,
    icholiday1, icholiday2, to_date(nullif(left(trim(idstartdate), 10), ''), 'DD/MM/YYYY'), icremisierref1,
    icremisierref2, icbranchref3, icbranchstampduty, icstatename, nullif(trim(inremisiernumber), '')::numeric,
    icbankname, icbankacno, icbankmicrcode, icifscrtgscd, icbranchbackoffice, icbranchzone, icbranchregion);
  oresult := CASE WHEN upper(icuact) = 'I' THEN '99Record Saved Successfully' ELSE '99Record Updated Successfully' END;
END $$;

-- Agent master (FrmAgentMaster): the agents with their permanent and correspondence addresses (cities and states of the
-- UTI masters), PAN, bank, the sales manager and RSM (employees of those grades) they are mapped to. Its new code is
-- the highest numeric one plus one, read with Oracle's one-argument TO_NUMBER; the state a user names must be one of
-- tblcmstates (db/117), which the screen reads with its number.
CREATE FUNCTION zensatro.to_number(text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$ SELECT trim($1)::numeric $$;
ALTER TABLE zensatro.tblcmstates ADD COLUMN IF NOT EXISTS nstatecode numeric;
CREATE TABLE zensatro.tblagent (
  cagentcode varchar(10) PRIMARY KEY, cagentfirstname varchar(50), cagentmiddlename varchar(50), cagentlastname varchar(50),
  cpermanentaddress1 varchar(100), cpermanentaddress2 varchar(100), cpermanentaddress3 varchar(100), cpermanentcity varchar(60),
  cpermanentstate varchar(60), cpermanentpincode varchar(10), cpermanentemailaddress varchar(100),
  ccorrespondenceaddress1 varchar(100), ccorrespondenceaddress2 varchar(100), ccorrespondenceaddress3 varchar(100),
  ccorrespondencecity varchar(60), ccorrespondencestate varchar(60), ccorrespondencepincode varchar(10),
  ccorrespondenceemail varchar(100), cpannumber varchar(10), caddressproof varchar(60), cmappedtosmcode varchar(10),
  cqualification varchar(60), dissuedate date, cbankname varchar(60), cbankbranch varchar(60), cbankaccountno varchar(30),
  caccounttype varchar(20), ctelnumber varchar(20), cmobilenumber varchar(20), ddateofbirth date, crsmcode varchar(10));

-- Adds (I), changes (U) or deletes (D) an agent; dates come as dd-Mon-yyyy, empty when not given.
CREATE PROCEDURE zensatro.sp_agent(OUT oresult varchar, iuact varchar, icagentcode varchar, icagentfirstname varchar,
    icagentmiddlename varchar, icagentlastname varchar, icpermanentaddress1 varchar, icpermanentaddress2 varchar,
    icpermanentaddress3 varchar, icpermanentcity varchar, icpermanentstate varchar, icpermanentpincode varchar,
    icpermanentemailaddress varchar, iccorrespondenceaddress1 varchar, iccorrespondenceaddress2 varchar,
    iccorrespondenceaddress3 varchar, iccorrespondencecity varchar, iccorrespondencestate varchar,
    iccorrespondencepincode varchar, iccorrespondenceemail varchar, icpannumber varchar, icaddressproof varchar,
    icmappedtosmcode varchar, icqualification varchar, idissuedate varchar, icbankname varchar, icbankbranch varchar,
    icbankaccountno varchar, icaccounttype varchar, ictelnumber varchar, icmobilenumber varchar, iddateofbirth varchar,
    icrsmcode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  lccode varchar := trim(coalesce(icagentcode, ''));
  lfound boolean;
BEGIN
  IF lccode = '' THEN oresult := '98Agent Code cannot be blank'; RETURN; END IF;
  lfound := EXISTS (SELECT 1 FROM zensatro.tblagent WHERE cagentcode = lccode);
  IF upper(iuact) = 'I' AND lfound THEN oresult := '98Agent Code ' || lccode || ' already exists'; RETURN; END IF;
  IF upper(iuact) <> 'I' AND NOT lfound THEN oresult := '98Agent Code ' || lccode || ' does not exist'; RETURN; END IF;
  DELETE FROM zensatro.tblagent WHERE cagentcode = lccode;
  IF upper(iuact) = 'D' THEN oresult := '99Record Deleted Successfully'; RETURN; END IF;
  INSERT INTO zensatro.tblagent VALUES (lccode, icagentfirstname, icagentmiddlename, icagentlastname, icpermanentaddress1,
    icpermanentaddress2, icpermanentaddress3, icpermanentcity, icpermanentstate, icpermanentpincode, icpermanentemailaddress,
    iccorrespondenceaddress1, iccorrespondenceaddress2, iccorrespondenceaddress3, iccorrespondencecity, iccorrespondencestate,
    iccorrespondencepincode, iccorrespondenceemail, icpannumber, icaddressproof, icmappedtosmcode, icqualification,
    to_date(nullif(trim(idissuedate), ''), 'DD-Mon-YYYY'), icbankname, icbankbranch, icbankaccountno, icaccounttype,
    ictelnumber, icmobilenumber, to_date(nullif(trim(iddateofbirth), ''), 'DD-Mon-YYYY'), icrsmcode);
  oresult := CASE WHEN upper(iuact) = 'I' THEN '99Record Saved Successfully' ELSE '99Record Updated Successfully' END;
END $$;
