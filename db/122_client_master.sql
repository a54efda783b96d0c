-- Client master: the NSDL accounts migrated
-- from another depository system that View NSDL MultiDP Record (frmShowMultiDPNSDL) shows and corrects, the
-- NSDL depository's lookups it joins over CMNSDLLINK (schema dpnsdl), and the procedure its Save calls.

-- One migrated NSDL account: the fields of the migration record as they came in (cimp_values1 ...
-- cimp_values95, by position), its dates and flags.
CREATE TABLE zensatro.tblnsdlmigration (
    cdpid varchar(8),
    ddateofbirth date, dopeningdate date, dclosingdate date, drbidate date, dminnomdob date,
    ddobsecondholder date, ddobthirdholder date,
    cbsda varchar(1), crgess varchar(1), cautopledgeindicator varchar(1), cestatementflag varchar(1),
    cemailidfamilyflag varchar(1), cmobilenumberfamilyflag varchar(1), csaral varchar(1),
    cproofofaddresssubmitted varchar(1), cpositiveconfirmation varchar(1), cfirstholderreceiveannualrpt varchar(1),
    csecondholderreceiveannualrpt varchar(1), cthirdholderreceiveannualrpt varchar(1),
    cshemailidfamilyflag varchar(1), cshmobilenumberfamilyflag varchar(1),
    cthemailidfamilyflag varchar(1), cthmobilenumberfamilyflag varchar(1),
    cmodificationclosurereason varchar(10)
);
DO $$
BEGIN
  FOR i IN 1..95 LOOP
    EXECUTE format('ALTER TABLE zensatro.tblnsdlmigration ADD COLUMN cimp_values%s varchar(200)', i);
  END LOOP;
END $$;

CREATE TABLE dpnsdl.tbldpstatuslookup (cdpstatus varchar(2), cdpstatusdescription varchar(50));
CREATE TABLE dpnsdl.tblcustomeroccupationlookup (ncustomeroccupation numeric, ccustomeroccupationtype varchar(50));
CREATE TABLE dpnsdl.tblcustomerstatuslookup (ncustomerstatuscode varchar(2), ccustomerstatus varchar(50));
CREATE TABLE dpnsdl.tblcustomersubstatuslookup (ncustomerstatuscode varchar(2), ncustomersubstatuscode varchar(4),
    ccustomerstatus varchar(50));
CREATE TABLE dpnsdl.tblcustomercategorylookup (ncustomercategorycode varchar(2), ccustomercategory varchar(50));
CREATE TABLE dpnsdl.tblbankaccounttypelookup (nbankaccounttype numeric, cbankaccounttypedesc varchar(50));

INSERT INTO dpnsdl.tbldpstatuslookup (cdpstatus, cdpstatusdescription) VALUES ('A', 'Active'), ('C', 'Closed');
INSERT INTO dpnsdl.tblcustomeroccupationlookup (ncustomeroccupation, ccustomeroccupationtype) VALUES (1, 'Service'), (2, 'Business');
INSERT INTO dpnsdl.tblcustomerstatuslookup (ncustomerstatuscode, ccustomerstatus) VALUES ('1', 'Resident'), ('2', 'NRI');
INSERT INTO dpnsdl.tblcustomersubstatuslookup (ncustomerstatuscode, ncustomersubstatuscode, ccustomerstatus)
VALUES ('1', '1', 'Ordinary'), ('2', '21', 'Repatriable');
INSERT INTO dpnsdl.tblcustomercategorylookup (ncustomercategorycode, ccustomercategory) VALUES ('1', 'Beneficial Owner');
INSERT INTO dpnsdl.tblbankaccounttypelookup (nbankaccounttype, cbankaccounttypedesc) VALUES (10, 'Savings'), (11, 'Current');

-- Two migrated accounts (positions: 1 batch, 2 record number, 3 branch, 4 client id, 5 status, 6 sub-status,
-- 7 short name, 8 category, 9 occupation, 10 name, 13-17 address and pin, 28 PAN, 43 bank account type,
-- 44 bank name, 55 DP status, 74 bank account number, 75 e-mail, 76 mobile).
INSERT INTO zensatro.tblnsdlmigration (cdpid, ddateofbirth, dopeningdate, cimp_values1, cimp_values2, cimp_values3,
    cimp_values4, cimp_values5, cimp_values6, cimp_values7, cimp_values8, cimp_values9, cimp_values10,
    cimp_values13, cimp_values14, cimp_values16, cimp_values17, cimp_values28, cimp_values43, cimp_values44,
    cimp_values55, cimp_values74, cimp_values75, cimp_values76, cmodificationclosurereason)
