-- Data of the CDSL and NSDL masters' POA half: the POA category, holiday, NBFC POA slip
-- book, CDSL charges and the CDSL and NSDL POA masters. Tables named as table@cmldlink are in ldbo, @cmcdsllink in
-- dpcdsl, @cmnsdllink in dpnsdl (the links point at this database; OracleSql drops them), the others in zensatro. The
-- procedures take the screens' arguments in the screens' order, the result text first ("99" and the message when
-- done; another code and the reason otherwise). Tables the other CDSL and NSDL masters may name too are made only when
-- missing.

CREATE SCHEMA IF NOT EXISTS ldbo;
CREATE SCHEMA IF NOT EXISTS dpcdsl;
CREATE SCHEMA IF NOT EXISTS dpnsdl;

-- POA category master (FrmLdPOACategory): a category for each ticked firm.
CREATE TABLE ldbo.tblpoacategory (
  cfirmnumber varchar(10), ccategorycode varchar(10), ccategoryname varchar(60), nmaxpoabenefit numeric(12, 2),
  PRIMARY KEY (cfirmnumber, ccategorycode));
-- Add ("I") the category for the firms of the "~"-joined list, change ("U") or delete ("D") it in those firms.
CREATE PROCEDURE zensatro.sp_ldpoacategory(OUT oresult varchar, IN icfirmnumber varchar, IN iccategorycode varchar,
  IN iccategoryname varchar, IN inmaxpoabenefit numeric, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.tblpoacategory WHERE ccategorycode = iccategorycode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber))) THEN
      oresult := '98~Category ' || iccategorycode || ' already exists for the firm.'; RETURN;
    END IF;
    INSERT INTO ldbo.tblpoacategory SELECT f, iccategorycode, iccategoryname, inmaxpoabenefit FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99~Saved Successfully.';
  ELSIF icuact = 'U' THEN
    UPDATE ldbo.tblpoacategory SET ccategoryname = iccategoryname, nmaxpoabenefit = inmaxpoabenefit
     WHERE ccategorycode = iccategorycode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99~Updated Successfully.';
  ELSIF icuact = 'D' THEN
    DELETE FROM ldbo.tblpoacategory WHERE ccategorycode = iccategorycode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99~Deleted Successfully.';
  ELSE
    oresult := '97~Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- The depositories' firms are db/125's views of tblcompany: the firm 1 is CDSL DP 12345678 and NSDL DP IN300000 (db/121).
INSERT INTO dpcdsl.tblcompanymaster (ndpid, nfirmnumber) SELECT 12345678, 1 WHERE NOT EXISTS (SELECT 1 FROM dpcdsl.tblcompanymaster WHERE ndpid = 12345678);

-- Holiday master (frmHolidayMaster): the L&D firms' holidays by market segment (0 all, 1 capital, 2 commodity,
-- 3 currency), the CDSL and NSDL participants' holidays by firm.
CREATE TABLE ldbo.tblholidaymaster (
  cfirmnumber varchar(10), dholiday date, cdescription varchar(100), nsegment numeric, cfinancialyear varchar(10), coperator varchar(30),
  PRIMARY KEY (cfirmnumber, dholiday));
CREATE TABLE IF NOT EXISTS dpcdsl.tblholiday (
  nfirmnumber numeric, dholidaydate date, cholidaydescription varchar(100), coperator varchar(30), dlastmodifieddate date, cfinancialyear varchar(10));
CREATE TABLE IF NOT EXISTS dpnsdl.tblholiday (
  nfirmnumber numeric, dholidaydate date, cholidaydescription varchar(100), coperator varchar(30), dlastmodifieddate date, cfinancialyear varchar(10));
