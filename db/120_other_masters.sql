-- Other masters: the tables the screens read and the procedures
-- their Save and Delete call (ZENSATRO.sp_...). Each procedure takes the screen's arguments in the
-- screen's order: the result text first (OUT: "99" and a message when done, "98Error..." with the
-- reason otherwise), then the mode ("I" add, "U" edit, "D" delete) and the record's fields.
-- The linked databases that some SQL names (table@cmldlink) are this database (OracleSql drops the link).

CREATE TABLE zensatro.tblreason (
  nreasoncode numeric(4) PRIMARY KEY,
  creason varchar(60) NOT NULL);

CREATE TABLE zensatro.tblclriskreasonmast (
  criskreasoncode varchar(10) PRIMARY KEY,
  criskreasondesc varchar(100) NOT NULL);

-- The courier master's couriers; the L&D courier master (db/117) keeps its couriers per firm in the same table.
CREATE TABLE zensatro.tblcourier (
  ccouriercode varchar(10) NOT NULL,
  ccouriername varchar(30) NOT NULL,
  cfirmnumber varchar(10), ccourieraddress1 varchar(100), ccourieraddress2 varchar(100), ccourieraddress3 varchar(100),
  ccouriercity varchar(15), ncourierpincode numeric(6), ccourierstate varchar(20), ccouriercountry varchar(20));

CREATE TABLE zensatro.tblclportfoliomast (
  cportfoliocode varchar(10) PRIMARY KEY,
  cportfoliodesc varchar(100) NOT NULL);

CREATE TABLE zensatro.tblclbillcategory (
  cbillcode varchar(10) PRIMARY KEY,
  cbillcategory varchar(100) NOT NULL);

CREATE TABLE zensatro.tblccmclisicmast (
  clocalisiccode varchar(10) PRIMARY KEY,
  clocalisicdesc varchar(100),
  cglobalisiccode varchar(10),
  cglobalisicdes varchar(100));

CREATE TABLE zensatro.tblvelnedexscheme (
  cscheme varchar(25) PRIMARY KEY,
  nschemecharges numeric(5));