VALUES ('IN300001', '1980-05-01', '2020-01-15', 'B1', '1', 'HO', '10000001', '1', '1', 'ASHAR', '1', '1',
        'ASHA RAO', '12 MG ROAD', 'FORT', 'MUMBAI', '400001', 'ABCPR1234A', '10', 'STATE BANK', 'A', '1234567890',
        'asha@example.com', '9800000001', '0'),
       ('IN300001', '1975-11-20', '2019-06-01', 'B1', '2', 'HO', '10000002', '2', '21', 'VIKRAMS', '1', '2',
        'VIKRAM SETH', '4 PARK STREET', '', 'KOLKATA', '700016', 'ABCPS5678B', '11', 'CANARA BANK', 'A', '5550001111',
        'vikram@example.com', '9800000002', '0');

-- frmShowMultiDPNSDL's Save: the corrected record (fields at the positions of the migration record, each
-- ending in "|", then a line "|||||") was sent by FTP into the import folder; its fields that the screen
-- shows at the same position go back into the account's row. Answers "99" and a message when done.
CREATE PROCEDURE zensatro.sp_savensdlmultidp(OUT oresult varchar, icrecordno varchar, icclientboid varchar,
    icfilename varchar, icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  f text[];
  n int;
BEGIN
  f := string_to_array(split_part(pg_read_file(rtrim(icfiledirectory, '/') || '/' || icfilename), E'\n', 1), '|');
  IF NOT EXISTS (SELECT 1 FROM zensatro.tblnsdlmigration WHERE cimp_values4 = icclientboid AND cimp_values2 = icrecordno) THEN
    oresult := '01No migrated record ' || coalesce(icrecordno, '') || ' for client ' || coalesce(icclientboid, ''); RETURN;
  END IF;
  FOREACH n IN ARRAY ARRAY[3, 5, 6, 7, 8, 9, 10, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 27, 29, 30,
      31, 32, 34, 35, 36, 37, 38, 39, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 53, 54, 56, 59, 60, 61, 62, 63, 64, 65, 66,
      74, 75, 76, 78, 80, 83, 86, 88, 90, 91, 93, 95] LOOP
    EXECUTE format('UPDATE zensatro.tblnsdlmigration SET cimp_values%s = $1 WHERE cimp_values4 = $2 AND cimp_values2 = $3', n)
      USING f[n], icclientboid, icrecordno;
  END LOOP;
  oresult := '99Record of client ' || icclientboid || ' Saved Successfully';
END $$;

-- The depository master the client master's load reads for the client's depository role (dpm_satacc_ind: Y, B or
-- BSDL make it BSDL, NSDL marks an NSDL client); no depository is set up here.
CREATE TABLE zensatro.dp_mstr (dpm_id numeric, dpm_cd varchar(20), dpm_satacc_ind varchar(4), dpm_deleted_ind numeric);

-- The client master's Save and Delete (FrmClientMaster_New.Save.vb): a client is kept in the client tables the client
-- reports read (db/129 may define them too, hence IF NOT EXISTS), one row in each by the common client number; its
-- KRA and FATCA fields go with its general ones.
CREATE TABLE IF NOT EXISTS zensatro.tblclmast (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS cclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientname varchar(4000), ADD COLUMN IF NOT EXISTS daccountopendon date,
    ADD COLUMN IF NOT EXISTS naccounttype integer, ADD COLUMN IF NOT EXISTS cclientstatus varchar(1),
    ADD COLUMN IF NOT EXISTS cmaker varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cfirstname varchar(4000),
    ADD COLUMN IF NOT EXISTS cmiddlename varchar(4000), ADD COLUMN IF NOT EXISTS clastname varchar(4000),
    ADD COLUMN IF NOT EXISTS cpannumber varchar(4000), ADD COLUMN IF NOT EXISTS cmobilenumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cemailid varchar(4000), ADD COLUMN IF NOT EXISTS ckraapplno varchar(4000),
    ADD COLUMN IF NOT EXISTS cipvempcode varchar(4000), ADD COLUMN IF NOT EXISTS cplaceofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxpayerid varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000), ADD COLUMN IF NOT EXISTS cfamilycode varchar(4000),
    ADD COLUMN IF NOT EXISTS cowncode varchar(4000), ADD COLUMN IF NOT EXISTS cterminalid varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblcdslcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientboid varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000);