INSERT INTO ldbo.tblholidaymaster VALUES ('1', DATE '2026-01-26', 'Republic Day', 0, '2025-2026', 'CCMADMIN');
INSERT INTO dpcdsl.tblholiday VALUES (1, DATE '2026-01-26', 'Republic Day', 'CCMADMIN', DATE '2026-01-01', '2025-2026');
INSERT INTO dpnsdl.tblholiday VALUES (1, DATE '2026-01-26', 'Republic Day', 'CCMADMIN', DATE '2026-01-01', '2025-2026');
-- Add ("I") the holiday for the firms (L&D, menu index 1) or DP ids (CDSL 2, NSDL 3; the screen's firm list offers
-- the firm numbers, its display the DP ids, so a depository's firm is either) of the comma-ended list, change
-- its description ("U") or delete it ("D"). The date comes as dd/mm/yyyy, a second time for the depositories. The
-- screen shows a failure from its eighth character, a success from its third.
CREATE PROCEDURE zensatro.sp_holidaymaster(OUT oresult varchar, IN icuact varchar, IN inmenuindex numeric, IN icfirmnumber varchar,
  IN icfinancialyear varchar, IN icholidaydate varchar, IN icdescription varchar, IN icoparator varchar, IN inholidaymarket numeric,
  IN icholidaydate2 varchar)
LANGUAGE plpgsql AS $$
DECLARE
  d date := nullif(trim(icholidaydate), '')::timestamp::date;
  firms varchar[] := ARRAY(SELECT zensatro.ld_firmlist(icfirmnumber));
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '97~~~~~Select a firm.'; RETURN; END IF;
  IF inmenuindex = 1 THEN
    IF icuact = 'I' THEN
      IF EXISTS (SELECT 1 FROM ldbo.tblholidaymaster WHERE dholiday = d AND cfirmnumber = ANY (firms)) THEN
        oresult := '98~~~~~Holiday already exists for the firm.'; RETURN;
      END IF;
      INSERT INTO ldbo.tblholidaymaster SELECT f, d, icdescription, coalesce(inholidaymarket, 0), icfinancialyear, icoparator FROM unnest(firms) f;
    ELSIF icuact = 'U' THEN
      UPDATE ldbo.tblholidaymaster SET cdescription = icdescription, nsegment = coalesce(inholidaymarket, nsegment), coperator = icoparator
       WHERE dholiday = d AND cfirmnumber = ANY (firms);
    ELSE
      DELETE FROM ldbo.tblholidaymaster WHERE dholiday = d AND cfirmnumber = ANY (firms);
    END IF;
  ELSIF inmenuindex = 2 THEN
    IF icuact = 'I' THEN
      IF EXISTS (SELECT 1 FROM dpcdsl.tblholiday h JOIN dpcdsl.tblcompany c ON c.nfirmnumber = h.nfirmnumber
                 WHERE h.dholidaydate = d AND (c.ndpid::varchar = ANY (firms) OR c.nfirmnumber::varchar = ANY (firms))) THEN
        oresult := '98~~~~~Holiday already exists for the DP.'; RETURN;
      END IF;
      INSERT INTO dpcdsl.tblholiday SELECT c.nfirmnumber, d, icdescription, icoparator, current_date, icfinancialyear
        FROM dpcdsl.tblcompany c WHERE (c.ndpid::varchar = ANY (firms) OR c.nfirmnumber::varchar = ANY (firms));
    ELSIF icuact = 'U' THEN
      UPDATE dpcdsl.tblholiday SET cholidaydescription = icdescription, coperator = icoparator, dlastmodifieddate = current_date
       WHERE dholidaydate = d AND nfirmnumber IN (SELECT nfirmnumber FROM dpcdsl.tblcompany WHERE ndpid::varchar = ANY (firms) OR nfirmnumber::varchar = ANY (firms));
    ELSE
      DELETE FROM dpcdsl.tblholiday WHERE dholidaydate = d AND nfirmnumber IN (SELECT nfirmnumber FROM dpcdsl.tblcompany WHERE ndpid::varchar = ANY (firms) OR nfirmnumber::varchar = ANY (firms));
    END IF;
  ELSE
    IF icuact = 'I' THEN
      IF EXISTS (SELECT 1 FROM dpnsdl.tblholiday h JOIN dpnsdl.tblcompany c ON c.nfirmnumber = h.nfirmnumber
                 WHERE h.dholidaydate = d AND (c.cdpid = ANY (firms) OR c.nfirmnumber::varchar = ANY (firms))) THEN
        oresult := '98~~~~~Holiday already exists for the DP.'; RETURN;
      END IF;
      INSERT INTO dpnsdl.tblholiday SELECT c.nfirmnumber, d, icdescription, icoparator, current_date, icfinancialyear
        FROM dpnsdl.tblcompany c WHERE (c.cdpid = ANY (firms) OR c.nfirmnumber::varchar = ANY (firms));
    ELSIF icuact = 'U' THEN
      UPDATE dpnsdl.tblholiday SET cholidaydescription = icdescription, coperator = icoparator, dlastmodifieddate = current_date
       WHERE dholidaydate = d AND nfirmnumber IN (SELECT nfirmnumber FROM dpnsdl.tblcompany WHERE cdpid = ANY (firms) OR nfirmnumber::varchar = ANY (firms));
    ELSE
      DELETE FROM dpnsdl.tblholiday WHERE dholidaydate = d AND nfirmnumber IN (SELECT nfirmnumber FROM dpnsdl.tblcompany WHERE cdpid = ANY (firms) OR nfirmnumber::varchar = ANY (firms));
    END IF;
  END IF;
  oresult := '99' || CASE icuact WHEN 'I' THEN 'Holiday Saved Successfully' WHEN 'U' THEN 'Holiday Updated Successfully' ELSE 'Holiday Deleted Successfully' END;
END $$;

-- NBFC POA slip book (frmldNbfcPoaslipbook): a client's POA slip books, for each ticked firm.
CREATE TABLE ldbo.tblnbfcpoaslipbook (
  cfirmnumber varchar(10), nfinancialyear numeric, cclientcode varchar(20), cdepository varchar(10), nbooknumber numeric,
  nstartchequeno numeric, nendchequeno numeric, nentriesallowed numeric, ntotalpages numeric,
  PRIMARY KEY (cfirmnumber, cclientcode, nbooknumber));
-- The NBFC clients its client search lists (codes "In-..."): client 2601 of firms 1 and 2.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, ctermcode)
  VALUES ('1', 'In-2601', '2601', 'SHARMA FINANCE', 'Client', 'T2601'), ('2', 'In-2601', '2601', 'SHARMA FINANCE', 'Client', 'T2601');
