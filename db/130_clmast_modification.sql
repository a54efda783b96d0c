-- Client master modification: the KRA look-ups
-- that frmClmastModification's getdata reads for its request controls (nationality, occupation, marital status,
-- annual income) and the L&D relationship look-up it reads over CMLDLINK (schema ldbo).

CREATE TABLE zensatro.tblccmkranationality (cnationalitycode varchar(2) PRIMARY KEY, cnationalitydesc varchar(60));
INSERT INTO zensatro.tblccmkranationality (cnationalitycode, cnationalitydesc) VALUES ('01', 'Indian'), ('02', 'Others');

CREATE TABLE zensatro.tblccmkraoccupation (coccupationcode varchar(2) PRIMARY KEY, coccupationdesc varchar(60));
INSERT INTO zensatro.tblccmkraoccupation (coccupationcode, coccupationdesc)
VALUES ('01', 'Private Sector Service'), ('02', 'Public Sector'), ('03', 'Business'), ('04', 'Professional'),
       ('05', 'Retired'), ('06', 'Housewife'), ('07', 'Student'), ('99', 'Others');

CREATE TABLE zensatro.tblccmkramaritalstatus (cmaritalstatuscode varchar(2) PRIMARY KEY, cmaritalstatusdesc varchar(30));
INSERT INTO zensatro.tblccmkramaritalstatus (cmaritalstatuscode, cmaritalstatusdesc) VALUES ('01', 'Married'), ('02', 'Unmarried');

CREATE TABLE zensatro.tblccmkraannualincome (caicode varchar(2) PRIMARY KEY, caidesc varchar(60));
INSERT INTO zensatro.tblccmkraannualincome (caicode, caidesc)
VALUES ('01', 'Below 1 Lac'), ('02', '1-5 Lac'), ('03', '5-10 Lac'), ('04', '10-25 Lac'), ('05', '> 25 Lac');

CREATE TABLE ldbo.tblldrelationshiplookup (crelationshipdesc varchar(30) PRIMARY KEY);
INSERT INTO ldbo.tblldrelationshiplookup (crelationshipdesc) VALUES ('Self'), ('Spouse'), ('Father'), ('Mother'), ('Son'), ('Daughter');

-- The client's modification requests (PCR) as the screen lists, shows and saves them: a request (tblclupdate, with the
-- inward form it came on) holds one row per requested change (tblclupdaterequest: 3 address, 4 contact, 26 client
-- details, ...) with its status (A punched, B verified at branch, V verified at H.O., T updated in LD, R rejected,
-- X discarded), and the client's proposed details (tblcladdressupdated, tblcldetailsupdated); each save keeps the
-- changed fields of its changes file (tblpcrchangedetails, one entry a save, which frmPcrChangesDetails shows).
ALTER TABLE zensatro.tblparameter ADD COLUMN IF NOT EXISTS cdefaultdummy varchar(4000);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cmobilefamily varchar(4000),
    ADD COLUMN IF NOT EXISTS cemailfamily varchar(4000);
-- What a branch's new request starts from: the client master's KRA, trade settings and stock specific rows of the
-- client (its documents' master PAN, relationship and UCC services are columns of db/131's tblldcldocuments).
ALTER TABLE zensatro.tblccmkracldetails ADD COLUMN IF NOT EXISTS cgendercode varchar(4000),
    ADD COLUMN IF NOT EXISTS cnationalitycode varchar(4000), ADD COLUMN IF NOT EXISTS cnationalityothers varchar(4000),
    ADD COLUMN IF NOT EXISTS cmaritalstatuscode varchar(4000), ADD COLUMN IF NOT EXISTS coccupationcode varchar(4000),
    ADD COLUMN IF NOT EXISTS coccupationothers varchar(4000), ADD COLUMN IF NOT EXISTS cfatherorspouseprefix varchar(4000),
    ADD COLUMN IF NOT EXISTS cfatherspouseflag varchar(4000), ADD COLUMN IF NOT EXISTS cfatherhusbandname varchar(4000);
CREATE TABLE zensatro.tblldcltradessettings (ncommonclientnumber numeric, neconfirmation numeric);
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cgstno varchar(4000),
    ADD COLUMN IF NOT EXISTS cservicestate varchar(4000), ADD COLUMN IF NOT EXISTS cnameasperpan varchar(4000);
