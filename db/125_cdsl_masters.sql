-- The CDSL and NSDL masters: the depository back offices' master tables that the
-- screens read over @cmcdsllink (schema dpcdsl) and @cmnsdllink (schema dpnsdl), one copy in each schema, and
-- the procedures their Save and Delete call (the iuact/icuact argument: I add, U change, D delete).
DO $$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['dpcdsl', 'dpnsdl'] LOOP
    EXECUTE format('CREATE TABLE %I.tblzomast (nfirmnumber numeric, czocode varchar(10), czoname varchar(60),
      caddress1 varchar(60), caddress2 varchar(60), caddress3 varchar(60), ccity varchar(25), cstate varchar(25), cpin varchar(10))', s);
    EXECUTE format('CREATE TABLE %I.tblromast (nfirmnumber numeric, czocode varchar(10), crocode varchar(10), croname varchar(60),
      caddress1 varchar(60), caddress2 varchar(60), caddress3 varchar(60), ccity varchar(25), cstate varchar(25), cpin varchar(10))', s);
    EXECUTE format('CREATE TABLE %I.tblbrmast (nfirmnumber numeric, crocode varchar(10), cbranchcode varchar(10), cbranchname varchar(60),
      cbranchaddress1 varchar(60), cbranchaddress2 varchar(60), cbranchaddress3 varchar(60), cbranchcity varchar(40), cbranchstate varchar(40),
      cbranchcountry varchar(40), cbranchzip varchar(10), cbranchphone1 varchar(20), cbranchfax varchar(20), cbranchemail varchar(60))', s);
    EXECUTE format('CREATE TABLE %I.tblfamily (nfirmnumber numeric, cbranchcode varchar(10), cfamilycode varchar(10), cfamilyname varchar(60),
      caddress1 varchar(60), caddress2 varchar(60), caddress3 varchar(60), ccity varchar(25), cstate varchar(25), ccountry varchar(25), cpin varchar(10))', s);
    EXECUTE format('CREATE TABLE %I.tblremimast (nfirmnumber numeric, cbranchcode varchar(10), cremissiercode varchar(10), cremissiername varchar(60),
      cremissieraddress1 varchar(60), cremissieraddress2 varchar(60), cremissieraddress3 varchar(60))', s);
    EXECUTE format('CREATE TABLE %I.tblgroup (nfirmnumber numeric, cgroupcode varchar(10), cgroupname varchar(60), cremarks varchar(200))', s);
    EXECUTE format('CREATE TABLE %I.tblaccountgroup (caccountgroupcode varchar(10), caccountgrouptype varchar(40))', s);
    EXECUTE format('CREATE TABLE %I.tblgeneralacct (nfirmnumber numeric, caccountcode varchar(10), caccountname varchar(60),
      cgroupcode varchar(10), cbranchcode varchar(10), cdpaccount varchar(20))', s);
    EXECUTE format('CREATE TABLE %I.tbldebarredentity (nfirmnumber numeric, ncode numeric, caccountname varchar(100), cpannumber varchar(10),
      caddress1 varchar(60), caddress2 varchar(60), caddress3 varchar(60), ccity varchar(25), npincode numeric, ctelephone1 varchar(20),
      ctelephone2 varchar(20), dstartdate date, denddate date)', s);
    EXECUTE format('CREATE TABLE %I.tblisin (cisincode varchar(12), cisinshortname varchar(60))', s);
    EXECUTE format('CREATE TABLE %I.tblclientmaster (nfirmnumber numeric, cclientboid varchar(16), cclientname varchar(100))', s);
    EXECUTE format('CREATE VIEW %I.tblclmast AS SELECT * FROM %I.tblclientmaster', s, s);
    EXECUTE format('CREATE TABLE %I.tblpromoters (nfirmnumber numeric, cclientboid varchar(16), cisincode varchar(12))', s);
    EXECUTE format('CREATE TABLE %I.tblnsdldpmaster (cdpid varchar(10), cdpname varchar(100), cdpaddress1 varchar(60), cdpaddress2 varchar(60),
      cdpaddress3 varchar(60), cdpaddress4 varchar(60), cdpzipcode varchar(10), cdpphone varchar(20), cdpfax varchar(20))', s);
    EXECUTE format('CREATE TABLE %I.tblcourier (cfirmnumber varchar(10), ccouriercode varchar(10), ccouriername varchar(60))', s);
    EXECUTE format('CREATE TABLE %I.tblcourierdtl (ccouriercode varchar(10), ccourieraddress1 varchar(60), ccourieraddress2 varchar(60),
      ccourieraddress3 varchar(60), ccouriercity varchar(25), ccourierstate varchar(25), ccouriercountry varchar(25), ccourierzip varchar(10),
      ccourierphone1 varchar(20), ccourierphone2 varchar(20), ccourierfax varchar(20), ccourieremail varchar(60),
      ccouriercontactpersonname varchar(60), ccouriercontactpersondesg varchar(40))', s);
  END LOOP;
END $$;
-- CDSL keeps its rejection codes in tblrejectionmast, NSDL in tblrejreason.
CREATE TABLE dpcdsl.tblrejectionmast (nrejectioncode numeric, crejectiondesc varchar(200));
CREATE TABLE dpnsdl.tblrejreason (crejectioncode varchar(10), crejectionreason varchar(200));

-- The SMS message screens' output types (the SMS type table of db/121 with their columns): the seeded messages
-- are output types of their own numbers.
ALTER TABLE zensatro.tblsmstype ADD COLUMN nsmsoutputtype varchar(10), ADD COLUMN csmsoutputdesc varchar(100);
UPDATE zensatro.tblsmstype SET nsmsoutputtype = nsmstype::text, csmsoutputdesc = csmsdesc;