CREATE PROCEDURE zensatro.sp_ldnbfcpoadetails(OUT oresult varchar, IN icfirmnumber varchar, IN infinancialyear numeric,
  IN icclientcode varchar, IN icdepository varchar, IN inbooknumber numeric, IN instartchqnumber numeric, IN inendchqnumber numeric,
  IN inentriesallowed numeric, IN intotalpages numeric, IN icuact varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := ARRAY(SELECT zensatro.ld_firmlist(icfirmnumber));
BEGIN
  IF icuact = 'I' THEN
    IF inendchqnumber < instartchqnumber THEN oresult := '98~~~~~End number is below the start number.'; RETURN; END IF;
    IF EXISTS (SELECT 1 FROM ldbo.tblnbfcpoaslipbook WHERE cclientcode = icclientcode AND nbooknumber = inbooknumber AND cfirmnumber = ANY (firms)) THEN
      oresult := '98~~~~~Book already exists for the client.'; RETURN;
    END IF;
    INSERT INTO ldbo.tblnbfcpoaslipbook SELECT f, infinancialyear, icclientcode, icdepository, inbooknumber, instartchqnumber,
      inendchqnumber, inentriesallowed, intotalpages FROM unnest(firms) f;
    oresult := '99Slip Book Saved Successfully';
  ELSIF icuact = 'U' THEN
    UPDATE ldbo.tblnbfcpoaslipbook SET cdepository = icdepository, nstartchequeno = instartchqnumber, nendchequeno = inendchqnumber,
           nentriesallowed = inentriesallowed, ntotalpages = intotalpages
     WHERE cclientcode = icclientcode AND nbooknumber = inbooknumber AND (cardinality(firms) = 0 OR cfirmnumber = ANY (firms));
    oresult := '99Slip Book Updated Successfully';
  ELSE
    DELETE FROM ldbo.tblnbfcpoaslipbook WHERE cclientcode = icclientcode AND nbooknumber = inbooknumber AND (cardinality(firms) = 0 OR cfirmnumber = ANY (firms));
    oresult := '99Slip Book Deleted Successfully';
  END IF;
END $$;

-- NSDL POA master (frmNSDLPOAmaster): a POA id of a DP, its status (A active, D de-active) and type (I individual,
-- C corporate). The screen shows the result from its third character.
CREATE TABLE zensatro.tblnsdlpoa (
  cdpid varchar(10), cpoaid varchar(20), cpoastatus varchar(1), cpoaname varchar(100), cpoashortname varchar(30),
  dactivationdate date, dclosuredate date, ntotalnoofsign numeric, nminnoofsign numeric, cstatuschangereason varchar(100),
  cpoaidtype varchar(1), PRIMARY KEY (cdpid, cpoaid));
-- The screen opens on the first POA id, which its save shows again; its display reads the closure date's first ten
-- characters, so a POA id it shows has one.
INSERT INTO zensatro.tblnsdlpoa VALUES ('IN300000', 'POA0001', 'A', 'Default Clearing POA', 'DEFAULT', DATE '2025-04-01', DATE '2999-12-31', 1, 1, NULL, 'C');
CREATE PROCEDURE zensatro.sp_nsdlpoaidmaster(OUT oresult varchar, IN icuact varchar, IN icdpid varchar, IN icpoaid varchar,
  IN icpoastatus varchar, IN icpoaname varchar, IN icpoashortname varchar, IN idactivationdate varchar, IN idclosuredate varchar,
  IN intotalnoofsign numeric, IN inminnoofsign numeric, IN icstatuschangereason varchar, IN icpoatype varchar)
LANGUAGE plpgsql AS $$
DECLARE
  st varchar := CASE upper(trim(icpoastatus)) WHEN 'DE-ACTIVE' THEN 'D' ELSE 'A' END;
  ty varchar := CASE upper(trim(icpoatype)) WHEN 'CORPORATE' THEN 'C' ELSE 'I' END;
  da date := nullif(trim(idactivationdate), '')::timestamp::date;
  dc date := nullif(trim(idclosuredate), '')::timestamp::date;
BEGIN
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblnsdlpoa WHERE cdpid = icdpid AND cpoaid = icpoaid) THEN
      oresult := '98POA ID already exists for the DP.'; RETURN;
    END IF;
    INSERT INTO zensatro.tblnsdlpoa VALUES (icdpid, icpoaid, st, icpoaname, icpoashortname, da, dc, intotalnoofsign, inminnoofsign, icstatuschangereason, ty);
    oresult := '99Record Saved Successfully';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblnsdlpoa SET cpoastatus = st, cpoaname = icpoaname, cpoashortname = icpoashortname, dactivationdate = da,
           dclosuredate = dc, ntotalnoofsign = intotalnoofsign, nminnoofsign = inminnoofsign, cstatuschangereason = icstatuschangereason,
           cpoaidtype = ty
     WHERE cdpid = icdpid AND cpoaid = icpoaid;
    oresult := '99Record Updated Successfully';
  ELSE
    DELETE FROM zensatro.tblnsdlpoa WHERE cdpid = icdpid AND cpoaid = icpoaid;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;