ALTER TABLE zensatro.tblstockspecific ADD COLUMN IF NOT EXISTS ckafflag varchar(4000),
    ADD COLUMN IF NOT EXISTS ckrastatus varchar(4000), ADD COLUMN IF NOT EXISTS dkradate date;
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cfamilyflag varchar(1);
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS cassigneddummyrecord varchar(4000),
    ADD COLUMN IF NOT EXISTS ccommonbranchcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cmothersmaidenname varchar(4000);
ALTER TABLE zensatro.tblclupdate ADD COLUMN IF NOT EXISTS dtrandate date, ADD COLUMN IF NOT EXISTS nserialno numeric,
    ADD COLUMN IF NOT EXISTS cusername varchar(4000);
ALTER TABLE zensatro.tblclupdaterequest ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000), ADD COLUMN IF NOT EXISTS cstatusflag varchar(1),
    ADD COLUMN IF NOT EXISTS cusername varchar(4000), ADD COLUMN IF NOT EXISTS crejectremark varchar(4000);
ALTER TABLE zensatro.tblcladdressupdated ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS caddressupdate varchar(1), ADD COLUMN IF NOT EXISTS ccorrosaddressflag varchar(1),
    ADD COLUMN IF NOT EXISTS ccorrosaddress1 varchar(4000), ADD COLUMN IF NOT EXISTS ccorrosaddress2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrosaddress3 varchar(4000), ADD COLUMN IF NOT EXISTS ccorroscountry varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrosstate varchar(4000), ADD COLUMN IF NOT EXISTS ccorroscity varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrospin varchar(4000), ADD COLUMN IF NOT EXISTS ccorrosproofcode varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrosproofrefid varchar(4000), ADD COLUMN IF NOT EXISTS dcorrosproofdate date,
    ADD COLUMN IF NOT EXISTS dcorrosexpirydate date, ADD COLUMN IF NOT EXISTS cpermaddressflag varchar(1),
    ADD COLUMN IF NOT EXISTS cpermaddress1 varchar(4000), ADD COLUMN IF NOT EXISTS cpermaddress2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cpermaddress3 varchar(4000), ADD COLUMN IF NOT EXISTS cpermcountry varchar(4000),
    ADD COLUMN IF NOT EXISTS cpermstate varchar(4000), ADD COLUMN IF NOT EXISTS cpermcity varchar(4000),
    ADD COLUMN IF NOT EXISTS cpermpin varchar(4000), ADD COLUMN IF NOT EXISTS cpermproofcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpermproofrefid varchar(4000), ADD COLUMN IF NOT EXISTS dpermproofdate date,
    ADD COLUMN IF NOT EXISTS dpermexpirydate date, ADD COLUMN IF NOT EXISTS ccontactupdate varchar(1),
    ADD COLUMN IF NOT EXISTS cofficenumber varchar(4000), ADD COLUMN IF NOT EXISTS cresnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cfaxnumber varchar(4000), ADD COLUMN IF NOT EXISTS cmobilenumber1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cemailaddresscc varchar(4000), ADD COLUMN IF NOT EXISTS cisdcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cdocsubmissioncode varchar(4000), ADD COLUMN IF NOT EXISTS cnameofpersondoingipv varchar(4000),
    ADD COLUMN IF NOT EXISTS cipvpersondesignation varchar(4000), ADD COLUMN IF NOT EXISTS corgpersonipv varchar(4000),
    ADD COLUMN IF NOT EXISTS cgendercode varchar(4000), ADD COLUMN IF NOT EXISTS cmobilerelation varchar(4000),
    ADD COLUMN IF NOT EXISTS cemailrelation varchar(4000), ADD COLUMN IF NOT EXISTS cnomobile varchar(1),
    ADD COLUMN IF NOT EXISTS cnoemail varchar(1), ADD COLUMN IF NOT EXISTS caddresspreferenceflag varchar(1),
    ADD COLUMN IF NOT EXISTS ckraflag varchar(1), ADD COLUMN IF NOT EXISTS cgstno varchar(4000),
    ADD COLUMN IF NOT EXISTS cservicestate varchar(4000), ADD COLUMN IF NOT EXISTS cmasterpancode varchar(4000),
    ADD COLUMN IF NOT EXISTS cmasterpanrelationship varchar(4000), ADD COLUMN IF NOT EXISTS cprefix varchar(4000),
    ADD COLUMN IF NOT EXISTS cnationalitycode varchar(4000), ADD COLUMN IF NOT EXISTS cnationalityothers varchar(4000),
    ADD COLUMN IF NOT EXISTS ddateofbirth date, ADD COLUMN IF NOT EXISTS cmaritalstatuscode varchar(4000),
    ADD COLUMN IF NOT EXISTS coccupationcode varchar(4000), ADD COLUMN IF NOT EXISTS coccupationothers varchar(4000),
    ADD COLUMN IF NOT EXISTS cfatherorspouseprefix varchar(4000), ADD COLUMN IF NOT EXISTS cfatherspouseflag varchar(4000),
    ADD COLUMN IF NOT EXISTS cfatherhusbandname varchar(4000), ADD COLUMN IF NOT EXISTS cmothersmaidenname varchar(4000),
    ADD COLUMN IF NOT EXISTS cfamilyflag varchar(1);