-- The rows of the client's grids that the save keeps: the L&D tab's segments and jobbing brokerage schemes, and the
-- other firms it trades under (the multi-firm tab).
CREATE TABLE zensatro.tblldclsegment (ncommonclientnumber numeric, cexchange varchar(20), csegment varchar(40),
    cstatus varchar(10));
CREATE TABLE zensatro.tblldclbrokerage (ncommonclientnumber numeric, cexchange varchar(20), cbrokeragecode varchar(20));
CREATE TABLE zensatro.tblclmultifirm (ncommonclientnumber numeric, cfirmname varchar(100), cclientcode varchar(20));
-- The L&D tab's delivery (D), turnover (T), extra charge (E) and carry forward (C) brokerage rows, under its grids'
-- fields: exchange, book type, brokerage or charge code, valid upto, group code.
CREATE TABLE zensatro.tblldclbrokcharges (ncommonclientnumber numeric, ckind varchar(1), cexchcode varchar(20),
    cbooktype varchar(20), brokcode varchar(20), dvalidupto date, cgroupcode varchar(20));
-- The L&D tab's bank and DP grids are kept under the client's firm in the client tables the reports and the
-- modification screens read (tblldclbankdetails, tblldcldpdetails: db/127 and db/129 define them), its exchange
-- related settings and exchange base grids under the columns the form's empty grids take (FrmClientMaster_New.84).
CREATE TABLE zensatro.tblldclexchsettings (ncommonclientnumber numeric, exchange varchar(20), exchsubbrokercode varchar(20),
    exchsubbrokername varchar(100), refisproclient varchar(1), refbank varchar(100), refbankbrandnm varchar(100),
    refbankacct varchar(30), refexposure varchar(20), refobctm varchar(20), refamount varchar(20));
CREATE TABLE zensatro.tblldclexchbase (ncommonclientnumber numeric, exchange varchar(20), exchsegment varchar(40),
    basesubbrokercode varchar(20), basesubbrokername varchar(100), basestartdate date, baseaadharlinking varchar(1),
    baseclientid varchar(20));
-- Its commodity items grid, under the columns of the commodity modification's designer (frmCommodityDetMod.3), in the
-- table that screen reads.
CREATE TABLE zensatro.tblldclcommodityitems (ncommonclientnumber numeric, cexchange varchar(10), ccommodityitem varchar(100),
    cflag varchar(1));