-- CDSL charges (frmCDSLCharges): the fee codes of a participant's fee structures (tblDpClFees) and the client fee
-- structures (tblClFees, one row a fee code and period), the AMC schedules (category 33) and the output directory
-- its fee file goes to.
CREATE TABLE IF NOT EXISTS dpcdsl.tblgencat (ncatcd numeric, ccatdesc varchar(60));
INSERT INTO dpcdsl.tblgencat VALUES (33, 'Yearly'), (33, 'Yearly Prorata'), (33, 'Half Yearly'), (33, 'Quarterly'), (33, 'Monthly');
CREATE TABLE dpcdsl.tbldpclfees (nfeescode numeric, cfeesdescription varchar(60), nadditionalcharges numeric);
INSERT INTO dpcdsl.tbldpclfees VALUES (1, 'Account Maintenance', 0), (2, 'Debit Transaction', 0);
CREATE TABLE dpcdsl.tblclfees (
  nfirmnumber numeric, cfeesmaincode varchar(10), cfeesdescription varchar(60), coperator varchar(30), namccode numeric,
  csetasdefault varchar(1), choldingcheck varchar(1), nfeescode numeric, nfixedamount numeric, nminimum numeric, nmaximum numeric,
  npercentage numeric, npercertificate numeric, nfreeinstructions numeric, cincludecdslchgsinrate varchar(1), dfromdate date, dtodate date);
-- The template row that Add lists a fee code from: the fee codes' rows of the built-in structure 0 (fee code 0 is left out).
INSERT INTO dpcdsl.tblclfees (nfirmnumber, cfeesmaincode, cfeesdescription, coperator, namccode, csetasdefault, choldingcheck, nfeescode, dfromdate, dtodate)
  VALUES (1, 'STD', 'Standard', 'CCMADMIN', 0, 'Y', 'N', 0, DATE '1980-01-01', DATE '2999-12-31'),
         (1, 'STD', 'Standard', 'CCMADMIN', 0, 'Y', 'N', 1, DATE '1980-01-01', DATE '2999-12-31'),
         (1, 'STD', 'Standard', 'CCMADMIN', 0, 'Y', 'N', 2, DATE '1980-01-01', DATE '2999-12-31');
-- The CDSL output directory: the client writes its fee file into <cdslOutput>/cdsloutput (the cdslOutput environment
-- variable the login reads), here /tmp/ccm/utl_file/cdsloutput.
CREATE VIEW dpcdsl.dba_directories AS
  SELECT 'CDSLOUTPUT'::varchar AS directory_name, 'SYS'::varchar AS owner, '/tmp/ccm/utl_file/cdsloutput'::varchar AS directory_path;
-- A date of the fee file: day first, as the screen writes it, else month first (a culture that writes it so).
CREATE FUNCTION zensatro.cdsl_fee_date(t varchar) RETURNS date LANGUAGE plpgsql IMMUTABLE AS $$
BEGIN
  IF nullif(trim(t), '') IS NULL THEN RETURN NULL; END IF;
  BEGIN
    RETURN to_date(split_part(trim(t), ' ', 1), 'DD/MM/YYYY');
  EXCEPTION WHEN others THEN
    RETURN to_date(split_part(trim(t), ' ', 1), 'MM/DD/YYYY');
  END;
END $$;
-- Add ("I") a client fee structure for the DP's firm from the fee file (fee code, description, fixed, minimum and
-- maximum amounts, percentage, per certificate, free instructions, CDSL charges in the rate, from and to date), change
-- it ("U": its header and its rows again from the file) or delete it ("D"). The screen shows a saved one from the
-- result's fifth character, a deleted one from its third, a failure from its eighth.
CREATE PROCEDURE zensatro.sp_cdslclientfees(OUT oresult varchar, IN infirmnumber numeric, IN iuact varchar, IN icfiledirectory varchar,
  IN icimportfilename varchar, IN icfeesmaincode varchar, IN icfeesdescription varchar, IN insetasdefault numeric,
  IN inholdingcheck numeric, IN icoperator varchar, IN inamccode numeric)
LANGUAGE plpgsql AS $$
DECLARE
  folder varchar := (SELECT directory_path FROM dpcdsl.dba_directories WHERE directory_name = icfiledirectory);