CREATE TABLE zensatro.tblcldetailsupdated (ntrannumber numeric, ncommonclientnumber numeric, cfirmnumber varchar(4000),
    neconfirmation numeric, cuccservicerequired varchar(4000), cfhfirstname varchar(4000), cfhmiddilename varchar(4000),
    cfhlastname varchar(4000), cpannumber varchar(4000), cpromotionalsmsflag varchar(1), cmargintradingflag varchar(1),
    csebi10000retain varchar(1), cnameasperpan varchar(4000), ckafflag varchar(4000), cstockkrastatus varchar(4000),
    cstockkradate date);
CREATE TABLE zensatro.tblpcrchangedetails (ntrannumber numeric, ncommonclientnumber numeric, nentrycount numeric,
    crequesttype varchar(4000), cfieldname varchar(4000), coldvalue varchar(4000), cnewvalue varchar(4000),
    nrequestno numeric, cusername varchar(4000), dmoddate timestamp DEFAULT now());

-- The fields of a changes file line (request|field|old value|new value|request number|) that the request keeps in
-- its proposed contact and address details, by the screen's field names.
CREATE TABLE zensatro.tblpcrchangefields (cfieldname varchar(100) PRIMARY KEY, ccolumn varchar(100));
INSERT INTO zensatro.tblpcrchangefields (cfieldname, ccolumn) VALUES ('Mobile Number', 'cmobilenumber'),
    ('Email Id', 'cemailaddress'), ('Office Number', 'cofficenumber'), ('Res Number', 'cresnumber'),
    ('Fax Number', 'cfaxnumber'), ('ISD Code', 'cisdcode'), ('Corr Address 1', 'ccorrosaddress1'),
    ('Corr Address 2', 'ccorrosaddress2'), ('Corr Address 3', 'ccorrosaddress3'), ('Corr City', 'ccorroscity'),
    ('Corr State', 'ccorrosstate'), ('Corr Country', 'ccorroscountry'), ('Corr Pin', 'ccorrospin'),
    ('Perm Address 1', 'cpermaddress1'), ('Perm Address 2', 'cpermaddress2'), ('Perm Address 3', 'cpermaddress3'),
    ('Perm City', 'cpermcity'), ('Perm State', 'cpermstate'), ('Perm Country', 'cpermcountry'), ('Perm Pin', 'cpermpin');

-- The database's output directory (Oracle's directory object CMOUTPUT), which the screen names to the procedure: the
-- import folder where its files arrive by FTP.
CREATE VIEW zensatro.dba_directories AS
  SELECT 'CMOUTPUT'::varchar AS directory_name, 'SYS'::varchar AS owner, value::varchar AS directory_path
  FROM public.v$parameter WHERE name = 'utl_file_dir';

CREATE SCHEMA pk_profilemodification;
GRANT USAGE ON SCHEMA pk_profilemodification TO dba;