-- One code-and-description master: add, change or delete the row whose code is p_code.
CREATE FUNCTION zensatro.save_code_master(p_table text, p_codecol text, p_desccol text, p_uact varchar,
                                          p_code anyelement, p_desc varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  IF p_code IS NULL THEN RETURN '98Error: the code is empty'; END IF;
  IF upper(p_uact) IN ('I', 'U') AND trim(coalesce(p_desc, '')) = '' THEN RETURN '98Error: the description is empty'; END IF;
  IF upper(p_uact) = 'I' THEN
    EXECUTE format('SELECT count(*) FROM zensatro.%I WHERE %I = $1', p_table, p_codecol) INTO n USING p_code;
    IF n > 0 THEN RETURN '98Error: the code ' || p_code || ' already exists'; END IF;
    EXECUTE format('INSERT INTO zensatro.%I (%I, %I) VALUES ($1, $2)', p_table, p_codecol, p_desccol) USING p_code, p_desc;
    RETURN '99Record Saved Successfully';
  ELSIF upper(p_uact) = 'U' THEN
    EXECUTE format('UPDATE zensatro.%I SET %I = $2 WHERE %I = $1', p_table, p_desccol, p_codecol) USING p_code, p_desc;
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN RETURN '98Error: the code ' || p_code || ' does not exist'; END IF;
    RETURN '99Record Updated Successfully';
  ELSIF upper(p_uact) = 'D' THEN
    EXECUTE format('DELETE FROM zensatro.%I WHERE %I = $1', p_table, p_codecol) USING p_code;
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN RETURN '98Error: the code ' || p_code || ' does not exist'; END IF;
    RETURN '99Record Deleted Successfully';
  END IF;
  RETURN '98Error: unknown mode ' || coalesce(p_uact, '');
END $$;

CREATE PROCEDURE zensatro.sp_rejectreason(OUT oresult varchar, IN icuact varchar, IN inreasoncode numeric, IN icreasondescription varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblreason', 'nreasoncode', 'creason', icuact, inreasoncode, icreasondescription);
END $$;

CREATE PROCEDURE zensatro.sp_riskreasonmaster(OUT oresult varchar, IN iuact varchar, IN icriskreasoncode varchar, IN icriskreasondesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclriskreasonmast', 'criskreasoncode', 'criskreasondesc', iuact, icriskreasoncode, icriskreasondesc);
END $$;

CREATE PROCEDURE zensatro.sp_courier(OUT oresult varchar, IN icuact varchar, IN iccouriercode varchar, IN iccouriername varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblcourier', 'ccouriercode', 'ccouriername', icuact, iccouriercode, iccouriername);
END $$;

CREATE PROCEDURE zensatro.sp_portfoliomaster(OUT oresult varchar, IN iuact varchar, IN icportfoliocode varchar, IN icportfoliodesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclportfoliomast', 'cportfoliocode', 'cportfoliodesc', iuact, icportfoliocode, icportfoliodesc);
END $$;

CREATE PROCEDURE zensatro.sp_billcategorymaster(OUT oresult varchar, IN iuact varchar, IN icbillcode varchar, IN icbillcatedesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclbillcategory', 'cbillcode', 'cbillcategory', iuact, icbillcode, icbillcatedesc);
END $$;

CREATE PROCEDURE zensatro.sp_jrgscheme(OUT oresult varchar, IN iuact varchar, IN icscheme varchar, IN inschemecharges numeric)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(iuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblvelnedexscheme WHERE cscheme = icscheme) THEN
    oresult := '98Error: the scheme ' || icscheme || ' already exists';
  ELSIF upper(iuact) = 'I' THEN
    INSERT INTO zensatro.tblvelnedexscheme (cscheme, nschemecharges) VALUES (icscheme, inschemecharges);
    oresult := '99Record Saved Successfully';
  ELSIF upper(iuact) = 'U' THEN
    UPDATE zensatro.tblvelnedexscheme SET nschemecharges = inschemecharges WHERE cscheme = icscheme;
    oresult := '99Record Updated Successfully';
  ELSE
    DELETE FROM zensatro.tblvelnedexscheme WHERE cscheme = icscheme;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;

CREATE PROCEDURE zensatro.sp_isicmaster(OUT oresult varchar, IN iuact varchar, IN icisiclocalcode varchar, IN icisiclocaldesc varchar,
                                        IN icisicglobalcode varchar, IN icisicglobaldesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblccmclisicmast', 'clocalisiccode', 'clocalisicdesc', iuact, icisiclocalcode, icisiclocaldesc);
  IF oresult LIKE '99%' AND upper(iuact) <> 'D' THEN
    UPDATE zensatro.tblccmclisicmast SET cglobalisiccode = icisicglobalcode, cglobalisicdes = icisicglobaldesc
    WHERE clocalisiccode = icisiclocalcode;
  END IF;
END $$;

-- Derivatives Market (FrmBravaNixsMaster): the L&D scrip master "company" (company@cmldlink), its rows of
-- category FUTOPT being the derivatives, and the instrument types of the instrument master. ldbo names the
-- L&D owner whose firm list (ldbo.tblfirmcreation@cmldlink) is this database's.
CREATE TABLE zensatro.company (
  firmnumber varchar(10), code varchar(20), fibsacct varchar(20), oowncode varchar(20), facevalue numeric,
  marklot numeric, bookdate date, recorddate date, cut_date date, dividend numeric, right1 numeric, right2 numeric,
  bonus1 numeric, bonus2 numeric, rate numeric, premium numeric, corporateaction varchar(10), demat varchar(10),
  instrutyp varchar(10), category varchar(10), multiplier numeric, expirydate date, foperiod numeric,
  ccashsearchcode varchar(20), nhaircut numeric, nvalfactor numeric, nbaseunit numeric, cunitofmeasurement varchar(20),
  cunitoftrading varchar(20), nissuesize numeric, cbondscrip varchar(1), ntradeablelot numeric, npricenumerator numeric,
  npricedenominator numeric, ngeneralnumerator numeric, ngenerlorviliaminator numeric, cnbfceligible varchar(1),
  nnbfcratio numeric, cbloombergcode varchar(20), ccusipcode varchar(20), cseedolcode varchar(20), creuterscode varchar(20),
  nsectorcode numeric, canalystcode varchar(10), ninactive numeric, ncommodityt2t numeric, nmaxpositionlimit numeric,
  nrmsfee numeric, nagricommodity numeric, ccommoditygroup varchar(20), nphysical numeric, cshortname varchar(30),
  cexchangetoken varchar(20), cclearingcode varchar(20));
INSERT INTO zensatro.company (firmnumber, code, oowncode, category, demat) VALUES ('1', 'RELIANCE', 'RELIANCE', 'EQ        ', 'Y');

CREATE TABLE zensatro.instrument_master (instrument varchar(10), firm_code varchar(10), exp_day numeric);
INSERT INTO zensatro.instrument_master (instrument) VALUES ('FUTCUR'), ('FUTCOM'), ('FUTIDX'), ('FUTSTK'), ('OPTIDX'), ('OPTSTK');

CREATE SCHEMA IF NOT EXISTS ldbo;
GRANT USAGE ON SCHEMA ldbo TO dba;
CREATE OR REPLACE VIEW ldbo.tblfirmcreation AS SELECT * FROM zensatro.tblfirmcreation;
GRANT SELECT ON ldbo.tblfirmcreation TO dba;

-- One derivative for one firm: add ("I"), change ("U") or delete ("D") the FUTOPT row of that own code; its code is
-- the F and O underlying.
CREATE PROCEDURE zensatro.sp_bravanixsmarket(OUT oresult varchar, IN iuact varchar, IN icfirmnumber varchar, IN icowncode varchar,
  IN inmultiplier numeric, IN icinstrutyp varchar, IN inbaseunit numeric, IN icunitofmeasurement varchar, IN icunitoftrading varchar,
  IN intradeablelot numeric, IN ingeneralnumerator numeric, IN ingeneraldenominator numeric, IN inpricenumerator numeric,
  IN inpricedenominator numeric, IN inperiod numeric, IN idexpirydate date, IN icdemat varchar, IN iccashsearchcode varchar,
  IN icbloombergcode varchar, IN iccusipcode varchar, IN icseedolcode varchar, IN icreuterscode varchar, IN icbondscrip varchar,
  IN icfounderlying varchar, IN icshortname varchar, IN icexchangetoken varchar, IN icclearingcode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(iuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.company
      WHERE firmnumber = icfirmnumber AND oowncode = icowncode AND category = 'FUTOPT    ') THEN
    oresult := '98Error: ' || icowncode || ' already exists for firm ' || icfirmnumber;
    RETURN;
  END IF;
  DELETE FROM zensatro.company WHERE firmnumber = icfirmnumber AND oowncode = icowncode AND category = 'FUTOPT    ';
  IF upper(iuact) = 'D' THEN
    oresult := '99Record Deleted Successfully';
    RETURN;
  END IF;
  INSERT INTO zensatro.company (firmnumber, code, oowncode, category, multiplier, instrutyp, nbaseunit, cunitofmeasurement,
    cunitoftrading, ntradeablelot, ngeneralnumerator, ngenerlorviliaminator, npricenumerator, npricedenominator, foperiod,
    expirydate, demat, ccashsearchcode, cbloombergcode, ccusipcode, cseedolcode, creuterscode, cbondscrip, cshortname,
    cexchangetoken, cclearingcode)
  VALUES (icfirmnumber, icfounderlying, icowncode, 'FUTOPT    ', inmultiplier, icinstrutyp, inbaseunit, icunitofmeasurement,
    icunitoftrading, intradeablelot, ingeneralnumerator, ingeneraldenominator, inpricenumerator, inpricedenominator, inperiod,
    idexpirydate, icdemat, iccashsearchcode, icbloombergcode, iccusipcode, icseedolcode, icreuterscode, icbondscrip, icshortname,
    icexchangetoken, icclearingcode);
  oresult := '99Record Saved Successfully';
END $$;

-- Oracle's TRIM of a number or a date (TRIM(tblclacccategory.nrisklevel), TRIM(...deffectivefromdate)): the
-- Oracle stand-in sends TRIM(x) as btrim(x), and for these the text is Oracle's.
CREATE FUNCTION zensatro.btrim(numeric) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT $1::text $$;
CREATE FUNCTION zensatro.btrim(timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT upper(to_char($1, 'DD-MON-YYYY')) $$;
CREATE FUNCTION zensatro.btrim(pg_catalog.date) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT upper(to_char($1, 'DD-MON-YYYY')) $$;

-- Account Category Master and the CDD documents its two document lists offer.
CREATE TABLE zensatro.tblclcdddocmast (cdoccode varchar(10) PRIMARY KEY, cdocdesc varchar(100));
INSERT INTO zensatro.tblclcdddocmast VALUES ('PAN', 'PAN CARD'), ('PASSPORT', 'PASSPORT'), ('AADHAAR', 'AADHAAR CARD');
CREATE TABLE zensatro.tblclacccategory (
  ccategorycode varchar(10) PRIMARY KEY, ccategorydesc varchar(100), nrisklevel numeric(2), nindreviewperiod numeric(4),
  nnonindreviewperiod numeric(4), deffectivefromdate date, cinddocrequired varchar(500), cnoninddocrequired varchar(500));
CREATE PROCEDURE zensatro.sp_accountcategorymast(OUT oresult varchar, IN iuact varchar, IN iccategorycode varchar, IN iccategorydesc varchar,
  IN inrisklevel numeric, IN inindreviewperiod numeric, IN innonindreviewperiod numeric, IN ideffectivefromdate date,
  IN icinddocrequired varchar, IN icnoninddocrequired varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclacccategory', 'ccategorycode', 'ccategorydesc', iuact, iccategorycode, iccategorydesc);
  IF oresult LIKE '99%' AND upper(iuact) <> 'D' THEN
    UPDATE zensatro.tblclacccategory SET nrisklevel = inrisklevel, nindreviewperiod = inindreviewperiod,
      nnonindreviewperiod = innonindreviewperiod, deffectivefromdate = ideffectivefromdate,
      cinddocrequired = icinddocrequired, cnoninddocrequired = icnoninddocrequired
    WHERE ccategorycode = iccategorycode;
  END IF;
END $$;

-- CM Proof Master (the proof groups: their document date type D/E/O and KRA entity) and CM Document Master (the
-- documents of each proof; the uploaded format's bytes stay empty here, the file goes to the FTP host). Delete
-- sends the first six arguments only.
CREATE TABLE zensatro.tblcmproof (cproofid varchar(10) PRIMARY KEY, cproofdesc varchar(100), cdocdatetype varchar(1), ckracategory varchar(1));
CREATE PROCEDURE zensatro.sp_groupdocument(OUT oresult varchar, IN icuact varchar, IN icgroupcode varchar, IN icgroupdescription varchar,
  IN icdatetype varchar, IN ickraentity varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblcmproof', 'cproofid', 'cproofdesc', icuact, icgroupcode, icgroupdescription);
  IF oresult LIKE '99%' AND upper(icuact) <> 'D' THEN
    UPDATE zensatro.tblcmproof SET cdocdatetype = icdatetype, ckracategory = ickraentity WHERE cproofid = icgroupcode;
  END IF;
END $$;
CREATE TABLE zensatro.tblcmdocument (ndocumentid numeric(10) PRIMARY KEY, cproofid varchar(10), cdocumentcode varchar(10),
  cdocumentdesc varchar(100), cuploadformat varchar(1), cfilename varchar(200), pdocformat bytea);
CREATE PROCEDURE zensatro.sp_document(OUT oresult varchar, IN icuact varchar, IN icproofid varchar, IN icdocumentcode varchar,
  IN icdocumentdesc varchar, IN indocumentid numeric, IN icuploadformat varchar DEFAULT NULL, IN icfilename varchar DEFAULT NULL)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblcmdocument WHERE cproofid = icproofid AND cdocumentcode = icdocumentcode) THEN
      oresult := '98Error: the document ' || icdocumentcode || ' already exists for ' || icproofid;
      RETURN;
    END IF;
    INSERT INTO zensatro.tblcmdocument (ndocumentid, cproofid, cdocumentcode, cdocumentdesc, cuploadformat, cfilename)
    VALUES ((SELECT coalesce(max(ndocumentid), 0) + 1 FROM zensatro.tblcmdocument), icproofid, icdocumentcode, icdocumentdesc,
            icuploadformat, icfilename);
    oresult := '99Record Saved Successfully';
  ELSIF upper(icuact) = 'U' THEN
    UPDATE zensatro.tblcmdocument SET cproofid = icproofid, cdocumentcode = icdocumentcode, cdocumentdesc = icdocumentdesc,
      cuploadformat = icuploadformat, cfilename = coalesce(icfilename, cfilename) WHERE ndocumentid = indocumentid;
    oresult := '99Record Updated Successfully';
  ELSE
    DELETE FROM zensatro.tblcmdocument WHERE ndocumentid = indocumentid;
    oresult := '99Record Deleted Successfully';
    RETURN;
  END IF;
  -- A document with its format: the file the screen sent by FTP before, from the import folder.
  IF icuploadformat = 'Y' AND coalesce(icfilename, '') <> '' THEN
    UPDATE zensatro.tblcmdocument
    SET pdocformat = pg_read_binary_file(rtrim((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), '/') || '/' || icfilename)
    WHERE cproofid = icproofid AND cdocumentcode = icdocumentcode;
  END IF;
END $$;

-- Employee Master, with the L&D zones and branches it offers (ldbo.tblzonalmaster, ldbo.branchho over the link).
CREATE TABLE IF NOT EXISTS ldbo.tblzonalmaster (czocode varchar(10), czoname varchar(100), cfirmnumber varchar(10),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100));
INSERT INTO ldbo.tblzonalmaster VALUES ('WEST', 'WESTERN ZONE', '1'), ('NORTH', 'NORTHERN ZONE', '1');
INSERT INTO ldbo.branchho (firmnumber, branchcode, branchname) VALUES ('1', 'MUM', 'MUMBAI');
GRANT ALL ON ldbo.tblzonalmaster, ldbo.branchho TO dba;
CREATE TABLE zensatro.tblempmaster (
  cempcode varchar(10) PRIMARY KEY, cempname varchar(100), cpannumber varchar(10), cbranchname varchar(100), czone varchar(100),
  djoiningdate date, dreleiveddate date, cdepartment varchar(50), cempgrade varchar(30), cckycempcode varchar(20),
  cckycbranchcode varchar(20), cckycregioncode varchar(20), cckycficode varchar(20), cdesignation varchar(50),
  cckycorgname varchar(100), cckycipvempcode varchar(20));
CREATE PROCEDURE zensatro.sp_employee(OUT oresult varchar, IN icuact varchar, IN icemployeecode varchar, IN icemployeename varchar,
  IN icpannumber varchar, IN icbranchname varchar, IN iczone varchar, IN idjoiningdate date, IN idreleivingdate date,
  IN icdepartment varchar, IN icemployeetype varchar, IN icckycempcode varchar, IN icckycbrcode varchar, IN icckycregcode varchar,
  IN icckycficode varchar, IN icdesignation varchar, IN icckycorgname varchar, IN icckycipvempcode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblempmaster', 'cempcode', 'cempname', icuact, icemployeecode, icemployeename);
  IF oresult LIKE '99%' AND upper(icuact) <> 'D' THEN
    UPDATE zensatro.tblempmaster SET cpannumber = icpannumber, cbranchname = icbranchname, czone = iczone,
      djoiningdate = idjoiningdate, dreleiveddate = idreleivingdate, cdepartment = icdepartment, cempgrade = icemployeetype,
      cckycempcode = icckycempcode, cckycbranchcode = icckycbrcode, cckycregioncode = icckycregcode, cckycficode = icckycficode,
      cdesignation = icdesignation, cckycorgname = icckycorgname, cckycipvempcode = icckycipvempcode
    WHERE cempcode = icemployeecode;
  END IF;
END $$;

-- Introducer Master: its columns beside those of the L&D introducers per firm (db/117's table).
CREATE TABLE IF NOT EXISTS zensatro.tblintroducer (cintroducercode varchar(10), cintroducername varchar(30));
ALTER TABLE zensatro.tblintroducer ADD COLUMN IF NOT EXISTS caddress1 varchar(100), ADD COLUMN IF NOT EXISTS caddress2 varchar(100),
  ADD COLUMN IF NOT EXISTS caddress3 varchar(100), ADD COLUMN IF NOT EXISTS ccountry varchar(50), ADD COLUMN IF NOT EXISTS cstate varchar(50),
  ADD COLUMN IF NOT EXISTS ccity varchar(50), ADD COLUMN IF NOT EXISTS cpin varchar(10), ADD COLUMN IF NOT EXISTS cmobilenumber varchar(20),
  ADD COLUMN IF NOT EXISTS cofficenumber varchar(20), ADD COLUMN IF NOT EXISTS cfaxnumber varchar(20), ADD COLUMN IF NOT EXISTS cpannumber varchar(10),
  ADD COLUMN IF NOT EXISTS cemailaddress varchar(100), ADD COLUMN IF NOT EXISTS ncommission numeric(7, 2);
CREATE PROCEDURE zensatro.sp_introducer(OUT oresult varchar, IN icuact varchar, IN icintroducercode varchar, IN icintroducername varchar,
  IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccountry varchar, IN icstate varchar, IN iccity varchar,
  IN icpin varchar, IN icmobilenumber varchar, IN icofficenumber varchar, IN icfaxnumber varchar, IN icpannumber varchar,
  IN icemailaddress varchar, IN incommission numeric)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblintroducer', 'cintroducercode', 'cintroducername', icuact, icintroducercode, icintroducername);
  IF oresult LIKE '99%' AND upper(icuact) <> 'D' THEN
    UPDATE zensatro.tblintroducer SET caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3, ccountry = iccountry,
      cstate = icstate, ccity = iccity, cpin = icpin, cmobilenumber = icmobilenumber, cofficenumber = icofficenumber,
      cfaxnumber = icfaxnumber, cpannumber = icpannumber, cemailaddress = icemailaddress, ncommission = incommission
    WHERE cintroducercode = icintroducercode;
  END IF;
END $$;

-- Master Label: the L&D label identifiers of each firm (its save sends a file to the FTP host for SP_CMMASTERLABEL).
CREATE TABLE IF NOT EXISTS ldbo.tblmasterlabelidentifier (coldidentifier varchar(30), clabelidentifier varchar(30), cdatatype varchar(10),
  nstartfrom numeric, nendto numeric, dstartfrom date, nlabelnumber numeric, cfirmnumber varchar(10));
GRANT ALL ON ldbo.tblmasterlabelidentifier TO dba;
INSERT INTO ldbo.tblmasterlabelidentifier (coldidentifier, clabelidentifier, cdatatype, nstartfrom, nendto, dstartfrom, nlabelnumber, cfirmnumber) VALUES
('CFIELD1', 'Occupation', 'Character', 0, 0, DATE '2020-04-01', 1, '1'),
('NFIELD1', 'Dependants', 'Numeric', 0, 10, DATE '2020-04-01', 2, '1');
-- Its save: the file the screen sent by FTP into the import folder (per row the old identifier, label, data type,
-- range, dates, label number and firm; a last line of commas) gives each of the firm's identifiers its label,
-- type and range.
CREATE PROCEDURE zensatro.sp_cmmasterlabel(OUT oresult varchar, IN iuact varchar, IN icfilename varchar, IN icfiledir varchar)
LANGUAGE plpgsql AS $$
DECLARE r text[];
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), icfilename) LOOP
    UPDATE ldbo.tblmasterlabelidentifier SET clabelidentifier = r[2], cdatatype = r[3], nstartfrom = nullif(r[4], '')::numeric,
      nendto = nullif(r[5], '')::numeric
    WHERE cfirmnumber = r[9] AND coldidentifier = r[1];
  END LOOP;
  oresult := '99Record Saved Successfully';
END $$;

-- Product and Sub-product Masters.
CREATE PROCEDURE zensatro.sp_product(OUT oresult varchar, IN icuact varchar, IN icproductcode varchar, IN icproductname varchar,
  IN idstartdate date, IN idenddate date, IN icapprovedby varchar, IN icremarks varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblproduct', 'cproductcode', 'cproductname', icuact, icproductcode, icproductname);
  IF oresult LIKE '99%' AND upper(icuact) <> 'D' THEN
    UPDATE zensatro.tblproduct SET dstartdate = idstartdate, denddate = idenddate, capprovedby = icapprovedby, cremarks = icremarks
    WHERE cproductcode = icproductcode;
  END IF;
END $$;
CREATE TABLE zensatro.tblsubproduct (csubproductcode varchar(10) PRIMARY KEY, csubproductname varchar(100), cproductcode varchar(10),
  dstartdate date, denddate date, capprovedby varchar(50), cremarks varchar(200));
CREATE PROCEDURE zensatro.sp_subproduct(OUT oresult varchar, IN icuact varchar, IN icsubproductcode varchar, IN icsubproductname varchar,
  IN icproductcode varchar, IN idstartdate date, IN idenddate date, IN icapprovedby varchar, IN icremarks varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblsubproduct', 'csubproductcode', 'csubproductname', icuact, icsubproductcode, icsubproductname);
  IF oresult LIKE '99%' AND upper(icuact) <> 'D' THEN
    UPDATE zensatro.tblsubproduct SET cproductcode = icproductcode, dstartdate = idstartdate, denddate = idenddate,
      capprovedby = icapprovedby, cremarks = icremarks
    WHERE csubproductcode = icsubproductcode;
  END IF;
END $$;

-- Profile Master (the client risk profiles and what a score below and above 65 leads to).
CREATE TABLE zensatro.tblutiprofile (nprofilecode numeric(5) PRIMARY KEY, cprofilename varchar(100), cscorebelow65 varchar(100),
  cscoreabove65 varchar(100), nreviewperiod numeric(4), cdestprofilename varchar(100));
CREATE PROCEDURE zensatro.sp_utiprofilemaster(OUT oresult varchar, IN iuact varchar, IN inprofilecode varchar, IN icprofilename varchar,
  IN icscorebelow65 varchar, IN icscoreabove65 varchar, IN inreviewperiod numeric, IN icdestprofilename varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblutiprofile', 'nprofilecode', 'cprofilename', iuact, inprofilecode::numeric, icprofilename);
  IF oresult LIKE '99%' AND upper(iuact) <> 'D' THEN
    UPDATE zensatro.tblutiprofile SET cscorebelow65 = icscorebelow65, cscoreabove65 = icscoreabove65, nreviewperiod = inreviewperiod,
      cdestprofilename = icdestprofilename
    WHERE nprofilecode = inprofilecode::numeric;
  END IF;
END $$;

-- Profile Setting: the profile row (db/070) also holds whether jobbing brokerage slabs show and how many checkers
-- verify; the screen reads them through Sp_GetProfileDetails and saves the row through sp_profile.
ALTER TABLE zensatro.tblprofile ADD COLUMN cshowjobbingbrokerage varchar(1), ADD COLUMN nnumberofcheckers numeric(2);
CREATE OR REPLACE PROCEDURE zensatro.sp_getprofiledetails(OUT ocurprofile refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocurprofile FOR
    SELECT cldusername, cldpassword, cldconnectstring, cldcdslusername, cldcdslpassword, cldcdslconnectstring,
           cldndslusername, cldnsdlpassword, cldnsdlconnectstring, cshowjobbingbrokerage, nnumberofcheckers
    FROM zensatro.tblprofile;
END $$;
CREATE PROCEDURE zensatro.sp_profile(OUT oresult varchar, IN icuact varchar, IN icldusername varchar, IN icldconnectstring varchar,
  IN icldcdslusername varchar, IN icldcdslconnectstring varchar, IN icldndslusername varchar, IN icldnsdlconnectstring varchar,
  IN icshowjobbingbrokerage varchar, IN innumberofcheckers numeric, IN icldpassword varchar, IN icldcdslpassword varchar,
  IN icldnsdlpassword varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(icuact) = 'I' THEN
    INSERT INTO zensatro.tblprofile (cldusername, cldpassword, cldconnectstring, cldcdslusername, cldcdslpassword, cldcdslconnectstring,
      cldndslusername, cldnsdlpassword, cldnsdlconnectstring, cshowjobbingbrokerage, nnumberofcheckers)
    VALUES (icldusername, icldpassword, icldconnectstring, icldcdslusername, icldcdslpassword, icldcdslconnectstring,
      icldndslusername, icldnsdlpassword, icldnsdlconnectstring, icshowjobbingbrokerage, innumberofcheckers);
    oresult := '99Record Saved Successfully';
  ELSE
    UPDATE zensatro.tblprofile SET cldusername = icldusername, cldpassword = icldpassword, cldconnectstring = icldconnectstring,
      cldcdslusername = icldcdslusername, cldcdslpassword = icldcdslpassword, cldcdslconnectstring = icldcdslconnectstring,
      cldndslusername = icldndslusername, cldnsdlpassword = icldnsdlpassword, cldnsdlconnectstring = icldnsdlconnectstring,
      cshowjobbingbrokerage = icshowjobbingbrokerage, nnumberofcheckers = innumberofcheckers;
    oresult := '99Record Updated Successfully';
  END IF;
END $$;

-- Oracle's DECODE with four search/result pairs (the CM proof grid's document date type), beyond orafce's three;
-- as in Oracle, a NULL matches a NULL (or '') search.
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text,
                                s4 anyelement, r4 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 OR (expr IS NULL AND s3::text = '') THEN r3
              WHEN expr IS NOT DISTINCT FROM s4 OR (expr IS NULL AND s4::text = '') THEN r4 END
$$;

-- The product and the proof that the sub-product and CM document screens offer in their look-ups.
INSERT INTO zensatro.tblproduct (cproductcode, cproductname) VALUES ('CASH', 'Cash Market');
INSERT INTO zensatro.tblcmproof (cproofid, cproofdesc, cdocdatetype, ckracategory) VALUES ('POI', 'Proof of Identity', 'D', 'B');

-- The CDSL back office's company row (dpCdsl.tblCompanymaster@cmcdsllink) whose DP id Profile Setting reads after a save.
CREATE SCHEMA IF NOT EXISTS dpcdsl;
GRANT USAGE ON SCHEMA dpcdsl TO dba;
CREATE TABLE IF NOT EXISTS dpcdsl.tblcompanymaster (ndpid numeric, nfirmnumber numeric);
GRANT ALL ON dpcdsl.tblcompanymaster TO dba;
INSERT INTO dpcdsl.tblcompanymaster (ndpid, nfirmnumber) SELECT 12000000, 1 WHERE NOT EXISTS (SELECT 1 FROM dpcdsl.tblcompanymaster);