BEGIN
  IF nullif(trim(icfeesmaincode), '') IS NULL THEN oresult := '98~~~~~Fees main code cannot be blank.'; RETURN; END IF;
  IF iuact = 'I' AND EXISTS (SELECT 1 FROM dpcdsl.tblclfees WHERE cfeesmaincode = icfeesmaincode AND nfirmnumber = infirmnumber) THEN
    oresult := '98~~~~~Fees code ' || icfeesmaincode || ' already exists.'; RETURN;
  END IF;
  DELETE FROM dpcdsl.tblclfees WHERE cfeesmaincode = icfeesmaincode AND nfirmnumber = infirmnumber;
  IF iuact = 'D' THEN oresult := '99Fees Deleted Successfully'; RETURN; END IF;
  IF insetasdefault = 1 THEN UPDATE dpcdsl.tblclfees SET csetasdefault = 'N' WHERE nfirmnumber = infirmnumber; END IF;
  INSERT INTO dpcdsl.tblclfees (nfirmnumber, cfeesmaincode, cfeesdescription, coperator, namccode, csetasdefault, choldingcheck, nfeescode,
      nfixedamount, nminimum, nmaximum, npercentage, npercertificate, nfreeinstructions, cincludecdslchgsinrate, dfromdate, dtodate)
    SELECT infirmnumber, icfeesmaincode, icfeesdescription, icoperator, inamccode, CASE WHEN insetasdefault = 1 THEN 'Y' ELSE 'N' END,
           CASE WHEN inholdingcheck = 1 THEN 'Y' ELSE 'N' END, l[1]::numeric, nullif(trim(l[3]), '')::numeric, nullif(trim(l[4]), '')::numeric,
           nullif(trim(l[5]), '')::numeric, nullif(trim(l[6]), '')::numeric, nullif(trim(l[7]), '')::numeric, nullif(trim(l[8]), '')::numeric,
           coalesce(nullif(trim(l[9]), ''), 'N'), zensatro.cdsl_fee_date(l[10]), zensatro.cdsl_fee_date(l[11])
      FROM zensatro.read_import_file(folder, icimportfilename) AS l
     WHERE nullif(trim(l[1]), '') IS NOT NULL;
  oresult := '99~~' || CASE WHEN iuact = 'U' THEN 'Fees Updated Successfully' ELSE 'Fees Saved Successfully' END;
END $$;

-- CDSL POA master (frmMasterPOA): the master POAs of a DP with their look-ups.
CREATE TABLE IF NOT EXISTS dpcdsl.tblcustomerstatuslookup (ncustomerstatuscode numeric, ccustomerstatus varchar(50));
CREATE TABLE IF NOT EXISTS dpcdsl.tblcustomersubstatuslookup (ncustomerstatuscode numeric, ncustomersubstatuscode numeric, ccustomerstatus varchar(50));
CREATE TABLE IF NOT EXISTS dpcdsl.tblstatementfrequencylookup (nstatementfrequency numeric, cstatementdescription varchar(50));
CREATE TABLE IF NOT EXISTS dpcdsl.tblgeneralcategory (ncatcd numeric, ccatdesc varchar(60));
CREATE TABLE IF NOT EXISTS dpcdsl.tblstateslookup (cstatename varchar(50));
CREATE TABLE IF NOT EXISTS dpcdsl.tblexchangemaster (nexchangeid numeric, nclearinghouseid numeric, cexchshortcode varchar(10));
ALTER TABLE dpcdsl.tblexchangemaster ADD COLUMN IF NOT EXISTS nclearinghouseid numeric, ADD COLUMN IF NOT EXISTS cexchshortcode varchar(10);
CREATE TABLE IF NOT EXISTS dpcdsl.tblexchangedetail (nexchangeid numeric, cclearinghousedescription varchar(60));
CREATE TABLE IF NOT EXISTS dpcdsl.tblcmmaster (nexchangeid numeric, nclearinghouseid numeric, ccmid varchar(20), cunifiedsettaccount varchar(20), ccmname varchar(100));
ALTER TABLE dpcdsl.tblcmmaster ADD COLUMN IF NOT EXISTS nexchangeid numeric, ADD COLUMN IF NOT EXISTS nclearinghouseid numeric,
  ADD COLUMN IF NOT EXISTS ccmid varchar(20), ADD COLUMN IF NOT EXISTS cunifiedsettaccount varchar(20), ADD COLUMN IF NOT EXISTS ccmname varchar(100);
-- The clearing members a master POA maps are those named like the firm's company (its first six letters).
ALTER TABLE dpcdsl.tblcompanymaster ADD COLUMN IF NOT EXISTS ccompanyname varchar(100);
INSERT INTO dpcdsl.tblcustomerstatuslookup VALUES (1, 'Individual'), (2, 'Corporate');
INSERT INTO dpcdsl.tblcustomersubstatuslookup VALUES (1, 1, 'Individual-Resident'), (2, 2, 'Corporate Domestic');
INSERT INTO dpcdsl.tblstatementfrequencylookup VALUES (1, 'Monthly'), (2, 'Quarterly');
INSERT INTO dpcdsl.tblgeneralcategory VALUES (4, 'MR'), (4, 'MS');
INSERT INTO dpcdsl.tblstateslookup VALUES ('MAHARASHTRA'), ('KARNATAKA');
CREATE TABLE zensatro.tblcdslmasterpoa (
  ndpid numeric, cmasterpoaid varchar(20), cpoainternalrefid varchar(20), ncustomerstatuscode numeric, ncustomersubstatuscode numeric,
  ncustomeroccupation numeric, cpoaname varchar(100), cconfirmationwaived varchar(1), nstatementfrequency numeric, cpannumber varchar(10),
  nnumberofsigns numeric, cuserfield4 varchar(50), ctitle varchar(10), csuffix varchar(10), caccountname varchar(100),
  cmiddlename varchar(50), clastname varchar(50), caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  cstate varchar(50), ccity varchar(50), ccountry varchar(50), cpin varchar(10), cfax varchar(20), ctelephone varchar(20),
  cemail varchar(100), cmasterpoatype varchar(1), nmappingflag numeric, cstatusflag varchar(1));
