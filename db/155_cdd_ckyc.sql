-- CDD Document Master, CDD Modification, CKYC Consent Setting and CKYC Data Reconcile:
-- the tables they read and the procedures their Save, Import and Transmit call, written from their calls. Results are
-- "99" and a message when done, another code and the reason otherwise. Files come by FTP into the import folder
-- (utl_file_dir of v$parameter, whatever directory the screen names); the procedures read them there.

-- The roles the screens check (Checkrole), on their menu rows; the seeded user holds them through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1551, 'CDDDOCMASTERADD', 'CDD Document Master Add', 184, 'ADD'),
(1552, 'CDDDOCMASTEREDIT', 'CDD Document Master Edit', 184, 'EDIT'),
(1553, 'CDDDOCMASTERDEL', 'CDD Document Master Delete', 184, 'DELETE'),
(1554, 'CKYCCONSENTSETTING', 'CKYC Consent Setting', 225, 'EDIT');

-- CDD Document Master (its documents are db/120's tblclcdddocmast): add (I), change (U) or delete (D) one.
CREATE PROCEDURE zensatro.sp_cdddocumentmaster(OUT oresult varchar, IN iuact varchar, IN icdoccode varchar, IN icdocdesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclcdddocmast', 'cdoccode', 'cdocdesc', iuact, nullif(icdoccode, ''), icdocdesc);
END $$;

-- The lines of a file in the import folder, as they are (read_import_file of db/121 splits them at commas).
CREATE FUNCTION zensatro.read_import_lines(p_file varchar) RETURNS SETOF text
LANGUAGE sql SECURITY DEFINER AS $$
  SELECT array_to_string(r, ',') FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), p_file) AS r
$$;

-- CKYC Consent Setting: the CKYC fields (ccolumname, as the reconcile names a field: the upper-case rest of its
-- column after CKYC) with the caption the screen lists and whether the client's consent is needed (Y) to take the
-- registry's value; a field without consent (N) is taken as the registry gives it.
CREATE TABLE zensatro.tblckycconsent (ncolumnid numeric PRIMARY KEY, ccolumname varchar(100), ccolumncaption varchar(200),
    cconsent char(1) DEFAULT 'N');
INSERT INTO zensatro.tblckycconsent VALUES
(1, 'APPLICANTPREFIX', 'Applicant Prefix', 'N'), (2, 'APPLICANTFIRSTNAME', 'Applicant First Name', 'Y'),
(3, 'APPLICANTMIDDLENAME', 'Applicant Middle Name', 'Y'), (4, 'APPLICANTLASTNAME', 'Applicant Last Name', 'Y'),
(5, 'APPLICANTNAME', 'Applicant Name', 'Y'), (6, 'FATHERSPOUSENAME', 'Father/Spouse Name', 'N'),
(7, 'MOTHERNAME', 'Mother Name', 'N'), (8, 'GENDER', 'Gender', 'N'), (9, 'DATEOFBIRTH', 'Date Of Birth', 'Y'),
(10, 'PERMANENTADDRESS1', 'Permanent Address Line 1', 'N'), (11, 'PERMANENTADDRESS2', 'Permanent Address Line 2', 'N'),
(12, 'PERMANENTADDRESS3', 'Permanent Address Line 3', 'N'), (13, 'PERMANENTCITY', 'Permanent City', 'N'),
(14, 'PERMANENTPIN', 'Permanent Pin Code', 'N'), (15, 'MOBILE', 'Mobile', 'Y'), (16, 'EMAILID', 'Email Id', 'Y');