-- New adds a client under the next common client number, unless its code is another client's; Mod changes the
-- client of that code. Answers "99" and a message when done, else "01" and the refusal.
CREATE PROCEDURE zensatro.sp_saveclientmaster(OUT oresult varchar, icmode varchar, icclientcode varchar,
    icaccounttype varchar, icfirstname varchar, icmiddlename varchar, iclastname varchar, icpan varchar,
    icmobile varchar, icemail varchar, ickraapplno varchar, icipvempcode varchar, icplaceofbirth varchar,
    ictaxpayerid varchar, icfirmnumber varchar, icbranchcode varchar, icfamilycode varchar,
    icowncode varchar, icterminalid varchar, iccdslbranch varchar, iccdslboid varchar, icnsdlbranch varchar,
    icuser varchar, icsegments varchar, icbrokerage varchar, icfirms varchar, icdelivery varchar,
    icturnover varchar, icextra varchar, iccarryforward varchar, icbanks varchar, icdps varchar,
    icexchsettings varchar, icexchbase varchar, iccommodities varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  n numeric;
  lcname varchar := trim(regexp_replace(concat_ws(' ', icfirstname, icmiddlename, iclastname), ' +', ' ', 'g'));
BEGIN
  SELECT ncommonclientnumber INTO n FROM zensatro.tblclmast WHERE upper(cclientcode) = upper(icclientcode);
  IF icmode = 'New' THEN
    IF n IS NOT NULL THEN oresult := '01Client Already Present'; RETURN; END IF;
    SELECT coalesce(max(ncommonclientnumber), 0) + 1 INTO n FROM zensatro.tblclmast;
    INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode) VALUES (n, icclientcode);
    INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (n);
    INSERT INTO zensatro.tblldcldetails (ncommonclientnumber) VALUES (n);
    INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber) VALUES (n);
    INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber) VALUES (n);
    UPDATE zensatro.tblclmast SET daccountopendon = current_date, cclientstatus = 'A', cmaker = icuser
      WHERE ncommonclientnumber = n;
  ELSIF n IS NULL THEN
    oresult := '01No client of code ' || coalesce(icclientcode, ''); RETURN;
  END IF;
  UPDATE zensatro.tblclmast SET cclientname = lcname, naccounttype = nullif(icaccounttype, '')::integer WHERE ncommonclientnumber = n;
  UPDATE zensatro.tblcldetails SET cfirstname = icfirstname, cmiddlename = icmiddlename, clastname = iclastname,
    cpannumber = icpan, cmobilenumber = icmobile, cemailid = icemail, ckraapplno = ickraapplno,
    cipvempcode = icipvempcode, cplaceofbirth = icplaceofbirth, ctaxpayerid = ictaxpayerid WHERE ncommonclientnumber = n;
  UPDATE zensatro.tblldcldetails SET cfirmnumber = icfirmnumber, cbranchcode = icbranchcode,
    cfamilycode = icfamilycode, cowncode = icowncode, cterminalid = icterminalid WHERE ncommonclientnumber = n;
  UPDATE zensatro.tblcdslcldetails SET cbranchcode = iccdslbranch, cclientboid = iccdslboid WHERE ncommonclientnumber = n;
  UPDATE zensatro.tblnsdlcldetails SET cbranchcode = icnsdlbranch WHERE ncommonclientnumber = n;
  -- Each grid comes as its rows, one a line, its cells split by tabs; its rows replace the ones kept.
  DELETE FROM zensatro.tblldclsegment WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclsegment (ncommonclientnumber, cexchange, csegment, cstatus)
    SELECT n, split_part(r, E'\t', 1), split_part(r, E'\t', 2), split_part(r, E'\t', 3)
    FROM unnest(string_to_array(icsegments, E'\n')) r WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldclbrokerage WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclbrokerage (ncommonclientnumber, cexchange, cbrokeragecode)
    SELECT n, split_part(r, E'\t', 1), split_part(r, E'\t', 2)
    FROM unnest(string_to_array(icbrokerage, E'\n')) r WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblclmultifirm WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblclmultifirm (ncommonclientnumber, cfirmname, cclientcode)
    SELECT n, split_part(r, E'\t', 1), split_part(r, E'\t', 2)
    FROM unnest(string_to_array(icfirms, E'\n')) r WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldclbrokcharges WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclbrokcharges (ncommonclientnumber, ckind, cexchcode, cbooktype, brokcode, dvalidupto, cgroupcode)
    SELECT n, g.k, split_part(r, E'\t', 1), split_part(r, E'\t', 2), split_part(r, E'\t', 3),
           nullif(split_part(r, E'\t', 4), '')::date, split_part(r, E'\t', 5)
    FROM (VALUES ('D', icdelivery), ('T', icturnover), ('E', icextra), ('C', iccarryforward)) g(k, rs),
         unnest(string_to_array(g.rs, E'\n')) r WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldclbankdetails WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber,
      nbankaccounttype, cifsccode, cbankmicrcode, crtgsname, cpoagiven, nproductcode, cdefaultmode)
    SELECT n, icfirmnumber, c[1], c[2], c[3], nullif(c[4], '')::integer, c[5], c[6], c[7], c[8], nullif(c[9], '')::numeric, c[10]
    FROM unnest(string_to_array(icbanks, E'\n')) r, string_to_array(r, E'\t') c WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldcldpdetails WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldcldpdetails (ncommonclientnumber, cfirmnumber, cdpcode, cdpid, cbenificiaryaccount, cexchangecode,
      cbenaccount, cpoagiven, crestrict, nproductioncode, cmarginbenifit, cdefault)
    SELECT n, icfirmnumber, c[1], c[2], c[3], c[4], c[5], c[6], c[7], nullif(c[8], '')::numeric, c[9], c[10]
    FROM unnest(string_to_array(icdps, E'\n')) r, string_to_array(r, E'\t') c WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldclexchsettings WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclexchsettings
    SELECT n, c[1], c[2], c[3], c[4], c[5], c[6], c[7], c[8], c[9], c[10]
    FROM unnest(string_to_array(icexchsettings, E'\n')) r, string_to_array(r, E'\t') c WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldclexchbase WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclexchbase
    SELECT n, c[1], c[2], c[3], c[4], nullif(c[5], '')::date, c[6], c[7]
    FROM unnest(string_to_array(icexchbase, E'\n')) r, string_to_array(r, E'\t') c WHERE replace(r, E'\t', '') <> '';
  DELETE FROM zensatro.tblldclcommodityitems WHERE ncommonclientnumber = n;
  INSERT INTO zensatro.tblldclcommodityitems SELECT n, c[1], c[2], c[3]
    FROM unnest(string_to_array(iccommodities, E'\n')) r, string_to_array(r, E'\t') c WHERE replace(r, E'\t', '') <> '';
  oresult := '99Client ' || coalesce(icclientcode, '') || ' Saved Successfully';