-- The depositories' company table is this database's (tblcompany) without its region column: the back offices'
-- company rows have none, and their region lists join tblcompany by firm and order by the region's code.
DO $$
DECLARE
  s text;
  cols text;
BEGIN
  SELECT string_agg(quote_ident(column_name), ', ' ORDER BY ordinal_position) INTO cols
    FROM information_schema.columns WHERE table_schema = 'zensatro' AND table_name = 'tblcompany' AND column_name <> 'crocode';
  FOREACH s IN ARRAY ARRAY['dpcdsl', 'dpnsdl'] LOOP
    EXECUTE format('CREATE VIEW %I.tblcompany AS SELECT %s FROM zensatro.tblcompany', s, cols);
  END LOOP;
END $$;

-- Zonal master (FrmCDSLZonalmaster): add ("I": the zone in each firm of the "~"-joined list), change ("U") or delete
-- ("D") a zone of the depository's tblzomast. A refusal is Oracle's user error, which the screen shows.
CREATE FUNCTION zensatro.save_dp_zone(s text, icfirmnumber varchar, iczocode varchar, iczoname varchar, icaddress1 varchar,
  icaddress2 varchar, icaddress3 varchar, icstate varchar, iccity varchar, icpin varchar, iuact varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
  n integer;
BEGIN
  IF iuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblzomast WHERE czocode = $1 AND nfirmnumber = ANY ($2)', s) INTO n USING iczocode, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Zonal Code ' || iczocode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblzomast (nfirmnumber, czocode, czoname, caddress1, caddress2, caddress3, ccity, cstate, cpin)
      SELECT f, $1, $2, $3, $4, $5, $6, $7, $8 FROM unnest($9) f', s)
      USING iczocode, iczoname, icaddress1, icaddress2, icaddress3, iccity, icstate, icpin, firms;
    RETURN '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblzomast SET czoname = $2, caddress1 = $3, caddress2 = $4, caddress3 = $5, ccity = $6, cstate = $7, cpin = $8
      WHERE czocode = $1', s) USING iczocode, iczoname, icaddress1, icaddress2, icaddress3, iccity, icstate, icpin;
    RETURN '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblromast WHERE czocode = $1', s) INTO n USING iczocode;
    IF n > 0 THEN RETURN 'ORA-20001: Zonal Code ' || iczocode || ' has regions.'; END IF;
    EXECUTE format('DELETE FROM %I.tblzomast WHERE czocode = $1', s) USING iczocode;
    RETURN '99~Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(iuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslzonalmast(OUT oresult varchar, IN icfirmnumber varchar, IN iczocode varchar, IN iczoname varchar,
  IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN icstate varchar, IN iccity varchar, IN icpin varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_zone('dpcdsl', icfirmnumber, iczocode, iczoname, icaddress1, icaddress2, icaddress3, icstate, iccity, icpin, iuact);