-- CDD Modification: each client's CDD row (db/129's tblclcdddetails) with its back-office code and BO ID; the risk
-- categories it offers (db/120's tblclacccategory) with their review periods in months.
ALTER TABLE zensatro.tblclcdddetails ADD COLUMN IF NOT EXISTS cowncode varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientboid varchar(4000);
INSERT INTO zensatro.tblclacccategory (ccategorycode, ccategorydesc, nrisklevel, nindreviewperiod, nnonindreviewperiod) VALUES
('CDDLOW', 'CDD low risk', 1, 24, 12), ('CDDHIGH', 'CDD high risk', 3, 12, 6);
-- Client 1551's PAN is also the second holder of account 1552, whose first holder's PAN is on account 1553 too.
INSERT INTO zensatro.tblclcdddetails (ncommonclientnumber, centitycode, cpannumber, ctype, cclientcode, cowncode,
    cclientboid, crisktype, cpepflag, cdeficientflag, dreviewdate, dnextreviewdate) VALUES
(1551, 'I', 'AAAPC1551A', 'First Holder', 'CD1551', 'LD1551', '1201090000001551', 'CDDLOW', 'N', 'N', '2025-01-10', '2027-01-10'),
(1552, 'I', 'AAAPC1552B', 'First Holder', 'CD1552', 'LD1552', '1201090000001552', 'CDDLOW', 'N', 'N', '2025-01-10', '2027-01-10'),
(1552, 'I', 'AAAPC1551A', 'Second Holder', 'CD1552', 'LD1552', '1201090000001552', 'CDDLOW', 'N', 'N', '2025-01-10', '2027-01-10'),
(1553, 'C', 'AAAPC1552B', 'First Holder', 'CD1553', 'LD1553', '1201090000001553', 'CDDLOW', 'N', 'N', '2025-01-10', '2026-01-10'),
(1554, 'I', 'AAAPC1554D', 'First Holder', 'CD1554', 'LD1554', '1201090000001554', 'CDDLOW', 'N', 'N', '2025-01-10', '2027-01-10');

-- A date of the CDD file as the screen writes it (dd/MM/yyyy, with a time or without), or empty.
CREATE FUNCTION zensatro.cdd_file_date(p text) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN trim(coalesce(p, '')) = '' THEN NULL ELSE to_timestamp(split_part(trim(p), ' ', 1), 'DD/MM/YYYY')::timestamp END
$$;

-- The CDD file: a line a client row (common client number|entity|PAN|type|client code|risk type|PEP flag|PEP PAN|
-- review date|next review date|deficient flag|category change flag|category change PAN|old risk type|), ended by
-- "||||". Each row's CDD details take the file's values (icuact U).
CREATE PROCEDURE zensatro.sp_cmcddmodification(OUT oresult varchar, IN icuact varchar, IN icfilecdd varchar, IN icfiledir varchar)
LANGUAGE plpgsql AS $$
DECLARE f text[]; n integer := 0; k integer;
BEGIN
  FOR f IN SELECT string_to_array(l, '|') FROM zensatro.read_import_lines(icfilecdd) AS l LOOP
    CONTINUE WHEN coalesce(trim(f[1]), '') = '' OR array_length(f, 1) < 14;
    UPDATE zensatro.tblclcdddetails SET crisktype = nullif(trim(f[6]), ''), cpepflag = nullif(trim(f[7]), ''),
        cpeppan = nullif(trim(f[8]), ''), dreviewdate = zensatro.cdd_file_date(f[9]),
        dnextreviewdate = zensatro.cdd_file_date(f[10]), cdeficientflag = nullif(trim(f[11]), ''),
        ccategorychangepanflag = nullif(trim(f[12]), ''), ccategorychangepan = nullif(trim(f[13]), ''),
        coldrisktype = nullif(trim(f[14]), ''), dchangesdate = now()
    WHERE ncommonclientnumber = trim(f[1])::numeric AND cpannumber = trim(f[3]) AND coalesce(ctype, '') = trim(f[4]);
    GET DIAGNOSTICS k = ROW_COUNT;
    n := n + k;
  END LOOP;
  IF n = 0 THEN
    oresult := '01No client in the file';
  ELSE
    oresult := '99' || n || ' CDD Record(s) Modified';
  END IF;
END $$;

-- CKYC Data Reconcile: the CKYC registry's response file as Import reads it (the file's name, each record's client code
-- and CKYC reference number and its fields), the states and countries under the registry's codes, and the
-- corrections that Save keeps for the file (field, the client's value, the registry's value) with when Transmit sent
-- them to the back office (LD) and, as Save asked, to CDSL and NSDL.
CREATE TABLE zensatro.tbltempckycdet (cckycfilename varchar(200), cclientcode varchar(100), cconstitutiontype varchar(10),
    nacctholdertype numeric, nckycrefno numeric, capplicantprefix varchar(20), capplicantfirstname varchar(200),
    capplicantmiddlename varchar(200), capplicantlastname varchar(200), capplicantname varchar(400),
    cappmaidennameprefix varchar(20), capplicantmaidenname varchar(200), cfatherspouseflag varchar(10),
    cfatherspouseprefix varchar(20), cfatherspousename varchar(200), cmothername varchar(200), cgender varchar(10),
    cmaritalstatus varchar(10), cnationality varchar(10), coccupation varchar(10), ddateofbirth timestamp,
    cresidentialstatus varchar(10), ctaxidnumber varchar(50), ccountryofbirth varchar(50), cplaceofbirth varchar(100),
    npermanentaddresstype varchar(10), cpermanentaddress1 varchar(200), cpermanentaddress2 varchar(200),
    cpermanentaddress3 varchar(200), cpermanentcity varchar(100), cpermanentstate varchar(10), cpermanentcountry varchar(10),
    cpermanentpin varchar(20), ccorrespondenceaddress1 varchar(200), ccorrespondenceaddress2 varchar(200),
    ccorrespondenceaddress3 varchar(200), ccorrespondenceaddcity varchar(100), ccorrespondenceaddstate varchar(10),
    ccorrespondenceaddcountry varchar(10), ccorrespondencepincode varchar(20), nrestelephonestd numeric,
    nrestelephoneno numeric, nofficetelephonestd numeric, nofficetelephone numeric, nmobileisd numeric, nmobile numeric,
    nfaxstd numeric, nfaxno numeric, cemailid varchar(200), cremarks varchar(400), ddeclarationdate timestamp,
    cplaceofdeclaration varchar(100), ddateofkycverification timestamp, ctypeofdocument varchar(10), cipvname varchar(200),
    cipvdesignation varchar(100), cipvbranch varchar(100), cipvempcode varchar(50), crequestid varchar(50),
    crequestdate varchar(50), cversion varchar(20));