END $$;

CREATE PROCEDURE zensatro.sp_deleteclientmaster(OUT oresult varchar, icclientcode varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  n numeric;
BEGIN
  SELECT ncommonclientnumber INTO n FROM zensatro.tblclmast WHERE upper(cclientcode) = upper(icclientcode);
  IF n IS NULL THEN oresult := '01No client of code ' || coalesce(icclientcode, ''); RETURN; END IF;
  DELETE FROM zensatro.tblcldetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldcldetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblcdslcldetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblnsdlcldetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclsegment WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclbrokerage WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblclmultifirm WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclbrokcharges WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclbankdetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldcldpdetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclexchsettings WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclexchbase WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblldclcommodityitems WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblccmkracldetails WHERE ncommonclientnumber = n;
  DELETE FROM zensatro.tblclmasttabfields WHERE upper(cclientcode) = upper(icclientcode);
  DELETE FROM zensatro.tblclmast WHERE ncommonclientnumber = n;
  oresult := '99Client ' || icclientcode || ' Deleted Successfully';
END $$;

-- The client of this code as the client master shows it on its tabs (its Edit and Delete find it); its status
-- first, OK, as the service's cursor call (ExecuteProcedureTemp) reads it on a Branch login.
CREATE PROCEDURE zensatro.sp_clientmasterrecord(OUT oresult varchar, icclientcode varchar, OUT ocurclient refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocurclient FOR
    SELECT m.cclientcode, m.cclientname, m.naccounttype, d.cfirstname, d.cmiddlename, d.clastname, d.cpannumber,
           d.cmobilenumber, d.cemailid, d.ckraapplno, d.cipvempcode, d.cplaceofbirth, d.ctaxpayerid, l.cfirmnumber, l.cbranchcode, l.cfamilycode, l.cowncode, l.cterminalid,
           c.cbranchcode AS ccdslbranch, c.cclientboid, n.cbranchcode AS cnsdlbranch
    FROM zensatro.tblclmast m
    LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
    LEFT JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
    LEFT JOIN zensatro.tblcdslcldetails c ON c.ncommonclientnumber = m.ncommonclientnumber
    LEFT JOIN zensatro.tblnsdlcldetails n ON n.ncommonclientnumber = m.ncommonclientnumber
    WHERE m.cclientcode = icclientcode;
  oresult := 'OK';
END $$;

-- The rows of the client's grids under the grid's column names, each in a table of its own for this transaction
-- (the caller reads them before it commits); none for a code no client has, which gives a new client's grids their
-- columns.
CREATE PROCEDURE zensatro.sp_clientmastergrids(OUT oresult varchar, icclientcode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  k varchar;
  t varchar;
BEGIN
  DROP TABLE IF EXISTS tt_clientsegment, tt_clientbrokerage, tt_clientmultifirm;
  CREATE TEMP TABLE tt_clientsegment ON COMMIT DROP AS
    SELECT s.cexchange AS "Exchange", s.csegment AS "Segment", s.cstatus AS "Status"
    FROM zensatro.tblldclsegment s JOIN zensatro.tblclmast m ON m.ncommonclientnumber = s.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY s.ctid;
  CREATE TEMP TABLE tt_clientbrokerage ON COMMIT DROP AS
    SELECT b.cexchange AS "vc_exchange", b.cbrokeragecode AS "CJOBBINGBROKCODE"
    FROM zensatro.tblldclbrokerage b JOIN zensatro.tblclmast m ON m.ncommonclientnumber = b.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY b.ctid;
  CREATE TEMP TABLE tt_clientmultifirm ON COMMIT DROP AS
    SELECT f.cfirmname AS "LD_FIRMNAME", f.cclientcode AS "CTXTMFBROKERCODE"
    FROM zensatro.tblclmultifirm f JOIN zensatro.tblclmast m ON m.ncommonclientnumber = f.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY f.ctid;
  -- The brokerage and charge grids, a table each: tt_clientdelivery, tt_clientturnover, tt_clientextra, tt_clientcarryforward.
  FOR k, t IN SELECT * FROM (VALUES ('D', 'delivery'), ('T', 'turnover'), ('E', 'extra'), ('C', 'carryforward')) g LOOP
    EXECUTE format('DROP TABLE IF EXISTS tt_client%s', t);
    EXECUTE format('CREATE TEMP TABLE tt_client%s ON COMMIT DROP AS
      SELECT c.cexchcode AS "CEXCHCODE", c.cbooktype AS "CBOOKTYPE", c.brokcode AS "BROKCODE",
             c.dvalidupto AS "DVALIDUPTO", c.cgroupcode AS "CGROUPCODE"
      FROM zensatro.tblldclbrokcharges c JOIN zensatro.tblclmast m ON m.ncommonclientnumber = c.ncommonclientnumber
      WHERE m.cclientcode = %L AND c.ckind = %L ORDER BY c.ctid', t, icclientcode, k);
  END LOOP;
  DROP TABLE IF EXISTS tt_clientbank, tt_clientdp, tt_clientexchsettings, tt_clientexchbase, tt_clientcommodity;
  CREATE TEMP TABLE tt_clientbank ON COMMIT DROP AS
    SELECT b.cbankcode AS "CBANKCODE", b.cbankname AS "CBANKNAME", b.cbankaccountnumber AS "CBANKACCOUNTNUMBER",
           b.nbankaccounttype AS "NBANKACCOUNTTYPE", b.cifsccode AS "CIFSCCODE", b.cbankmicrcode AS "CBANKMICRCODE",
           b.crtgsname AS "CRTGSNAME", b.cpoagiven AS "CPOAGIVEN", b.nproductcode AS "NPRODUCTCODE", b.cdefaultmode AS "CDEFAULTMODE"
    FROM zensatro.tblldclbankdetails b JOIN zensatro.tblclmast m ON m.ncommonclientnumber = b.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY b.ctid;
  CREATE TEMP TABLE tt_clientdp ON COMMIT DROP AS
    SELECT d.cdpcode AS "CDPCODE", d.cdpid AS "CDPID", d.cbenificiaryaccount AS "CBENIFICIARYACCOUNT",
           d.cexchangecode AS "CEXCHANGECODE", d.cbenaccount AS "CBENACCOUNT", d.cpoagiven AS "CPOAGIVEN",
           d.crestrict AS "CRESTRICT", d.nproductioncode AS "NPRODUCTIONCODE", d.cmarginbenifit AS "CMARGINBENIFIT", d.cdefault AS "CDEFAULT"
    FROM zensatro.tblldcldpdetails d JOIN zensatro.tblclmast m ON m.ncommonclientnumber = d.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY d.ctid;
  CREATE TEMP TABLE tt_clientexchsettings ON COMMIT DROP AS
    SELECT e.exchange AS "EXCHANGE", e.exchsubbrokercode AS "ExchSubBrokerCode", e.exchsubbrokername AS "ExchSubBrokerName",
           e.refisproclient AS "REFIsProClient", e.refbank AS "REFBank", e.refbankbrandnm AS "REFBankBrandNm",
           e.refbankacct AS "REFBankAcct", e.refexposure AS "REFExposure", e.refobctm AS "REFOBCtm", e.refamount AS "REFAmount"
    FROM zensatro.tblldclexchsettings e JOIN zensatro.tblclmast m ON m.ncommonclientnumber = e.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY e.ctid;
  CREATE TEMP TABLE tt_clientexchbase ON COMMIT DROP AS
    SELECT e.exchange AS "EXCHANGE", e.exchsegment AS "ExchSegment", e.basesubbrokercode AS "BaseSubBrokerCode",
           e.basesubbrokername AS "BaseSubBrokerName", e.basestartdate AS "BaseStartDate",
           e.baseaadharlinking AS "BaseAadharLinking", e.baseclientid AS "BaseClientID"
    FROM zensatro.tblldclexchbase e JOIN zensatro.tblclmast m ON m.ncommonclientnumber = e.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY e.ctid;
  CREATE TEMP TABLE tt_clientcommodity ON COMMIT DROP AS
    SELECT i.cexchange AS "CEXCHANGE", i.ccommodityitem AS "CCOMMODITYITEM", i.cflag AS "CFLAG"
    FROM zensatro.tblldclcommodityitems i JOIN zensatro.tblclmast m ON m.ncommonclientnumber = i.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY i.ctid;
  oresult := '99';
END $$;