-- SP_PROFILEUPDATE: a branch's new request (iuact I: the ticked changes of the client on its inward form, punched,
-- "A") or a request changed again (U); either way the changes file (imchangesfile in the import folder, where the
-- screen's FTP puts it) is kept as the request's next entry and its contact and address fields as the proposed
-- details. The other files (index, bank, DP, segment, cheque, user defined, KRA directors) are the screen's copies
-- for the back office and are not read here.
CREATE PROCEDURE pk_profilemodification.sp_profileupdate(OUT oresult varchar, iuact varchar, intrannumber numeric,
    icclientcode varchar, incommonclientnumber numeric, icfirmnumber varchar, icbankflag varchar, icdpflag varchar,
    icaddressflag varchar, iccontactflag varchar, icpoaflag varchar, icthirdpartyflag varchar,
    ictradeacclosureflag varchar, icdematacclosureflag varchar, icsegmentupdatedflag varchar, icdormantflag varchar,
    icexposureschemeflag varchar, icsmsflag varchar, icnominationflag varchar, icsignatureflag varchar,
    icpanflag varchar, icecontractflag varchar, icnamechangeflag varchar, iconlinedietflag varchar, icfiledir varchar,
    imfileparam varchar, imbankdetails varchar, imdpdetails varchar, imsegmentfile varchar, impoafile varchar,
    icbranchcode varchar, icidproofflag varchar, icdpnominationflag varchar, icdatepart varchar, icusername varchar,
    icauthorisationflag varchar, icannualincomeflag varchar, icdelinkingflag varchar, imchangesfile varchar,
    icdelinkremark varchar, icotherflag varchar, icproxyflag varchar, icclientdtflag varchar,
    icmargintradeflag varchar, icsebiretainflag varchar, icpromotionalsmsflag varchar, icmobiletrading varchar,
    icoditdiet varchar, icschemecode varchar, iccheckdetails varchar, imcheckdtfile varchar, inserialno numeric,
    icuserdefinedflag varchar, imuserdefindfile varchar, icadharupdateflag varchar, iccategorychangeflag varchar,
    icinternettradingflag varchar, iccoparcenerdetailsflag varchar, imkradirectorfile varchar,
    iclocatinchangeflagflag varchar)
LANGUAGE plpgsql AS $$
DECLARE
  tran numeric := intrannumber;
  entry numeric;
  flags varchar[] := ARRAY[icbankflag, icdpflag, icaddressflag, iccontactflag, ictradeacclosureflag,
    icsegmentupdatedflag, icnominationflag, iconlinedietflag, icauthorisationflag, icannualincomeflag, icotherflag,
    icproxyflag, icclientdtflag, icmargintradeflag, icsebiretainflag, icpromotionalsmsflag, icmobiletrading,
    icoditdiet, icschemecode, iccheckdetails, icuserdefinedflag, icadharupdateflag, iccategorychangeflag,
    iccoparcenerdetailsflag, icinternettradingflag, iclocatinchangeflagflag];
  types numeric[] := ARRAY[1, 2, 3, 4, 7, 8, 12, 16, 21, 22, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39];
  r text[];
  col varchar;
BEGIN
  IF iuact = 'I' THEN
    IF NOT ('Y' = ANY (flags)) THEN oresult := '01~Please select the request that you want to change'; RETURN; END IF;
    tran := (SELECT coalesce(max(ntrannumber), 0) + 1 FROM zensatro.tblclupdate);
    INSERT INTO zensatro.tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode,
        cfirmnumber, cbranchcode, cstatusflag, ccallconfirm, caddressflag, ccontactflag, cbankflag, cdpflag, csegmentflag,
        cnominationflag, dtrandate, nserialno, cusername)
    VALUES (tran, incommonclientnumber, 'PCR' || lpad(tran::text, 6, '0'), icclientcode, icclientcode, icfirmnumber,
        icbranchcode, 'A', 'P', icaddressflag, iccontactflag, icbankflag, icdpflag, icsegmentupdatedflag,
        icnominationflag, current_date, inserialno, icusername);
    INSERT INTO zensatro.tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, cfirmnumber, cbranchcode,
        cstatusflag, cusername)
    SELECT tran, incommonclientnumber, types[i], icfirmnumber, icbranchcode, 'A', icusername
    FROM generate_subscripts(flags, 1) AS i WHERE flags[i] = 'Y';
    -- the proposed details start as the client's own
    INSERT INTO zensatro.tblcladdressupdated (ntrannumber, ncommonclientnumber, cfirmnumber, cmobilenumber,
        cemailaddress, cofficenumber, cresnumber, cfaxnumber, cisdcode, ccorrosaddress1, ccorrosaddress2, ccorrosaddress3,
        ccorroscity, ccorrosstate, ccorroscountry, ccorrospin, cpermaddress1, cpermaddress2, cpermaddress3, cpermcity,
        cpermstate, cpermcountry, cpermpin, cgendercode, cprefix, ddateofbirth)
    SELECT tran, incommonclientnumber, icfirmnumber, cmobilenumber, cemailaddress, cofficenumber, cresnumber,
        cfaxnumber, cstdisdcode, ccorrosaddress1, ccorrosaddress2, ccorrosaddress3, ccorroscity, ccorrosstate,
        ccorroscountry, ccorrospin, cclientaddress1, cclientaddress2, cclientaddress3, cclientcity, cclientstate,
        cclientcountry, cclientpin, cgendercode, cprefix, ddateofbirth
    FROM zensatro.tblcldetails WHERE ncommonclientnumber = incommonclientnumber;
    INSERT INTO zensatro.tblcldetailsupdated (ntrannumber, ncommonclientnumber, cfirmnumber, cfhfirstname,
        cfhmiddilename, cfhlastname, cpannumber)
    SELECT tran, incommonclientnumber, icfirmnumber, cclientfirstname, cclientmiddlename, cclientlastname, cpannumber
    FROM zensatro.tblcldetails WHERE ncommonclientnumber = incommonclientnumber;
  ELSIF NOT EXISTS (SELECT 1 FROM zensatro.tblclupdate WHERE ntrannumber = tran AND ncommonclientnumber = incommonclientnumber) THEN
    oresult := '01~Request ' || coalesce(tran::text, '') || ' of this client is not found'; RETURN;
  ELSE
    UPDATE zensatro.tblclupdate SET cusername = icusername WHERE ntrannumber = tran;
  END IF;
  IF coalesce(imchangesfile, '') <> '' THEN
    entry := (SELECT coalesce(max(nentrycount), 0) + 1 FROM zensatro.tblpcrchangedetails WHERE ntrannumber = tran);
    FOR r IN SELECT string_to_array(array_to_string(l, ','), '|')
             FROM zensatro.read_import_file((SELECT directory_path FROM zensatro.dba_directories
                                             WHERE directory_name = upper(coalesce(nullif(icfiledir, ''), 'CMOUTPUT'))), imchangesfile) AS l LOOP
      CONTINUE WHEN coalesce(r[2], '') = '';
      INSERT INTO zensatro.tblpcrchangedetails (ntrannumber, ncommonclientnumber, nentrycount, crequesttype, cfieldname,
          coldvalue, cnewvalue, nrequestno, cusername)
      VALUES (tran, incommonclientnumber, entry, r[1], r[2], r[3], r[4], nullif(r[5], '')::numeric, icusername);
      col := (SELECT ccolumn FROM zensatro.tblpcrchangefields WHERE cfieldname = r[2]);
      IF col IS NOT NULL THEN
        EXECUTE format('UPDATE zensatro.tblcladdressupdated SET %I = $1 WHERE ntrannumber = $2', col) USING r[4], tran;
      END IF;
    END LOOP;
  END IF;
  oresult := '99~Request ' || tran || ' saved for client ' || coalesce(icclientcode, '');