CREATE TABLE zensatro.tblckycreconcile (cckycfilename varchar(200), creconcilefile varchar(200), cclientcode varchar(100),
    cconstitutiontype varchar(50), cckycrefno varchar(50), cfieldname varchar(100), cccmdata varchar(400),
    cckycdata varchar(400), ccdslupdateflag char(1), cnsdlupdateflag char(1), dsavedon timestamp DEFAULT now(),
    cmaker varchar(100) DEFAULT current_user, dldtransmit timestamp, dcdsltransmit timestamp, dnsdltransmit timestamp);
CREATE TABLE IF NOT EXISTS zensatro.tblccmkraclpfradd (ncommonclientnumber numeric, nholder integer);
CREATE TABLE IF NOT EXISTS zensatro.tblccmkraaddressproof (caddressproofcode varchar(20), caddressproofdesc varchar(200));
ALTER TABLE zensatro.tblccmkrastates ADD COLUMN IF NOT EXISTS ccentralcode varchar(10);
ALTER TABLE zensatro.tblccmkracountry ADD COLUMN IF NOT EXISTS ccentralcode varchar(10);
ALTER TABLE zensatro.tblccmkracldetails ADD COLUMN IF NOT EXISTS cappmaidenprefix varchar(4000),
    ADD COLUMN IF NOT EXISTS cappmaidenname varchar(4000), ADD COLUMN IF NOT EXISTS cmothersmaidenname varchar(4000),
    ADD COLUMN IF NOT EXISTS cresdstatuscode varchar(4000), ADD COLUMN IF NOT EXISTS cpermaddresstypeflag varchar(4000),
    ADD COLUMN IF NOT EXISTS ddeclarationdate timestamp, ADD COLUMN IF NOT EXISTS cdeclarationplace varchar(4000),
    ADD COLUMN IF NOT EXISTS ddocipvdate timestamp, ADD COLUMN IF NOT EXISTS cdocsubmissioncode varchar(4000),
    ADD COLUMN IF NOT EXISTS cnameofpersondoingipv varchar(4000), ADD COLUMN IF NOT EXISTS cipvpersondesignation varchar(4000),
    ADD COLUMN IF NOT EXISTS cipvbranch varchar(4000), ADD COLUMN IF NOT EXISTS cipvempcode varchar(4000);