-- The screen opens on the first master POA of its DPs.
INSERT INTO zensatro.tblcdslmasterpoa (ndpid, cmasterpoaid, cpoainternalrefid, ncustomerstatuscode, ncustomersubstatuscode, ncustomeroccupation,
    cconfirmationwaived, nstatementfrequency, cpannumber, nnumberofsigns, caccountname, caddress1, cstate, ccity, ccountry, cpin,
    cmasterpoatype, nmappingflag, cstatusflag)
  VALUES (12345678, '2201000000000001', 'REF2601', 2, 2, 1, 'N', 1, 'AAACS1234F', 1, 'SHARMA FINANCE LTD', '1 Fort Road',
    'MAHARASHTRA', 'MUMBAI', 'INDIA', '400001', 'R', 2, 'S');
CREATE TABLE zensatro.tblcdslpoaasnames (ndpid numeric, nasnumber numeric, casname varchar(100));
CREATE TABLE zensatro.tblcdslpoamultiplesigns (ndpid numeric, cpoainternalrefid varchar(20), cmasterpoaid varchar(20), nsignaturenumber numeric, cstatusflag varchar(1), pscannedimage bytea, csignscanned varchar(1));
CREATE TABLE zensatro.tblcdslpoacm (ndpid numeric, cmasterpoaid varchar(20), nexchid numeric, nchid numeric, ccmid varchar(20), ccmboid varchar(20));

-- DECODE of a number against integer keys, as the holiday master (four pairs, its market segment), the CDSL charges
-- (fifteen pairs, the AMC schedule) and the CDSL POA master (two pairs and a default, its mapping flag) name it.
CREATE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 text, s2 integer, r2 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 ELSE otherwise END
$$;
CREATE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 text, s2 integer, r2 text, s3 integer, r3 text, s4 integer, r4 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4 END
$$;
CREATE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 text, s2 integer, r2 text, s3 integer, r3 text, s4 integer, r4 text,
  s5 integer, r5 text, s6 integer, r6 text, s7 integer, r7 text, s8 integer, r8 text, s9 integer, r9 text, s10 integer, r10 text,
  s11 integer, r11 text, s12 integer, r12 text, s13 integer, r13 text, s14 integer, r14 text, s15 integer, r15 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4 WHEN s5 THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7
    WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10 WHEN s11 THEN r11 WHEN s12 THEN r12 WHEN s13 THEN r13 WHEN s14 THEN r14
    WHEN s15 THEN r15 END
$$;