END $$;

-- sp_RequestAcceptReject: a request's changes (all of them, or the one of inrequesttype) move to the status chosen
-- (B verified at branch, V verified at H.O., T updated, R rejected with its remark, X discarded with it), each
-- change audited; updated ("T"), the request's proposed contact (4) and address (3) become the client's.
CREATE PROCEDURE pk_profilemodification.sp_requestacceptreject(OUT oresult varchar, icstatus varchar,
    intrannumber numeric, incommonclientnumber numeric, icfirmnumber varchar, icbranchcode varchar,
    inrequesttype numeric, icrejectionreason varchar, iccallconfirm varchar, icusername varchar)
LANGUAGE plpgsql AS $$
DECLARE
  req varchar := CASE icstatus WHEN 'B' THEN 'verified at branch' WHEN 'V' THEN 'verified at H.O.'
    WHEN 'T' THEN 'updated' WHEN 'R' THEN 'rejected' WHEN 'X' THEN 'discarded' END;
BEGIN
  IF req IS NULL THEN oresult := '01~Please select Option'; RETURN; END IF;
  IF NOT EXISTS (SELECT 1 FROM zensatro.tblclupdaterequest WHERE ntrannumber = intrannumber
                 AND ncommonclientnumber = incommonclientnumber) THEN
    oresult := '01~Request ' || coalesce(intrannumber::text, '') || ' of this client is not found'; RETURN;
  END IF;
  INSERT INTO zensatro.tblclupdaterequestaudit (ntrannumber, ncommonclientnumber, nreqtype, oldcstatusflag,
      newcstatusflag, cusername, dmoddate, newcrejectionreason)
  SELECT ntrannumber, ncommonclientnumber, nreqtype, cstatusflag, icstatus, icusername, now(), icrejectionreason
  FROM zensatro.tblclupdaterequest WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber
    AND coalesce(inrequesttype, 0) IN (0, nreqtype);
  UPDATE zensatro.tblclupdaterequest SET cstatusflag = icstatus, cusername = icusername,
      crejectremark = CASE WHEN icstatus = 'R' THEN icrejectionreason ELSE crejectremark END,
      cdiscardremark = CASE WHEN icstatus = 'X' THEN icrejectionreason ELSE cdiscardremark END
  WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber AND coalesce(inrequesttype, 0) IN (0, nreqtype);
  INSERT INTO zensatro.tblclupdateaudit (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, oldcstatusflag,
      newcstatusflag, cusername, newcusername, dmoddate, oldcbranchcode)
  SELECT ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cstatusflag, icstatus, cusername, icusername,
      now(), cbranchcode
  FROM zensatro.tblclupdate WHERE ntrannumber = intrannumber;
  UPDATE zensatro.tblclupdate SET cstatusflag = icstatus, cusername = icusername WHERE ntrannumber = intrannumber;
  IF icstatus = 'T' THEN
    UPDATE zensatro.tblcldetails d SET cmobilenumber = u.cmobilenumber, cemailaddress = u.cemailaddress,
        cofficenumber = u.cofficenumber, cresnumber = u.cresnumber, cfaxnumber = u.cfaxnumber, cstdisdcode = u.cisdcode
    FROM zensatro.tblcladdressupdated u
    WHERE u.ntrannumber = intrannumber AND d.ncommonclientnumber = u.ncommonclientnumber
      AND EXISTS (SELECT 1 FROM zensatro.tblclupdaterequest WHERE ntrannumber = intrannumber AND nreqtype = 4);
    UPDATE zensatro.tblcldetails d SET ccorrosaddress1 = u.ccorrosaddress1, ccorrosaddress2 = u.ccorrosaddress2,
        ccorrosaddress3 = u.ccorrosaddress3, ccorroscity = u.ccorroscity, ccorrosstate = u.ccorrosstate,
        ccorroscountry = u.ccorroscountry, ccorrospin = u.ccorrospin, cclientaddress1 = u.cpermaddress1,
        cclientaddress2 = u.cpermaddress2, cclientaddress3 = u.cpermaddress3, cclientcity = u.cpermcity,
        cclientstate = u.cpermstate, cclientcountry = u.cpermcountry, cclientpin = u.cpermpin
    FROM zensatro.tblcladdressupdated u
    WHERE u.ntrannumber = intrannumber AND d.ncommonclientnumber = u.ncommonclientnumber
      AND EXISTS (SELECT 1 FROM zensatro.tblclupdaterequest WHERE ntrannumber = intrannumber AND nreqtype = 3);
  END IF;
  oresult := '99~Request ' || intrannumber || ' ' || req;