ALTER TABLE zensatro.tblccmclfatcadetails ADD COLUMN IF NOT EXISTS ctaxpayidnumber1 varchar(4000);
ALTER TABLE zensatro.tblldclshdet ADD COLUMN IF NOT EXISTS caddress1 varchar(4000), ADD COLUMN IF NOT EXISTS caddress2 varchar(4000),
    ADD COLUMN IF NOT EXISTS caddress3 varchar(4000), ADD COLUMN IF NOT EXISTS ccity varchar(4000),
    ADD COLUMN IF NOT EXISTS npincode numeric, ADD COLUMN IF NOT EXISTS cmobile varchar(4000), ADD COLUMN IF NOT EXISTS cemail varchar(4000);
ALTER TABLE zensatro.tblldclthdet ADD COLUMN IF NOT EXISTS caddress1 varchar(4000), ADD COLUMN IF NOT EXISTS caddress2 varchar(4000),
    ADD COLUMN IF NOT EXISTS caddress3 varchar(4000), ADD COLUMN IF NOT EXISTS ccity varchar(4000),
    ADD COLUMN IF NOT EXISTS npincode numeric, ADD COLUMN IF NOT EXISTS cmobile varchar(4000), ADD COLUMN IF NOT EXISTS cemail varchar(4000);
ALTER TABLE zensatro.tblcdslclstholder ADD COLUMN IF NOT EXISTS cshtitle varchar(4000), ADD COLUMN IF NOT EXISTS cthtitle varchar(4000),
    ADD COLUMN IF NOT EXISTS cshaddress1 varchar(4000), ADD COLUMN IF NOT EXISTS cshaddress2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshaddress3 varchar(4000), ADD COLUMN IF NOT EXISTS cshcity varchar(4000),
    ADD COLUMN IF NOT EXISTS cshpin varchar(4000), ADD COLUMN IF NOT EXISTS cshmobilenumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cshemailid varchar(4000), ADD COLUMN IF NOT EXISTS cthaddress1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthaddress2 varchar(4000), ADD COLUMN IF NOT EXISTS cthaddress3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthcity varchar(4000), ADD COLUMN IF NOT EXISTS cthpin varchar(4000),
    ADD COLUMN IF NOT EXISTS cthmobilenumber varchar(4000), ADD COLUMN IF NOT EXISTS cthemailid varchar(4000);
ALTER TABLE zensatro.tblnsdlclstholder ADD COLUMN IF NOT EXISTS cshaddr1 varchar(4000), ADD COLUMN IF NOT EXISTS cshaddr2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshaddr3 varchar(4000), ADD COLUMN IF NOT EXISTS cshcity varchar(4000),
    ADD COLUMN IF NOT EXISTS cshpincode varchar(4000), ADD COLUMN IF NOT EXISTS cshmobilenumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cshemailaddress varchar(4000), ADD COLUMN IF NOT EXISTS cshfathername varchar(4000),
    ADD COLUMN IF NOT EXISTS cthaddr1 varchar(4000), ADD COLUMN IF NOT EXISTS cthaddr2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthaddr3 varchar(4000), ADD COLUMN IF NOT EXISTS cthcity varchar(4000),
    ADD COLUMN IF NOT EXISTS cthpincode varchar(4000), ADD COLUMN IF NOT EXISTS cthmobilenumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cthemailaddress varchar(4000), ADD COLUMN IF NOT EXISTS cthfathername varchar(4000);
INSERT INTO zensatro.tblccmkrastates (cstatecode, cstatedesc, ccentralcode) VALUES ('MH155', 'MAHARASHTRA', 'MH');
INSERT INTO zensatro.tblccmkracountry (ccountrycode, ccountrydesc, ccentralcode) VALUES ('IN155', 'INDIA', 'IN');