-- The CDSL POA master's save (PK_POAASSIGNMENT.SP_POAASSIGNMENT, the package a schema): add ("I"), change ("U") or
-- delete ("D") a DP's master POA. Its three files come by FTP into the folder it names (the database's import
-- folder): the DP's authorised signatories (number, name), the POA's signatures (reference, master POA id,
-- signature number, status, scan) and its clearing member accounts (exchange|clearing house|CM id|account|Y/N|);
-- mapping flag 1 maps the accounts marked Y, 3 all of them, 2 none. The screen shows the result from its third
-- character.
CREATE SCHEMA IF NOT EXISTS pk_poaassignment;
GRANT USAGE ON SCHEMA pk_poaassignment TO dba;
CREATE PROCEDURE pk_poaassignment.sp_poaassignment(OUT oresult varchar, icuact varchar, indpid numeric, icpoainternalrefid varchar,
  icmasterpoaid varchar, inbostatuscode numeric, inbosubstatuscode numeric, icconfirmationwaived varchar, instatementfrequency numeric,
  icpannumber varchar, innoofsigns numeric, icaccountname varchar, icaddress1 varchar, icaddress2 varchar, icaddress3 varchar,
  iccity varchar, icstate varchar, iccountry varchar, icpin varchar, ictelephone varchar, icfax varchar, icemail varchar,
  ictitle varchar, icsuffix varchar, icmiddlename varchar, iclastname varchar, incustomeroccupation numeric, icuserfield4 varchar,
  inuserfield5 numeric, icsignfolder varchar, icfilename varchar, icfiledirectory varchar, icrescansigns varchar,
  icfilenameforpoasing varchar, icmasterpoatype varchar, inmappingflag numeric, icpoacmfile varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  id varchar := nullif(trim(icmasterpoaid), '');
BEGIN
  IF id IS NULL OR indpid IS NULL THEN oresult := '98DP ID and Master POA ID cannot be blank'; RETURN; END IF;
  IF icuact = 'D' THEN
    DELETE FROM zensatro.tblcdslpoacm WHERE ndpid = indpid AND cmasterpoaid = id;
    DELETE FROM zensatro.tblcdslpoamultiplesigns WHERE ndpid = indpid AND cmasterpoaid = id;
    DELETE FROM zensatro.tblcdslmasterpoa WHERE ndpid = indpid AND cmasterpoaid = id;
    oresult := '99Record Deleted Successfully'; RETURN;
  ELSIF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblcdslmasterpoa WHERE ndpid = indpid AND cmasterpoaid = id) THEN
      oresult := '98Master POA ID ' || id || ' already exists for the DP'; RETURN;
    END IF;
    INSERT INTO zensatro.tblcdslmasterpoa (ndpid, cmasterpoaid, cstatusflag) VALUES (indpid, id, 'S');
  ELSIF icuact <> 'U' THEN
    oresult := '97Unknown action ' || coalesce(icuact, ''); RETURN;
  END IF;
  UPDATE zensatro.tblcdslmasterpoa SET cpoainternalrefid = icpoainternalrefid, ncustomerstatuscode = inbostatuscode,
         ncustomersubstatuscode = inbosubstatuscode, ncustomeroccupation = incustomeroccupation, cconfirmationwaived = icconfirmationwaived,
         nstatementfrequency = instatementfrequency, cpannumber = icpannumber, nnumberofsigns = innoofsigns, cuserfield4 = icuserfield4,
         ctitle = ictitle, csuffix = icsuffix, caccountname = trim(icaccountname), cmiddlename = icmiddlename, clastname = iclastname,
         caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3, cstate = icstate, ccity = iccity, ccountry = iccountry,
         cpin = icpin, cfax = icfax, ctelephone = ictelephone, cemail = icemail, cmasterpoatype = nullif(trim(icmasterpoatype), ''),
         nmappingflag = inmappingflag
   WHERE ndpid = indpid AND cmasterpoaid = id;
  DELETE FROM zensatro.tblcdslpoaasnames WHERE ndpid = indpid;
  INSERT INTO zensatro.tblcdslpoaasnames SELECT indpid, nullif(trim(l[1]), '')::numeric, trim(l[2])
    FROM zensatro.read_import_file(icfiledirectory, icfilename) AS l WHERE trim(coalesce(l[2], '')) <> '';
  -- A signature row changes the POA's signature of its number (a blank status keeps the stored one) or adds it;
  -- rows of another master POA and the signatures no row names, with their pictures, stay.
  UPDATE zensatro.tblcdslpoamultiplesigns s SET cstatusflag = coalesce(nullif(upper(left(trim(l[4]), 1)), ''), s.cstatusflag)
    FROM zensatro.read_import_file(icfiledirectory, icfilenameforpoasing) AS l
   WHERE s.ndpid = indpid AND s.cmasterpoaid = id AND trim(l[2]) = id AND s.nsignaturenumber = nullif(trim(l[3]), '')::numeric;
  INSERT INTO zensatro.tblcdslpoamultiplesigns (ndpid, cpoainternalrefid, cmasterpoaid, nsignaturenumber, cstatusflag, csignscanned)
    SELECT indpid, icpoainternalrefid, id, trim(l[3])::numeric, upper(left(trim(l[4]), 1)), icrescansigns
      FROM zensatro.read_import_file(icfiledirectory, icfilenameforpoasing) AS l
     WHERE trim(coalesce(l[3], '')) <> '' AND trim(l[2]) = id AND NOT EXISTS (SELECT 1 FROM zensatro.tblcdslpoamultiplesigns s
       WHERE s.ndpid = indpid AND s.cmasterpoaid = id AND s.nsignaturenumber = trim(l[3])::numeric);
  DELETE FROM zensatro.tblcdslpoacm WHERE ndpid = indpid AND cmasterpoaid = id;
  INSERT INTO zensatro.tblcdslpoacm
    SELECT indpid, id, nullif(split_part(c, '|', 1), '')::numeric, nullif(split_part(c, '|', 2), '')::numeric, split_part(c, '|', 3), split_part(c, '|', 4)
      FROM (SELECT array_to_string(l, ',') AS c FROM zensatro.read_import_file(icfiledirectory, icpoacmfile) AS l) cm
     WHERE split_part(c, '|', 3) <> '' AND (inmappingflag = 3 OR (inmappingflag = 1 AND split_part(c, '|', 5) = 'Y'));
  oresult := '99' || CASE WHEN icuact = 'I' THEN 'Record Saved Successfully' ELSE 'Record Updated Successfully' END;
END $$;