END $$;

-- Oracle's DECODE of a text to five numbers and a default (the family relation's number, as the client's contact shows it).
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 integer, s2 anyelement, r2 integer,
    s3 anyelement, r3 integer, s4 anyelement, r4 integer, s5 anyelement, r5 integer, otherwise integer) RETURNS integer
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4
    WHEN s5 THEN r5 ELSE otherwise END $$;
-- Oracle's DECODE with eleven and twelve search/result pairs and a default (the screen's request status names).
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text,
    s3 anyelement, r3 text, s4 anyelement, r4 text, s5 anyelement, r5 text, s6 anyelement, r6 text,
    s7 anyelement, r7 text, s8 anyelement, r8 text, s9 anyelement, r9 text, s10 anyelement, r10 text,
    s11 anyelement, r11 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4
    WHEN s5 THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7 WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10
    WHEN s11 THEN r11 ELSE otherwise END $$;
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text,
    s3 anyelement, r3 text, s4 anyelement, r4 text, s5 anyelement, r5 text, s6 anyelement, r6 text,
    s7 anyelement, r7 text, s8 anyelement, r8 text, s9 anyelement, r9 text, s10 anyelement, r10 text,
    s11 anyelement, r11 text, s12 anyelement, r12 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4
    WHEN s5 THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7 WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10
    WHEN s11 THEN r11 WHEN s12 THEN r12 ELSE otherwise END $$;