-- Client 1555, whose first holder has the CKYC number 50015500000001.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype) VALUES (1555, 'CK1555', 'ASHA RAO', 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cprefix, cclientfirstname, cclientmiddlename, cclientlastname,
    ddateofbirth, cclientaddress1, cclientaddress2, cclientaddress3, cclientcity, cclientstate, cclientcountry, cclientpin,
    cmobilenumber, cemailaddress) VALUES
(1555, 'MRS', 'ASHA', ' ', 'RAO', '1985-03-01', '12 LAKE ROAD', 'ANDHERI', ' ', 'MUMBAI', 'MAHARASHTRA', 'INDIA', '400053',
 '9800001555', 'asha.rao@localhost');
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, cckycno, cgendercode, cmaritalstatuscode,
    cnationalitycode, cresdstatuscode, cfatherspouseflag, cfatherhusbandname, cmothersmaidenname) VALUES
(1555, 1, '50015500000001', 'F', '01', '01', 'R', '01', 'RAMESH RAO', 'SITA RAO');
INSERT INTO zensatro.tblccmkraclpfradd (ncommonclientnumber, nholder) VALUES (1555, 1);

-- Oracle's DECODE with ten and with thirteen search/result pairs and no default (the reconcile's occupations): the
-- first match, else NULL.
CREATE FUNCTION zensatro.decode(expr text, s1 text, r1 text, s2 text, r2 text, s3 text, r3 text, s4 text, r4 text, s5
    text, r5 text, s6 text, r6 text, s7 text, r7 text, s8 text, r8 text, s9 text, r9 text, s10 text, r10 text) RETURNS
    text
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4 WHEN s5
    THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7 WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10 END $$;