-- The debarred entity master (FrmCDSLDebarredEntityMaster): add ("I"), change ("U") or delete ("D") an entity of the
-- depository's firm (the screen sends the firm 2), CDSL's by its name, NSDL's by its code (the next one on an add).
-- Dates come as dd-Mon-yyyy. The screen shows the result from its third character.
CREATE PROCEDURE zensatro.sp_cdsldebbaredmaster(OUT oresult varchar, imuact varchar, infirmnumber varchar, icaccountname varchar,
  icaddress1 varchar, icaddress2 varchar, icaddress3 varchar, iccity varchar, inpincode varchar, icpannumber varchar,
  ictelephone1 varchar, ictelephone2 varchar, idstartdate varchar, idenddate varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firm numeric := nullif(trim(infirmnumber), '')::numeric;
  name varchar := upper(trim(icaccountname));
BEGIN
  IF coalesce(name, '') = '' THEN oresult := '98Entity name cannot be left blank'; RETURN; END IF;
  IF imuact = 'D' THEN
    DELETE FROM dpcdsl.tbldebarredentity WHERE nfirmnumber = firm AND upper(trim(caccountname)) = name;
    oresult := '99Record Deleted Successfully'; RETURN;
  ELSIF imuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpcdsl.tbldebarredentity WHERE upper(trim(caccountname)) = name) THEN
      oresult := '98Entity Name Already Exist.'; RETURN;
    END IF;
    INSERT INTO dpcdsl.tbldebarredentity (nfirmnumber, caccountname) VALUES (firm, trim(icaccountname));
  END IF;
  UPDATE dpcdsl.tbldebarredentity SET cpannumber = icpannumber, caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3,
         ccity = iccity, npincode = nullif(trim(inpincode), '')::numeric, ctelephone1 = ictelephone1, ctelephone2 = ictelephone2,
         dstartdate = to_date(idstartdate, 'DD-Mon-YYYY'), denddate = to_date(idenddate, 'DD-Mon-YYYY')
   WHERE nfirmnumber = firm AND upper(trim(caccountname)) = name;
  oresult := '99' || CASE WHEN imuact = 'I' THEN 'Record Saved Successfully' ELSE 'Record Updated Successfully' END;
END $$;
CREATE PROCEDURE zensatro.sp_nsdldebbaredmaster(OUT oresult varchar, imuact varchar, infirmnumber varchar, incode varchar,
  icaccountname varchar, icaddress1 varchar, icaddress2 varchar, icaddress3 varchar, iccity varchar, inpincode varchar,
  icpannumber varchar, ictelephone1 varchar, ictelephone2 varchar, idstartdate varchar, idenddate varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firm numeric := nullif(trim(infirmnumber), '')::numeric;
  code numeric := nullif(trim(incode), '')::numeric;
BEGIN
  IF imuact = 'D' THEN
    DELETE FROM dpnsdl.tbldebarredentity WHERE nfirmnumber = firm AND ncode = code;
    oresult := '99Record Deleted Successfully'; RETURN;
  END IF;
  IF coalesce(trim(icaccountname), '') = '' THEN oresult := '98Entity name cannot be left blank'; RETURN; END IF;
  IF imuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpnsdl.tbldebarredentity WHERE upper(trim(caccountname)) = upper(trim(icaccountname))) THEN
      oresult := '98Entity Name Already Exist.'; RETURN;
    END IF;
    code := (SELECT coalesce(max(ncode), 0) + 1 FROM dpnsdl.tbldebarredentity);
    INSERT INTO dpnsdl.tbldebarredentity (nfirmnumber, ncode) VALUES (firm, code);
  END IF;
  UPDATE dpnsdl.tbldebarredentity SET caccountname = trim(icaccountname), cpannumber = icpannumber, caddress1 = icaddress1,
         caddress2 = icaddress2, caddress3 = icaddress3, ccity = iccity, npincode = nullif(trim(inpincode), '')::numeric,
         ctelephone1 = ictelephone1, ctelephone2 = ictelephone2, dstartdate = to_date(idstartdate, 'DD-Mon-YYYY'),
         denddate = to_date(idenddate, 'DD-Mon-YYYY')
   WHERE nfirmnumber = firm AND ncode = code;
  oresult := '99' || CASE WHEN imuact = 'I' THEN 'Record Saved Successfully' ELSE 'Record Updated Successfully' END;
END $$;

-- The SMS message details (FrmCDSLSMSMessageDetails, FrmNSDLSMSMessageDetails): Edit changes the message of an SMS
-- output type in the depository's SMS types (db/990's views of tblsmstype). The NSDL screen sends the action
-- before the firm, the CDSL one the firm first. Both screens look for another program's "OK", on which this
-- program's data layer rolls back: the procedures answer this program's "99", and the screens show the message.
CREATE PROCEDURE zensatro.sp_cdslsmsmessagedetails(OUT oresult varchar, infirmnumber numeric, imuact varchar, insmsoutputtype numeric,
  icsmsmessage varchar)
LANGUAGE plpgsql AS $$
BEGIN
  UPDATE dpcdsl.tblsmstype SET csmsmessage = icsmsmessage WHERE nsmsoutputtype = insmsoutputtype::text;
  oresult := CASE WHEN FOUND THEN '99Message Updated Successfully' ELSE '98SMS code ' || coalesce(insmsoutputtype::text, '') || ' not found' END;
END $$;
CREATE PROCEDURE zensatro.sp_nsdlsmsmessagedetails(OUT oresult varchar, icuact varchar, infirmnumber numeric, insmsoutputtype numeric,
  icsmsmessage varchar)
LANGUAGE plpgsql AS $$
BEGIN
  UPDATE dpnsdl.tblsmstype SET csmsmessage = icsmsmessage WHERE nsmsoutputtype = insmsoutputtype::text;
  oresult := CASE WHEN FOUND THEN '99Message Updated Successfully' ELSE '98SMS code ' || coalesce(insmsoutputtype::text, '') || ' not found' END;
END $$;