END $$;
CREATE PROCEDURE zensatro.sp_ndslzonalmast(OUT oresult varchar, IN icfirmnumber varchar, IN iczocode varchar, IN iczoname varchar,
  IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN icstate varchar, IN iccity varchar, IN icpin varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_zone('dpnsdl', icfirmnumber, iczocode, iczoname, icaddress1, icaddress2, icaddress3, icstate, iccity, icpin, iuact);
END $$;

-- Region master (FrmCDSLRegionMaster): a region of a zone in each firm of the list; a region with branches stays.
CREATE PROCEDURE zensatro.sp_cdslregionmast(OUT oresult varchar, IN icfirmnumber varchar, IN iczocode varchar, IN icrocode varchar,
  IN icroname varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
BEGIN
  IF iuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpcdsl.tblromast WHERE crocode = icrocode AND nfirmnumber = ANY (firms)) THEN
      oresult := 'ORA-20001: Region Code ' || icrocode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO dpcdsl.tblromast (nfirmnumber, czocode, crocode, croname, caddress1, caddress2, caddress3)
      SELECT f, iczocode, icrocode, icroname, icaddress1, icaddress2, icaddress3 FROM unnest(firms) f;
    oresult := '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    UPDATE dpcdsl.tblromast SET croname = icroname, caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3
      WHERE crocode = icrocode;
    oresult := '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    IF EXISTS (SELECT 1 FROM dpcdsl.tblbrmast WHERE crocode = icrocode) THEN
      oresult := 'ORA-20001: Region Code ' || icrocode || ' has branches.'; RETURN;
    END IF;
    DELETE FROM dpcdsl.tblromast WHERE crocode = icrocode;
    oresult := '99~Record Deleted Successfully';
  END IF;
END $$;

-- NSDL group master (FrmNSDLGroupMaster): a group in each firm of the list.
CREATE PROCEDURE zensatro.sp_nsdlgroupmast(OUT oresult varchar, IN icfirmnumber varchar, IN icgroupcode varchar, IN icgroupname varchar,
  IN icgroupremark varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
BEGIN
  IF iuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpnsdl.tblgroup WHERE cgroupcode = icgroupcode AND nfirmnumber = ANY (firms)) THEN
      oresult := 'ORA-20001: Group Code ' || icgroupcode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO dpnsdl.tblgroup (nfirmnumber, cgroupcode, cgroupname, cremarks) SELECT f, icgroupcode, icgroupname, icgroupremark FROM unnest(firms) f;
    oresult := '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    UPDATE dpnsdl.tblgroup SET cgroupname = icgroupname, cremarks = icgroupremark WHERE cgroupcode = icgroupcode;
    oresult := '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    DELETE FROM dpnsdl.tblgroup WHERE cgroupcode = icgroupcode;
    oresult := '99~Record Deleted Successfully';
  END IF;
END $$;

-- Rejection master (frmCDSLRejectionMaster): a rejection code with its reason, CDSL's in tblrejectionmast, NSDL's in
-- tblrejreason (the firm number it passes is fixed; the codes are the depository's own). The screen shows the answer
-- after its two-character result (99 done, 98 refused).
CREATE PROCEDURE zensatro.sp_cdslrejectmaster(OUT oresult varchar, IN imuact varchar, IN infirmnumber numeric, IN icrejectioncode varchar,
  IN icrejectionreason varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF imuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpcdsl.tblrejectionmast WHERE nrejectioncode::text = icrejectioncode) THEN
      oresult := '98Rejection Code ' || icrejectioncode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO dpcdsl.tblrejectionmast (nrejectioncode, crejectiondesc) VALUES (icrejectioncode::numeric, icrejectionreason);
    oresult := '99Record Saved Successfully';
  ELSIF imuact = 'U' THEN
    UPDATE dpcdsl.tblrejectionmast SET crejectiondesc = icrejectionreason WHERE nrejectioncode::text = icrejectioncode;
    oresult := '99Record Updated Successfully';
  ELSIF imuact = 'D' THEN
    DELETE FROM dpcdsl.tblrejectionmast WHERE nrejectioncode::text = icrejectioncode;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;
CREATE PROCEDURE zensatro.sp_nsdlrejectmaster(OUT oresult varchar, IN imuact varchar, IN infirmnumber numeric, IN icrejectioncode varchar,
  IN icrejectionreason varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF imuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpnsdl.tblrejreason WHERE crejectioncode = icrejectioncode) THEN
      oresult := '98Rejection Code ' || icrejectioncode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO dpnsdl.tblrejreason (crejectioncode, crejectionreason) VALUES (icrejectioncode, icrejectionreason);
    oresult := '99Record Saved Successfully';
  ELSIF imuact = 'U' THEN
    UPDATE dpnsdl.tblrejreason SET crejectionreason = icrejectionreason WHERE crejectioncode = icrejectioncode;
    oresult := '99Record Updated Successfully';
  ELSIF imuact = 'D' THEN
    DELETE FROM dpnsdl.tblrejreason WHERE crejectioncode = icrejectioncode;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;

-- Family master (FrmCDSLFamilymaster, CDSL and NSDL): a family of a branch in each firm of the list (its answer is "99"
-- and the message, which the screen shows as it comes). Each back
-- office has one branch of its own for the firm, which the family's branch look-up lists.
INSERT INTO dpcdsl.tblbrmast (nfirmnumber, crocode, cbranchcode, cbranchname, cbranchcity) VALUES (1, 'R01', 'BRF', 'Fort Branch', 'Mumbai');
INSERT INTO dpnsdl.tblbrmast (nfirmnumber, crocode, cbranchcode, cbranchname, cbranchcity) VALUES (1, 'R01', 'BRF', 'Fort Branch', 'Mumbai');
CREATE FUNCTION zensatro.save_dp_family(s text, icuact varchar, icfirmnumber varchar, icfamilycode varchar, icfamilyname varchar,
  icbranchcode varchar, icaddress1 varchar, icaddress2 varchar, icaddress3 varchar, iccountry varchar, icstate varchar, iccity varchar,
  icpin varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
  n integer;
BEGIN
  IF icuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblfamily WHERE cfamilycode = $1 AND nfirmnumber = ANY ($2)', s) INTO n USING icfamilycode, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Family Code ' || icfamilycode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblfamily (nfirmnumber, cbranchcode, cfamilycode, cfamilyname, caddress1, caddress2, caddress3, ccity,
      cstate, ccountry, cpin) SELECT f, $1, $2, $3, $4, $5, $6, $7, $8, $9, $10 FROM unnest($11) f', s)
      USING icbranchcode, icfamilycode, icfamilyname, icaddress1, icaddress2, icaddress3, iccity, icstate, iccountry, icpin, firms;
    RETURN '99Record Saved Successfully';
  ELSIF icuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblfamily SET cfamilyname = $2, caddress1 = $3, caddress2 = $4, caddress3 = $5, ccity = $6, cstate = $7,
      ccountry = $8, cpin = $9 WHERE cfamilycode = $1', s)
      USING icfamilycode, icfamilyname, icaddress1, icaddress2, icaddress3, iccity, icstate, iccountry, icpin;
    RETURN '99Record Updated Successfully';
  ELSIF icuact = 'D' THEN
    EXECUTE format('DELETE FROM %I.tblfamily WHERE cfamilycode = $1', s) USING icfamilycode;
    RETURN '99Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(icuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslfamily(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icfamilycode varchar,
  IN icfamilyname varchar, IN icbranchcode varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccountry varchar,
  IN icstate varchar, IN iccity varchar, IN icpin varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_family('dpcdsl', icuact, icfirmnumber, icfamilycode, icfamilyname, icbranchcode, icaddress1, icaddress2,
    icaddress3, iccountry, icstate, iccity, icpin);
END $$;
CREATE PROCEDURE zensatro.sp_nsdlfamily(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icfamilycode varchar,
  IN icfamilyname varchar, IN icbranchcode varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccountry varchar,
  IN icstate varchar, IN iccity varchar, IN icpin varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_family('dpnsdl', icuact, icfirmnumber, icfamilycode, icfamilyname, icbranchcode, icaddress1, icaddress2,
    icaddress3, iccountry, icstate, iccity, icpin);
END $$;

-- Remissier masters (FrmCDSLRemissierMaster, FrmNSDLRemissierMaster): a remissier in each firm of the list, of a
-- branch for CDSL.
CREATE FUNCTION zensatro.save_dp_remissier(s text, icfirmnumber varchar, icbranchcode varchar, icremissiercode varchar,
  icremissiername varchar, icremissieraddress1 varchar, icremissieraddress2 varchar, icremissieraddress3 varchar, iuact varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
  n integer;
BEGIN
  IF iuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblremimast WHERE cremissiercode = $1 AND nfirmnumber = ANY ($2)', s) INTO n USING icremissiercode, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Remissier Code ' || icremissiercode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblremimast (nfirmnumber, cbranchcode, cremissiercode, cremissiername, cremissieraddress1,
      cremissieraddress2, cremissieraddress3) SELECT f, $1, $2, $3, $4, $5, $6 FROM unnest($7) f', s)
      USING icbranchcode, icremissiercode, icremissiername, icremissieraddress1, icremissieraddress2, icremissieraddress3, firms;
    RETURN '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblremimast SET cremissiername = $2, cremissieraddress1 = $3, cremissieraddress2 = $4, cremissieraddress3 = $5
      WHERE cremissiercode = $1', s) USING icremissiercode, icremissiername, icremissieraddress1, icremissieraddress2, icremissieraddress3;
    RETURN '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    EXECUTE format('DELETE FROM %I.tblremimast WHERE cremissiercode = $1', s) USING icremissiercode;
    RETURN '99~Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(iuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslremissiermast(OUT oresult varchar, IN icfirmnumber varchar, IN icbranchcode varchar,
  IN icremissiercode varchar, IN icremissiername varchar, IN icremissieraddress1 varchar, IN icremissieraddress2 varchar,
  IN icremissieraddress3 varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_remissier('dpcdsl', icfirmnumber, icbranchcode, icremissiercode, icremissiername, icremissieraddress1,
    icremissieraddress2, icremissieraddress3, iuact);
END $$;
CREATE PROCEDURE zensatro.sp_nsdlremissiermast(OUT oresult varchar, IN icfirmnumber varchar, IN icremissiercode varchar,
  IN icremissiername varchar, IN icremissieraddress1 varchar, IN icremissieraddress2 varchar, IN icremissieraddress3 varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_remissier('dpnsdl', icfirmnumber, NULL, icremissiercode, icremissiername, icremissieraddress1,
    icremissieraddress2, icremissieraddress3, iuact);
END $$;

-- NSDL region master (FrmNSDLRegionMaster): a region of a zone in each firm of the list (its answer is "99" and the
-- message). The NSDL back office has a zone of its own for the firm, which the region's zone look-up lists.
INSERT INTO dpnsdl.tblzomast (nfirmnumber, czocode, czoname, ccity) VALUES (1, 'ZN', 'North Zone', 'Delhi');
CREATE PROCEDURE zensatro.sp_nsdlregionmaster(OUT oresult varchar, IN iuact varchar, IN icfirmnumber varchar, IN icrocode varchar,
  IN icroname varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN icstate varchar, IN iccity varchar,
  IN icpin varchar, IN iczocode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
BEGIN
  IF iuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpnsdl.tblromast WHERE crocode = icrocode AND nfirmnumber = ANY (firms)) THEN
      oresult := 'ORA-20001: Region Code ' || icrocode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO dpnsdl.tblromast (nfirmnumber, czocode, crocode, croname, caddress1, caddress2, caddress3, ccity, cstate, cpin)
      SELECT f, iczocode, icrocode, icroname, icaddress1, icaddress2, icaddress3, iccity, icstate, icpin FROM unnest(firms) f;
    oresult := '99Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    UPDATE dpnsdl.tblromast SET croname = icroname, caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3, ccity = iccity,
      cstate = icstate, cpin = icpin WHERE crocode = icrocode;
    oresult := '99Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    DELETE FROM dpnsdl.tblromast WHERE crocode = icrocode;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;

-- General account master (FrmCDSLGeneralAccount, CDSL and NSDL): an account of an account group in each firm of the
-- list, kept as no DP account ("N"), which the navigator lists. Each back office has the account groups it offers.
INSERT INTO dpcdsl.tblaccountgroup (caccountgroupcode, caccountgrouptype) VALUES ('EXP', 'Expenses'), ('INC', 'Income');
INSERT INTO dpnsdl.tblaccountgroup (caccountgroupcode, caccountgrouptype) VALUES ('EXP', 'Expenses'), ('INC', 'Income');
CREATE FUNCTION zensatro.save_dp_generalacct(s text, icfirmnumber varchar, icacccode varchar, icaccname varchar, icgroupcode varchar,
  icbranchcode varchar, iuact varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
  n integer;
BEGIN
  IF iuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblgeneralacct WHERE caccountcode = $1 AND nfirmnumber = ANY ($2)', s) INTO n USING icacccode, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Account Code ' || icacccode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblgeneralacct (nfirmnumber, caccountcode, caccountname, cgroupcode, cbranchcode, cdpaccount)
      SELECT f, $1, $2, $3, $4, ''N'' FROM unnest($5) f', s) USING icacccode, icaccname, icgroupcode, icbranchcode, firms;
    RETURN '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblgeneralacct SET caccountname = $2, cgroupcode = $3 WHERE caccountcode = $1', s) USING icacccode, icaccname, icgroupcode;
    RETURN '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    EXECUTE format('DELETE FROM %I.tblgeneralacct WHERE caccountcode = $1', s) USING icacccode;
    RETURN '99~Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(iuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslgeneralaccmast(OUT oresult varchar, IN icfirmnumber varchar, IN icacccode varchar, IN icaccname varchar,
  IN icgroupcode varchar, IN icbranchcode varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_generalacct('dpcdsl', icfirmnumber, icacccode, icaccname, icgroupcode, icbranchcode, iuact);
END $$;
CREATE PROCEDURE zensatro.sp_nsdlgeneralaccmast(OUT oresult varchar, IN icfirmnumber varchar, IN icacccode varchar, IN icaccname varchar,
  IN icgroupcode varchar, IN icbranchcode varchar, IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_generalacct('dpnsdl', icfirmnumber, icacccode, icaccname, icgroupcode, icbranchcode, iuact);
END $$;

-- SMS provider master (FrmCDSLSmsProvider): a provider of the back office's SMS gateway list (db/121's tblsmsprovider,
-- which each link's schema sees).
CREATE FUNCTION zensatro.save_dp_smsprovider(insmsprovider numeric, icsmsproviderlink varchar, icsmsuseridcaption varchar,
  icsmsuserid varchar, icsmsuserpwdcaption varchar, icsmsuserpwd varchar, icphonenocaption varchar, ictextcaption varchar,
  icflashsmscaption varchar, icflashsms varchar, icmessagesender varchar, iuact varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
BEGIN
  IF iuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblsmsprovider WHERE nsmsprovider = insmsprovider) THEN
      RETURN 'ORA-20001: Sms Provider ' || insmsprovider || ' already exists.';
    END IF;
    INSERT INTO zensatro.tblsmsprovider (nsmsprovider, csmsproviderlink, csmsuseridcaption, csmsuserid, csmsuserpwdcaption, csmsuserpwd,
      cphonenocaption, ctextcaption, cflashsmscaption, cflashsms, cmessagesender)
      VALUES (insmsprovider, icsmsproviderlink, icsmsuseridcaption, icsmsuserid, icsmsuserpwdcaption, icsmsuserpwd, icphonenocaption,
              ictextcaption, icflashsmscaption, icflashsms, icmessagesender);
    RETURN '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    UPDATE zensatro.tblsmsprovider SET csmsproviderlink = icsmsproviderlink, csmsuseridcaption = icsmsuseridcaption, csmsuserid = icsmsuserid,
      csmsuserpwdcaption = icsmsuserpwdcaption, csmsuserpwd = icsmsuserpwd, cphonenocaption = icphonenocaption, ctextcaption = ictextcaption,
      cflashsmscaption = icflashsmscaption, cflashsms = icflashsms, cmessagesender = icmessagesender WHERE nsmsprovider = insmsprovider;
    RETURN '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    DELETE FROM zensatro.tblsmsprovider WHERE nsmsprovider = insmsprovider;
    RETURN '99~Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(iuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslsmsprovider(OUT oresult varchar, IN icfirmnumber varchar, IN insmsprovider numeric,
  IN icsmsproviderlink varchar, IN icsmsuseridcaption varchar, IN icsmsuserid varchar, IN icsmsuserpwdcaption varchar, IN icsmsuserpwd varchar,
  IN icphonenocaption varchar, IN ictextcaption varchar, IN icflashsmscaption varchar, IN icflashsms varchar, IN icmessagesender varchar,
  IN iuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_smsprovider(insmsprovider, icsmsproviderlink, icsmsuseridcaption, icsmsuserid, icsmsuserpwdcaption, icsmsuserpwd,
    icphonenocaption, ictextcaption, icflashsmscaption, icflashsms, icmessagesender, iuact);
END $$;

-- Depository master (FrmCDSLDepositoryMaster): a depository participant of the CDSL back office's DP list. The screen
-- shows the answer after its two-letter status, which is this program's "99" (the data layer commits on it) or "01".
CREATE PROCEDURE zensatro.sp_nsdldpmaster(OUT oresult varchar, IN iuact varchar, IN icdpid varchar, IN icdpname varchar,
  IN icdpaddress1 varchar, IN icdpaddress2 varchar, IN icdpaddress3 varchar, IN icdpaddress4 varchar, IN icdpzipcode varchar,
  IN icdpphone varchar, IN icdpfax varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF iuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM dpcdsl.tblnsdldpmaster WHERE cdpid = icdpid) THEN
      oresult := '01DP Id ' || icdpid || ' already exists.'; RETURN;
    END IF;
    INSERT INTO dpcdsl.tblnsdldpmaster (cdpid, cdpname, cdpaddress1, cdpaddress2, cdpaddress3, cdpaddress4, cdpzipcode, cdpphone, cdpfax)
      VALUES (icdpid, icdpname, icdpaddress1, icdpaddress2, icdpaddress3, icdpaddress4, icdpzipcode, icdpphone, icdpfax);
    oresult := '99Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    UPDATE dpcdsl.tblnsdldpmaster SET cdpname = icdpname, cdpaddress1 = icdpaddress1, cdpaddress2 = icdpaddress2, cdpaddress3 = icdpaddress3,
      cdpaddress4 = icdpaddress4, cdpzipcode = icdpzipcode, cdpphone = icdpphone, cdpfax = icdpfax WHERE cdpid = icdpid;
    oresult := '99Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    DELETE FROM dpcdsl.tblnsdldpmaster WHERE cdpid = icdpid;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;

-- Courier master (FrmCDSLCourierMaster, CDSL and NSDL): a courier with its contact details in the back office's
-- tblcourier and tblcourierdtl.
CREATE FUNCTION zensatro.save_dp_courier(s text, iccouriercode varchar, iccouriername varchar, iccourieraddress1 varchar,
  iccourieraddress2 varchar, iccourieraddress3 varchar, iccouriercity varchar, iccourierstate varchar, iccouriercountry varchar,
  iccourierzip varchar, iccourierphone1 varchar, iccourierphone2 varchar, iccourierfax varchar, iccourieremail varchar,
  iccouriercontactpersonname varchar, iccouriercontactpersondesg varchar, icuact varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  n integer;
BEGIN
  IF icuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblcourier WHERE ccouriercode = $1', s) INTO n USING iccouriercode;
    IF n > 0 THEN RETURN 'ORA-20001: Courier Code ' || iccouriercode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblcourier (ccouriercode, ccouriername) VALUES ($1, $2)', s) USING iccouriercode, iccouriername;
  ELSIF icuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblcourier SET ccouriername = $2 WHERE ccouriercode = $1', s) USING iccouriercode, iccouriername;
  END IF;
  EXECUTE format('DELETE FROM %I.tblcourierdtl WHERE ccouriercode = $1', s) USING iccouriercode;
  IF icuact = 'D' THEN
    EXECUTE format('DELETE FROM %I.tblcourier WHERE ccouriercode = $1', s) USING iccouriercode;
    RETURN '99~Record Deleted Successfully';
  END IF;
  EXECUTE format('INSERT INTO %I.tblcourierdtl (ccouriercode, ccourieraddress1, ccourieraddress2, ccourieraddress3, ccouriercity,
    ccourierstate, ccouriercountry, ccourierzip, ccourierphone1, ccourierphone2, ccourierfax, ccourieremail, ccouriercontactpersonname,
    ccouriercontactpersondesg) VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11, $12, $13, $14)', s)
    USING iccouriercode, iccourieraddress1, iccourieraddress2, iccourieraddress3, iccouriercity, iccourierstate, iccouriercountry,
      iccourierzip, iccourierphone1, iccourierphone2, iccourierfax, iccourieremail, iccouriercontactpersonname, iccouriercontactpersondesg;
  RETURN CASE icuact WHEN 'I' THEN '99~Record Saved Successfully' ELSE '99~Record Updated Successfully' END;
END $$;
CREATE PROCEDURE zensatro.sp_cdslcouriermast(OUT oresult varchar, IN iccouriercode varchar, IN iccouriername varchar,
  IN iccourieraddress1 varchar, IN iccourieraddress2 varchar, IN iccourieraddress3 varchar, IN iccouriercity varchar, IN iccourierstate varchar,
  IN iccouriercountry varchar, IN iccourierzip varchar, IN iccourierphone1 varchar, IN iccourierphone2 varchar, IN iccourierfax varchar,
  IN iccourieremail varchar, IN iccouriercontactpersonname varchar, IN iccouriercontactpersondesg varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_courier('dpcdsl', iccouriercode, iccouriername, iccourieraddress1, iccourieraddress2, iccourieraddress3,
    iccouriercity, iccourierstate, iccouriercountry, iccourierzip, iccourierphone1, iccourierphone2, iccourierfax, iccourieremail,
    iccouriercontactpersonname, iccouriercontactpersondesg, icuact);
END $$;
CREATE PROCEDURE zensatro.sp_nsdlcouriermast(OUT oresult varchar, IN iccouriercode varchar, IN iccouriername varchar,
  IN iccourieraddress1 varchar, IN iccourieraddress2 varchar, IN iccourieraddress3 varchar, IN iccouriercity varchar, IN iccourierstate varchar,
  IN iccouriercountry varchar, IN iccourierzip varchar, IN iccourierphone1 varchar, IN iccourierphone2 varchar, IN iccourierfax varchar,
  IN iccourieremail varchar, IN iccouriercontactpersonname varchar, IN iccouriercontactpersondesg varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_courier('dpnsdl', iccouriercode, iccouriername, iccourieraddress1, iccourieraddress2, iccourieraddress3,
    iccouriercity, iccourierstate, iccouriercountry, iccourierzip, iccourierphone1, iccourierphone2, iccourierfax, iccourieremail,
    iccouriercontactpersonname, iccouriercontactpersondesg, icuact);
END $$;

-- Promoters master (frmCDSLPromotersDefMasters): a client's promoter ISINs from the screen's file (ISIN code, name a
-- line) in the depository's output directory, the last part of icfiledirectory ("D:\CDSLOUTPUT"); add ("I"), change
-- ("U": the client's ISINs again from the file) or delete ("D"). The screen passes the fixed firm 2: a firm of no
-- company stands for the client's own. The screen shows the result from its third character.
CREATE VIEW dpnsdl.dba_directories AS
  SELECT 'NSDLOUTPUT'::varchar AS directory_name, 'SYS'::varchar AS owner, '/tmp/ccm/utl_file/nsdloutput'::varchar AS directory_path;
CREATE PROCEDURE zensatro.sp_cdslpromotersmaster(OUT oresult varchar, IN infirmnumber numeric, IN iuact varchar, IN icclientid varchar,
  IN icparam varchar, IN icfilename varchar, IN icfiledirectory varchar)
LANGUAGE plpgsql AS $$
DECLARE
  s text := CASE WHEN icparam = 'NSDL' THEN 'dpnsdl' ELSE 'dpcdsl' END;
  dir varchar := upper(regexp_replace(coalesce(icfiledirectory, ''), '^.*[\\/]', ''));
  folder varchar;
  firm numeric;
  n integer;
BEGIN
  EXECUTE format('SELECT directory_path FROM %I.dba_directories WHERE directory_name = $1', s) INTO folder USING dir;
  EXECUTE format('SELECT coalesce((SELECT nfirmnumber FROM %I.tblcompany WHERE nfirmnumber = $1),
    (SELECT min(nfirmnumber) FROM %I.tblclientmaster WHERE cclientboid = $2))', s, s) INTO firm USING infirmnumber, icclientid;
  IF firm IS NULL THEN oresult := '01Client ' || coalesce(icclientid, '') || ' is not in the client master.'; RETURN; END IF;
  IF iuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblpromoters WHERE nfirmnumber = $1 AND cclientboid = $2', s) INTO n USING firm, icclientid;
    IF n > 0 THEN oresult := '01Promoters of client ' || icclientid || ' already exist.'; RETURN; END IF;
  END IF;
  EXECUTE format('DELETE FROM %I.tblpromoters WHERE nfirmnumber = $1 AND cclientboid = $2', s) USING firm, icclientid;
  IF iuact = 'D' THEN oresult := '99Record Deleted Successfully'; RETURN; END IF;
  EXECUTE format('INSERT INTO %I.tblpromoters (nfirmnumber, cclientboid, cisincode)
    SELECT DISTINCT $1, $2, trim(l[1]) FROM zensatro.read_import_file($3, $4) AS l WHERE nullif(trim(l[1]), '''') IS NOT NULL', s)
    USING firm, icclientid, folder, icfilename;
  oresult := CASE WHEN iuact = 'U' THEN '99Record Updated Successfully' ELSE '99Record Saved Successfully' END;
END $$;
-- A client of the firm and ISINs in each back office, for the promoters master.
INSERT INTO dpcdsl.tblclientmaster (nfirmnumber, cclientboid, cclientname) VALUES (1, '1234567800000011', 'ANIL KAPOOR');
INSERT INTO dpnsdl.tblclientmaster (nfirmnumber, cclientboid, cclientname) VALUES (1, '10000011', 'ANIL KAPOOR');
INSERT INTO dpcdsl.tblisin (cisincode, cisinshortname) VALUES ('INE002A01018', 'RELIANCE IND'), ('INE467B01029', 'TCS LTD');
INSERT INTO dpnsdl.tblisin (cisincode, cisinshortname) VALUES ('INE002A01018', 'RELIANCE IND'), ('INE467B01029', 'TCS LTD');

-- Branch master (FrmCDSLBranchMaster, CDSL and NSDL): add ("I": the branch of a region in each firm of the "~"-joined
-- list), change ("U") or delete ("D") a branch of the depository's tblbrmast; a branch with families stays. Its code check
-- reads the branch codes of the back office from vw_brmast_<link> (bBrCode).
CREATE FUNCTION zensatro.save_dp_branch(s text, icuact varchar, icfirmnumber varchar, icbranchcode varchar, icbranchname varchar,
  icbranchaddress1 varchar, icbranchaddress2 varchar, icbranchaddress3 varchar, icbranchcity varchar, icbranchstate varchar,
  icbranchcountry varchar, icbranchzip varchar, icbranchphone1 varchar, icbranchfax varchar, icbranchemail varchar, icrocode varchar)
  RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN RETURN '01ERRORFirm cannot be left blank'; END IF;
  IF icuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblbrmast WHERE cbranchcode = $1 AND nfirmnumber = ANY ($2)', s) INTO n USING icbranchcode, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Branch Code ' || icbranchcode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblbrmast (nfirmnumber, crocode, cbranchcode, cbranchname, cbranchaddress1, cbranchaddress2,
      cbranchaddress3, cbranchcity, cbranchstate, cbranchcountry, cbranchzip, cbranchphone1, cbranchfax, cbranchemail)
      SELECT f, $1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11, $12, $13 FROM unnest($14) f', s)
      USING icrocode, icbranchcode, icbranchname, icbranchaddress1, icbranchaddress2, icbranchaddress3, icbranchcity, icbranchstate,
        icbranchcountry, icbranchzip, icbranchphone1, icbranchfax, icbranchemail, firms;
    RETURN '99~Record Saved Successfully';
  ELSIF icuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblbrmast SET crocode = $2, cbranchname = $3, cbranchaddress1 = $4, cbranchaddress2 = $5, cbranchaddress3 = $6,
      cbranchcity = $7, cbranchstate = $8, cbranchcountry = $9, cbranchzip = $10, cbranchphone1 = $11, cbranchfax = $12, cbranchemail = $13
      WHERE cbranchcode = $1 AND nfirmnumber = ANY ($14)', s)
      USING icbranchcode, icrocode, icbranchname, icbranchaddress1, icbranchaddress2, icbranchaddress3, icbranchcity, icbranchstate,
        icbranchcountry, icbranchzip, icbranchphone1, icbranchfax, icbranchemail, firms;
    RETURN '99~Record Updated Successfully';
  ELSIF icuact = 'D' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblfamily WHERE cbranchcode = $1 AND nfirmnumber = ANY ($2)', s) INTO n USING icbranchcode, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Branch Code ' || icbranchcode || ' has families.'; END IF;
    EXECUTE format('DELETE FROM %I.tblbrmast WHERE cbranchcode = $1 AND nfirmnumber = ANY ($2)', s) USING icbranchcode, firms;
    RETURN '99~Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(icuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslbranch(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icbranchcode varchar,
  IN icbranchname varchar, IN icbranchaddress1 varchar, IN icbranchaddress2 varchar, IN icbranchaddress3 varchar, IN icbranchcity varchar,
  IN icbranchstate varchar, IN icbranchcountry varchar, IN icbranchzip varchar, IN icbranchphone1 varchar, IN icbranchfax varchar,
  IN icbranchemail varchar, IN icrocode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_branch('dpcdsl', icuact, icfirmnumber, icbranchcode, icbranchname, icbranchaddress1, icbranchaddress2,
    icbranchaddress3, icbranchcity, icbranchstate, icbranchcountry, icbranchzip, icbranchphone1, icbranchfax, icbranchemail, icrocode);
END $$;
CREATE PROCEDURE zensatro.sp_nsdlbranch(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icbranchcode varchar,
  IN icbranchname varchar, IN icbranchaddress1 varchar, IN icbranchaddress2 varchar, IN icbranchaddress3 varchar, IN icbranchcity varchar,
  IN icbranchstate varchar, IN icbranchcountry varchar, IN icbranchzip varchar, IN icbranchphone1 varchar, IN icbranchfax varchar,
  IN icbranchemail varchar, IN icrocode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_branch('dpnsdl', icuact, icfirmnumber, icbranchcode, icbranchname, icbranchaddress1, icbranchaddress2,
    icbranchaddress3, icbranchcity, icbranchstate, icbranchcountry, icbranchzip, icbranchphone1, icbranchfax, icbranchemail, icrocode);
END $$;
CREATE VIEW zensatro.vw_brmast_cmcdsllink AS SELECT nfirmnumber AS bfirmno, cbranchcode AS bbrcode FROM dpcdsl.tblbrmast;
CREATE VIEW zensatro.vw_brmast_cmnsdllink AS SELECT nfirmnumber AS bfirmno, cbranchcode AS bbrcode FROM dpnsdl.tblbrmast;

-- Voucher series master (FrmCDSLVoucherSeriesMast, CDSL and NSDL): a voucher series of a branch for the financial year
-- in each firm of the "~"-joined list; add ("I"), change ("U") or delete ("D"). The screen's lists (series, branches, banks,
-- a tag's last number) are TORVEDOR's hidden getCDSLVoucherSeriesMast, so it does not reach this yet.
DO $$
DECLARE
  s text;
BEGIN
  FOREACH s IN ARRAY ARRAY['dpcdsl', 'dpnsdl'] LOOP
    EXECUTE format('CREATE TABLE %I.tblseries (nfirmnumber numeric, cseriescode varchar(10), cseriesdescription varchar(60),
      cseriestag varchar(20), cseriesmonth varchar(10), cseriestype varchar(30), dseriesdate date, nlastseriesno numeric,
      cbranchcode varchar(10), ncorrelate numeric, cbankcode varchar(10), cfinancialyear varchar(10))', s);
  END LOOP;
END $$;
CREATE FUNCTION zensatro.save_dp_series(s text, iuact varchar, icfirmnumber varchar, icseriescode varchar, icseriesdescription varchar,
  icseriestag varchar, icseriesmonth varchar, icseriestype varchar, idseriesdate varchar, inlastseriesno numeric, icbranchcode varchar,
  incorrelate numeric, icbankcode varchar, icfinancialyear varchar, ioldcseriestag varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  firms numeric[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '')::numeric[];
  n integer;
BEGIN
  IF iuact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM %I.tblseries WHERE cseriescode = $1 AND cseriestag = $2 AND cfinancialyear = $3
      AND nfirmnumber = ANY ($4)', s) INTO n USING icseriescode, icseriestag, icfinancialyear, firms;
    IF n > 0 THEN RETURN 'ORA-20001: Series Code ' || icseriescode || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO %I.tblseries (nfirmnumber, cseriescode, cseriesdescription, cseriestag, cseriesmonth, cseriestype,
      dseriesdate, nlastseriesno, cbranchcode, ncorrelate, cbankcode, cfinancialyear)
      SELECT f, $1, $2, $3, nullif(trim($4), ''''), $5, to_date(nullif(trim($6), ''''), ''DD-Mon-YYYY''), $7, $8, $9, nullif(trim($10), ''''), $11
      FROM unnest($12) f', s)
      USING icseriescode, icseriesdescription, icseriestag, icseriesmonth, icseriestype, idseriesdate, inlastseriesno, icbranchcode,
        incorrelate, icbankcode, icfinancialyear, firms;
    RETURN '99~Record Saved Successfully';
  ELSIF iuact = 'U' THEN
    EXECUTE format('UPDATE %I.tblseries SET cseriesdescription = $2, cseriestag = $3, cseriesmonth = nullif(trim($4), ''''), cseriestype = $5,
      dseriesdate = to_date(nullif(trim($6), ''''), ''DD-Mon-YYYY''), nlastseriesno = $7, ncorrelate = $8, cbankcode = nullif(trim($9), '''')
      WHERE cseriescode = $1 AND cseriestag = coalesce($10, $3) AND cfinancialyear = $11 AND nfirmnumber = ANY ($12)', s)
      USING icseriescode, icseriesdescription, icseriestag, icseriesmonth, icseriestype, idseriesdate, inlastseriesno, incorrelate,
        icbankcode, ioldcseriestag, icfinancialyear, firms;
    RETURN '99~Record Updated Successfully';
  ELSIF iuact = 'D' THEN
    EXECUTE format('DELETE FROM %I.tblseries WHERE cseriescode = $1 AND cseriestag = $2 AND cfinancialyear = $3 AND nfirmnumber = ANY ($4)', s)
      USING icseriescode, icseriestag, icfinancialyear, firms;
    RETURN '99~Record Deleted Successfully';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(iuact, '') || '.';
END $$;
CREATE PROCEDURE zensatro.sp_cdslvoucherseries(OUT oresult varchar, IN iuact varchar, IN icfirmnumber varchar, IN icseriescode varchar,
  IN icseriesdescription varchar, IN icseriestag varchar, IN icseriesmonth varchar, IN icseriestype varchar, IN idseriesdate varchar,
  IN inlastseriesno numeric, IN icbranchcode varchar, IN incorrelate numeric, IN icbankcode varchar, IN icfinancialyear varchar,
  IN ioldcseriestag varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_series('dpcdsl', iuact, icfirmnumber, icseriescode, icseriesdescription, icseriestag, icseriesmonth,
    icseriestype, idseriesdate, inlastseriesno, icbranchcode, incorrelate, icbankcode, icfinancialyear, ioldcseriestag);
END $$;
CREATE PROCEDURE zensatro.sp_nsdlvoucherseries(OUT oresult varchar, IN iuact varchar, IN icfirmnumber varchar, IN icseriescode varchar,
  IN icseriesdescription varchar, IN icseriestag varchar, IN icseriesmonth varchar, IN icseriestype varchar, IN idseriesdate varchar,
  IN inlastseriesno numeric, IN icbranchcode varchar, IN incorrelate numeric, IN icbankcode varchar, IN icfinancialyear varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_dp_series('dpnsdl', iuact, icfirmnumber, icseriescode, icseriesdescription, icseriestag, icseriesmonth,
    icseriestype, idseriesdate, inlastseriesno, icbranchcode, incorrelate, icbankcode, icfinancialyear, NULL);
END $$;