CREATE FUNCTION zensatro.decode(expr text, s1 text, r1 text, s2 text, r2 text, s3 text, r3 text, s4 text, r4 text, s5
    text, r5 text, s6 text, r6 text, s7 text, r7 text, s8 text, r8 text, s9 text, r9 text, s10 text, r10 text, s11 text,
    r11 text, s12 text, r12 text, s13 text, r13 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE expr WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4 WHEN s5
    THEN r5 WHEN s6 THEN r6 WHEN s7 THEN r7 WHEN s8 THEN r8 WHEN s9 THEN r9 WHEN s10 THEN r10 WHEN s11 THEN r11 WHEN s12
    THEN r12 WHEN s13 THEN r13 END $$;

CREATE SCHEMA IF NOT EXISTS pk_ckycdatareconcile;
GRANT USAGE ON SCHEMA pk_ckycdatareconcile TO PUBLIC;

-- Import: the response file, a header naming tbltempckycdet's columns (pipe-separated) and a line a record (dates as
-- YYYY-MM-DD), takes the place of the earlier import's records: the screen compares all that the table holds.
CREATE PROCEDURE pk_ckycdatareconcile.sp_readckyceodfile(OUT oresult varchar, IN icimportfile varchar, IN icfiledirectory varchar)
LANGUAGE plpgsql AS $$
DECLARE l text; head text[]; f text[]; n integer := 0;
BEGIN
  DELETE FROM zensatro.tbltempckycdet;
  FOR l IN SELECT * FROM zensatro.read_import_lines(icimportfile) LOOP
    f := string_to_array(l, '|');
    IF head IS NULL THEN
      head := (SELECT array_agg(lower(trim(x)) ORDER BY i) FROM unnest(f) WITH ORDINALITY AS u(x, i));
      CONTINUE;
    END IF;
    EXECUTE format('INSERT INTO zensatro.tbltempckycdet (cckycfilename, %s) SELECT $1, %s FROM (SELECT $2 AS f) s',
                   (SELECT string_agg(format('%I', h), ', ' ORDER BY i) FROM unnest(head) WITH ORDINALITY AS u(h, i) WHERE h <> ''),
                   (SELECT string_agg(format('nullif(trim(f[%s]), '''')::%s', i,
                           (SELECT data_type FROM information_schema.columns WHERE table_schema = 'zensatro'
                              AND table_name = 'tbltempckycdet' AND column_name = h)), ', ' ORDER BY i)
                      FROM unnest(head) WITH ORDINALITY AS u(h, i) WHERE h <> ''))
      USING icimportfile, f;
    n := n + 1;
  END LOOP;
  IF n = 0 THEN
    oresult := '01No CKYC record in the file';
  ELSE
    oresult := '99' || n || ' CKYC Record(s) Imported';
  END IF;
END $$;

-- Save: the screen's file of corrections (client code|constitution|CKYC reference|field|client's value|CKYC value|),
-- kept for the imported file with the CDSL and NSDL choices.
CREATE PROCEDURE pk_ckycdatareconcile.sp_readckycdata(OUT oresult varchar, IN icxmlfilename varchar, IN icxmldirectory varchar,
    IN iccdslupdateflag varchar, IN icnsdlupdateflag varchar, IN icckycfilename varchar)
LANGUAGE plpgsql AS $$
DECLARE f text[]; n integer := 0;
BEGIN
  FOR f IN SELECT string_to_array(l, '|') FROM zensatro.read_import_lines(icxmlfilename) AS l LOOP
    CONTINUE WHEN array_length(f, 1) < 6 OR coalesce(trim(f[1]), '') = '';
    INSERT INTO zensatro.tblckycreconcile (cckycfilename, creconcilefile, cclientcode, cconstitutiontype, cckycrefno,
        cfieldname, cccmdata, cckycdata, ccdslupdateflag, cnsdlupdateflag)
    VALUES (icckycfilename, icxmlfilename, trim(f[1]), trim(f[2]), trim(f[3]), trim(f[4]), trim(f[5]), trim(f[6]),
        iccdslupdateflag, icnsdlupdateflag);
    n := n + 1;
  END LOOP;
  IF n = 0 THEN
    oresult := '01No correction in the file';
  ELSE
    oresult := '99' || n || ' Correction(s) Saved';
  END IF;
END $$;

-- Transmit: the corrections kept for the imported file go to the back office (LD), then to CDSL and NSDL where Save
-- asked for them; each marks those it sends.
CREATE PROCEDURE pk_ckycdatareconcile.sp_transmitckycdatainld(OUT oresult varchar, IN icxmlfilename varchar)
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  UPDATE zensatro.tblckycreconcile SET dldtransmit = now() WHERE cckycfilename = icxmlfilename AND dldtransmit IS NULL;
  GET DIAGNOSTICS n = ROW_COUNT;
  oresult := CASE WHEN n = 0 THEN '01No correction to transmit for ' || coalesce(icxmlfilename, '') ELSE '99' || n || ' Correction(s) Transmitted' END;
END $$;
CREATE SCHEMA IF NOT EXISTS pk_cdslmodifytransmit;
GRANT USAGE ON SCHEMA pk_cdslmodifytransmit TO PUBLIC;
CREATE PROCEDURE pk_cdslmodifytransmit.sp_updateckycdata(OUT oresult varchar, IN icxmlfilename varchar)
LANGUAGE plpgsql AS $$
BEGIN
  UPDATE zensatro.tblckycreconcile SET dcdsltransmit = now()
  WHERE cckycfilename = icxmlfilename AND ccdslupdateflag = 'Y' AND dcdsltransmit IS NULL;
  oresult := '99';
END $$;
CREATE SCHEMA IF NOT EXISTS pk_nsdlmodifytransmit;
GRANT USAGE ON SCHEMA pk_nsdlmodifytransmit TO PUBLIC;
CREATE PROCEDURE pk_nsdlmodifytransmit.sp_updateckycdata(OUT oresult varchar, IN icxmlfilename varchar)
LANGUAGE plpgsql AS $$
BEGIN
  UPDATE zensatro.tblckycreconcile SET dnsdltransmit = now()
  WHERE cckycfilename = icxmlfilename AND cnsdlupdateflag = 'Y' AND dnsdltransmit IS NULL;
  oresult := '99';
END $$;