-- The scanned form and documents of each request option (its punch count: the latest scan counts), which the screen
-- shows on H.O.'s document tabs; the option numbers are placed and named by Oracle's DECODE with 23 pairs.
CREATE TABLE zensatro.tblclupdateimages (ntrannumber numeric, ncommonclientnumber numeric, cfirmnumber varchar(4000),
    noptionno numeric, npunchcount numeric, pimage bytea, bdocattached bytea, imagetype varchar(4000));
CREATE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 integer, s2 integer, r2 integer, s3 integer, r3 integer,
    s4 integer, r4 integer, s5 integer, r5 integer, s6 integer, r6 integer, s7 integer, r7 integer,
    s8 integer, r8 integer, s9 integer, r9 integer, s10 integer, r10 integer, s11 integer, r11 integer,
    s12 integer, r12 integer, s13 integer, r13 integer, s14 integer, r14 integer, s15 integer, r15 integer,
    s16 integer, r16 integer, s17 integer, r17 integer, s18 integer, r18 integer, s19 integer, r19 integer,
    s20 integer, r20 integer, s21 integer, r21 integer, s22 integer, r22 integer,
    s23 integer, r23 integer) RETURNS integer
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4
    WHEN s5 THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7 WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10
    WHEN s11 THEN r11 WHEN s12 THEN r12 WHEN s13 THEN r13 WHEN s14 THEN r14 WHEN s15 THEN r15 WHEN s16 THEN r16
    WHEN s17 THEN r17 WHEN s18 THEN r18 WHEN s19 THEN r19 WHEN s20 THEN r20 WHEN s21 THEN r21 WHEN s22 THEN r22
    WHEN s23 THEN r23 END $$;
CREATE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 text, s2 integer, r2 text, s3 integer, r3 text,
    s4 integer, r4 text, s5 integer, r5 text, s6 integer, r6 text, s7 integer, r7 text, s8 integer, r8 text,
    s9 integer, r9 text, s10 integer, r10 text, s11 integer, r11 text, s12 integer, r12 text, s13 integer, r13 text,
    s14 integer, r14 text, s15 integer, r15 text, s16 integer, r16 text, s17 integer, r17 text,
    s18 integer, r18 text, s19 integer, r19 text, s20 integer, r20 text, s21 integer, r21 text,
    s22 integer, r22 text, s23 integer, r23 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4
    WHEN s5 THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7 WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10
    WHEN s11 THEN r11 WHEN s12 THEN r12 WHEN s13 THEN r13 WHEN s14 THEN r14 WHEN s15 THEN r15 WHEN s16 THEN r16
    WHEN s17 THEN r17 WHEN s18 THEN r18 WHEN s19 THEN r19 WHEN s20 THEN r20 WHEN s21 THEN r21 WHEN s22 THEN r22
    WHEN s23 THEN r23 END $$;

-- Oracle's REPLACE of a number (its text) where a NULL replacement removes what is searched (LD_MobileCheck, as the
-- contact details' mobile number is left: the number less all its first digit's places).
CREATE FUNCTION zensatro.replace(n numeric, search text, replacement text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$ SELECT pg_catalog.replace(n::text, search, coalesce(replacement, '')) $$;

-- The request types the screen's boxes stand for (its stock fields, CSTOCKFIELDS, are the ones a branch may ask for).
ALTER TABLE zensatro.tblclrequestdesc ADD COLUMN IF NOT EXISTS cstockfields varchar(1);
INSERT INTO zensatro.tblclrequestdesc (nrequestno, crequestdesc, cconfirm, cstockfields) VALUES
(3, 'Address Details Request', 'N', 'Y'), (4, 'Contact Details Request', 'N', 'Y'), (26, 'Client Details Request', 'N', 'Y');
