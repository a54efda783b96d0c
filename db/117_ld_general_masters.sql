-- Data of the L&D general masters whose SQL is plain: the depository, trading member
-- and courier/introducer/analyst masters. Their SQL names some tables as ldbo.table@cmldlink (the link is this
-- database, OracleSql drops it): ldbo is a schema here. Each procedure takes the screen's arguments in the screen's
-- order, the result text first (OUT: "99 " and a message when done, "98 " and the reason otherwise; the screens show it from the second or the third character on).

CREATE SCHEMA IF NOT EXISTS ldbo;
GRANT USAGE ON SCHEMA ldbo TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA ldbo GRANT ALL ON TABLES TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA ldbo GRANT ALL ON SEQUENCES TO dba;

-- The firms, as the screens name them over the link (the table of db/116).
CREATE VIEW ldbo.tblfirmcreation AS SELECT * FROM zensatro.tblfirmcreation;
GRANT ALL ON ldbo.tblfirmcreation TO dba;
INSERT INTO zensatro.tblfirmcreation (cuserfirmcode, cfirmname) VALUES ('2', 'CCM COMMODITIES LTD');

-- State and city look-ups of the address fields.

-- Depository master: one row per firm of a depository participant; the firms of one participant share its internal
-- code, which the screen takes from the sequence just before it saves.
CREATE SEQUENCE ldbo.sq_nsdlcdsldpuniquenumber;
CREATE TABLE ldbo.tbldepositorymaster (
  cfirmnumber varchar(10), cinternalcode varchar(20), cfinancialyear varchar(10), cdpcode varchar(16), cdepositoryname varchar(100),
  cdepository varchar(10), ccontactperson1 varchar(60), ccontactperson2 varchar(60), caddress1 varchar(100), caddress2 varchar(100),
  caddress3 varchar(100), ccity varchar(30), cstate varchar(30), npincode numeric(6), cofficetelephone1 varchar(20),
  cofficetelephone2 varchar(20), cofficetelephone3 varchar(20), cfax varchar(20), cmobile varchar(20), cpager varchar(20),
  PRIMARY KEY (cinternalcode, cfirmnumber));
GRANT ALL ON ldbo.tbldepositorymaster TO dba;
GRANT ALL ON ldbo.sq_nsdlcdsldpuniquenumber TO dba;
-- The screen's load shows the first participant, so one stands here (its internal code drawn from the sequence); its
-- empty fields hold a blank, as the screen's save writes them: its display trims each column and stops on a null one.
INSERT INTO ldbo.tbldepositorymaster
  SELECT '1', nextval('ldbo.sq_nsdlcdsldpuniquenumber')::varchar, ' ', 'IN300100', 'National Depository Participant', 'NSDL', ' ', ' ',
         '1 Fort Road', ' ', ' ', ' ', ' ', 400001, ' ', ' ', ' ', ' ', ' ', ' ';

-- Add ("I": a row for each firm of the comma-ended list, under the internal code the screen drew last), change ("U")
-- or delete ("D") the participant's rows of the listed firms.
CREATE PROCEDURE zensatro.sp_lddepositorymaster(OUT oresult varchar, IN icuseraction varchar, IN icfirmnumber varchar,
  IN icfinancialyear varchar, IN icinternalcode varchar, IN icdepositoryname varchar, IN icdpcode varchar,
  IN iccontactperson1 varchar, IN iccontactperson2 varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar,
  IN iccity varchar, IN icstate varchar, IN inpincode numeric, IN icofficetelephone1 varchar, IN icofficetelephone2 varchar,
  IN icofficetelephone3 varchar, IN icfax varchar, IN icmobile varchar, IN icpager varchar, IN icdepository varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), ','), '');
  code varchar := nullif(trim(coalesce(icinternalcode, '')), '');
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '98 Select a firm.'; RETURN; END IF;
  IF icuseraction = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.tbldepositorymaster WHERE cdpcode = icdpcode AND cfirmnumber = ANY (firms)) THEN
      oresult := '98 DP Code ' || icdpcode || ' already exists for the firm.'; RETURN;
    END IF;
    IF code IS NULL THEN code := currval('ldbo.sq_nsdlcdsldpuniquenumber')::varchar; END IF;
    INSERT INTO ldbo.tbldepositorymaster
      SELECT f, code, icfinancialyear, icdpcode, icdepositoryname, icdepository, iccontactperson1, iccontactperson2, icaddress1,
             icaddress2, icaddress3, iccity, icstate, inpincode, icofficetelephone1, icofficetelephone2, icofficetelephone3, icfax,
             icmobile, icpager
      FROM unnest(firms) f;
    oresult := '99 Record Saved Successfully';
  ELSIF icuseraction = 'U' THEN
    UPDATE ldbo.tbldepositorymaster SET cdepositoryname = icdepositoryname, ccontactperson1 = iccontactperson1,
      ccontactperson2 = iccontactperson2, caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3, ccity = iccity,
      cstate = icstate, npincode = inpincode, cofficetelephone1 = icofficetelephone1, cofficetelephone2 = icofficetelephone2,
      cofficetelephone3 = icofficetelephone3, cfax = icfax, cmobile = icmobile, cpager = icpager
    WHERE cinternalcode = code AND cfirmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98 No such record for the selected firms.'; RETURN; END IF;
    oresult := '99 Record Updated Successfully';
  ELSIF icuseraction = 'D' THEN
    DELETE FROM ldbo.tbldepositorymaster WHERE cinternalcode = code AND cfirmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98 No such record for the selected firms.'; RETURN; END IF;
    oresult := '99 Record Deleted Successfully';
  ELSE
    oresult := '98 Unknown action ' || coalesce(icuseraction, '');
  END IF;
END $$;

-- Trading member master: the trading member's client code of each firm, the exchange it trades on, and the firm's
-- client (ldfibs, the L&D client accounts) that stands for it; allexch lists the exchanges of each firm.
INSERT INTO zensatro.ldfibs (firmnumber, oowncode, fibsacct) VALUES
  ('1', 'C001', 'ANIL KUMAR'), ('1', 'C002', 'BINA SHAH'), ('2', 'C001', 'ANIL KUMAR'), ('2', 'C002', 'BINA SHAH');
CREATE TABLE ldbo.allexch (firmnumber varchar(10), code varchar(10));
INSERT INTO ldbo.allexch VALUES ('1', 'NSE'), ('1', 'BSE'), ('2', 'NSE');
GRANT ALL ON ldbo.allexch TO dba;
CREATE TABLE ldbo.tbltradingmembermaster (
  cfirmnumber varchar(10), cfinancialyear numeric(4), cexchcode varchar(10), ctmcode varchar(20), ctmclicode varchar(20),
  cclientcode varchar(20), PRIMARY KEY (cfirmnumber, ctmclicode));
GRANT ALL ON ldbo.tbltradingmembermaster TO dba;
INSERT INTO ldbo.tbltradingmembermaster VALUES ('1', 2026, 'NSE', 'TM00', 'TMC00', 'C001');

-- Add ("I": a row for each firm of the comma-ended list), change ("U": the client that stands for it) or delete
-- ("D") a trading member's client code in the listed firms.
CREATE PROCEDURE zensatro.sp_ldtradingmemberdetails(OUT oresult varchar, IN icfirmnumber varchar, IN icuact varchar,
  IN infinancialyear numeric, IN icexchcode varchar, IN ictmcode varchar, IN ictmclicode varchar, IN icclientcode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), ','), '');
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '98 Select a firm.'; RETURN; END IF;
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.tbltradingmembermaster WHERE ctmclicode = ictmclicode AND cfirmnumber = ANY (firms)) THEN
      oresult := '98 TM Client Code ' || ictmclicode || ' already exists for the firm.'; RETURN;
    END IF;
    INSERT INTO ldbo.tbltradingmembermaster
      SELECT f, infinancialyear, icexchcode, ictmcode, ictmclicode, coalesce(icclientcode, '') FROM unnest(firms) f;
    oresult := '99 Record Saved Successfully';
  ELSIF icuact = 'U' THEN
    UPDATE ldbo.tbltradingmembermaster SET cclientcode = coalesce(icclientcode, '')
    WHERE ctmclicode = ictmclicode AND cfirmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98 No such record for the selected firms.'; RETURN; END IF;
    oresult := '99 Record Updated Successfully';
  ELSIF icuact = 'D' THEN
    DELETE FROM ldbo.tbltradingmembermaster WHERE ctmclicode = ictmclicode AND cfirmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98 No such record for the selected firms.'; RETURN; END IF;
    oresult := '99 Record Deleted Successfully';
  ELSE
    oresult := '98 Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Courier, introducer and analyst masters (one screen, FrmLDCourOrIntroOrAnalystMaster): a code per firm with its
-- name and address, in the back office (the screen names them over the link @cmldlink, whose user is LDBO).
CREATE TABLE ldbo.tblcourier (
  cfirmnumber varchar(10), ccouriercode varchar(10), ccouriername varchar(30), ccourieraddress1 varchar(100),
  ccourieraddress2 varchar(100), ccourieraddress3 varchar(100), ccouriercity varchar(15), ncourierpincode numeric(6),
  ccourierstate varchar(20), ccouriercountry varchar(20));
CREATE TABLE ldbo.tblintroducer (
  cfirmnumber varchar(10), cintroducercode varchar(10), cintroducername varchar(30), cintroduceraddress1 varchar(100),
  cintroduceraddress2 varchar(100), cintroduceraddress3 varchar(100), cintroducercity varchar(15), nintroducerpincode numeric(6),
  cintroducerstate varchar(20), cintroducercountry varchar(20));
CREATE TABLE ldbo.tblanalyst (
  cfirmnumber varchar(10), canalystcode varchar(10), canalystname varchar(30), canalystaddress1 varchar(100),
  canalystaddress2 varchar(100), canalystaddress3 varchar(100), canalystcity varchar(15), nanalystpincode numeric(6),
  canalyststate varchar(20), canalystcountry varchar(20));

-- Add ("I": the code in each firm of the "~"-joined list), change ("U") or delete ("D") a courier, introducer or
-- analyst (p_kind names the table and its column prefix). A refusal comes back as Oracle's user error ORA-20001.
CREATE FUNCTION zensatro.save_ld_party(p_kind text, p_firms varchar, p_code varchar, p_name varchar, p_add1 varchar, p_add2 varchar,
  p_add3 varchar, p_city varchar, p_pincode varchar, p_state varchar, p_country varchar, p_uact varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE
  t text := 'tbl' || p_kind;
  firms varchar[] := array_remove(string_to_array(trim(coalesce(p_firms, '')), '~'), '');
  n integer;
BEGIN
  IF cardinality(firms) = 0 AND p_uact <> 'U' THEN RETURN 'ORA-20001: Select a firm.'; END IF;
  IF p_uact = 'I' THEN
    EXECUTE format('SELECT count(*) FROM ldbo.%I WHERE c%scode = $1 AND cfirmnumber = ANY ($2)', t, p_kind) INTO n USING p_code, firms;
    IF n > 0 THEN RETURN 'ORA-20001: ' || initcap(p_kind) || ' Code ' || p_code || ' already exists.'; END IF;
    EXECUTE format('INSERT INTO ldbo.%1$I (cfirmnumber, c%2$scode, c%2$sname, c%2$saddress1, c%2$saddress2, c%2$saddress3, c%2$scity,
                    n%2$spincode, c%2$sstate, c%2$scountry) SELECT f, $1, $2, $3, $4, $5, $6, $7, $8, $9 FROM unnest($10) f', t, p_kind)
      USING p_code, p_name, p_add1, p_add2, p_add3, p_city, nullif(trim(p_pincode), '')::numeric, p_state, p_country, firms;
    RETURN '99~Saved Successfully.';
  ELSIF p_uact = 'U' THEN
    EXECUTE format('UPDATE ldbo.%1$I SET c%2$sname = $2, c%2$saddress1 = $3, c%2$saddress2 = $4, c%2$saddress3 = $5, c%2$scity = $6,
                    n%2$spincode = $7, c%2$sstate = $8, c%2$scountry = $9 WHERE c%2$scode = $1', t, p_kind)
      USING p_code, p_name, p_add1, p_add2, p_add3, p_city, nullif(trim(p_pincode), '')::numeric, p_state, p_country;
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN RETURN 'ORA-20001: ' || initcap(p_kind) || ' Code ' || coalesce(p_code, '') || ' does not exist.'; END IF;
    RETURN '99~Updated Successfully.';
  ELSIF p_uact = 'D' THEN
    EXECUTE format('DELETE FROM ldbo.%I WHERE c%scode = $1 AND cfirmnumber = ANY ($2)', t, p_kind) USING p_code, firms;
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN RETURN 'ORA-20001: ' || initcap(p_kind) || ' Code ' || coalesce(p_code, '') || ' does not exist in the selected firms.'; END IF;
    RETURN '99~Deleted Successfully.';
  END IF;
  RETURN 'ORA-20001: Unknown action ' || coalesce(p_uact, '');
END $$;

CREATE PROCEDURE zensatro.sp_ldcouriermast(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar, IN iccouriercode varchar,
  IN iccouriername varchar, IN iccourieraddress1 varchar, IN iccourieraddress2 varchar, IN iccourieraddress3 varchar, IN iccouriercity varchar,
  IN incourierpincode varchar, IN iccourierstate varchar, IN iccouriercountry varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_ld_party('courier', icfirmnumber, iccouriercode, iccouriername, iccourieraddress1, iccourieraddress2,
    iccourieraddress3, iccouriercity, incourierpincode, iccourierstate, iccouriercountry, icuact);
END $$;

CREATE PROCEDURE zensatro.sp_ldintroducermast(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar, IN icintroducercode varchar,
  IN icintroducername varchar, IN icintroduceraddress1 varchar, IN icintroduceraddress2 varchar, IN icintroduceraddress3 varchar,
  IN icintroducercity varchar, IN inintroducerpincode varchar, IN icintroducerstate varchar, IN icintroducercountry varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_ld_party('introducer', icfirmnumber, icintroducercode, icintroducername, icintroduceraddress1, icintroduceraddress2,
    icintroduceraddress3, icintroducercity, inintroducerpincode, icintroducerstate, icintroducercountry, icuact);
END $$;

CREATE PROCEDURE zensatro.sp_ldanalystmast(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar, IN icanalystcode varchar,
  IN icanalystname varchar, IN icanalystaddress1 varchar, IN icanalystaddress2 varchar, IN icanalystaddress3 varchar, IN icanalystcity varchar,
  IN inanalystpincode varchar, IN icanalyststate varchar, IN icanalystcountry varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_ld_party('analyst', icfirmnumber, icanalystcode, icanalystname, icanalystaddress1, icanalystaddress2,
    icanalystaddress3, icanalystcity, inanalystpincode, icanalyststate, icanalystcountry, icuact);
END $$;

-- Zonal master (frmLDZonalmaster): add ("I": the code in each firm of the "~"-joined list), change ("U") or delete ("D")
-- a zone of ldbo.tblzonalmaster (db/120), whose codes the employee master offers. A refusal is Oracle's user error.
CREATE PROCEDURE zensatro.sp_ldzonalmaster(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar, IN iczonalcode varchar,
  IN iczonalname varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '');
  n integer;
BEGIN
  IF cardinality(firms) = 0 AND icuact <> 'U' THEN oresult := 'ORA-20001: Select a firm.'; RETURN; END IF;
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.tblzonalmaster WHERE czocode = iczonalcode AND cfirmnumber = ANY (firms)) THEN
      oresult := 'ORA-20001: Zonal Code ' || iczonalcode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO ldbo.tblzonalmaster (czocode, czoname, cfirmnumber, caddress1, caddress2, caddress3)
      SELECT iczonalcode, iczonalname, f, icaddress1, icaddress2, icaddress3 FROM unnest(firms) f;
    oresult := '99~Saved Successfully.';
  ELSIF icuact = 'U' THEN
    UPDATE ldbo.tblzonalmaster SET czoname = iczonalname, caddress1 = icaddress1, caddress2 = icaddress2, caddress3 = icaddress3
      WHERE czocode = iczonalcode;
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN 'ORA-20001: Zonal Code ' || coalesce(iczonalcode, '') || ' does not exist.' ELSE '99~Updated Successfully.' END;
  ELSIF icuact = 'D' THEN
    DELETE FROM ldbo.tblzonalmaster WHERE czocode = iczonalcode AND cfirmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN 'ORA-20001: Zonal Code ' || coalesce(iczonalcode, '') || ' does not exist in the selected firms.' ELSE '99~Deleted Successfully.' END;
  ELSE
    oresult := 'ORA-20001: Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Exchange master (FrmLdExchangeCreation): an exchange's settings in each firm; the screen's check for a code that
-- exists reads its CODE column. Its save hands sp_ldexchangecreation the "NAME=value" fields in the screen's order,
-- the action as CCATEGORY ("I" add, "U" change, "D" delete for the listed firms).
CREATE TABLE ldbo.tblexchangecreation (
  firmnumber varchar(10), code varchar(10), cexchangename varchar(60), coperationtype varchar(10), cdownloadcode varchar(20),
  cwapoption varchar(10), csegmentpermitted varchar(20), norderpreference numeric, nmarginpreference numeric,
  cftexchangecode varchar(20), cftapiexchangecode varchar(20), ccccmcode varchar(10), cmembershipcode varchar(20),
  cclearingcode varchar(20), PRIMARY KEY (firmnumber, code));
GRANT ALL ON ldbo.tblexchangecreation TO dba;

CREATE PROCEDURE zensatro.sp_ldexchangecreation(OUT oresult varchar, IN icuseraction varchar, IN icfirmnumber varchar,
  IN icfirmcode varchar, IN icode varchar, IN icexchangename varchar, IN icoperationtype varchar, IN icdownloadcode varchar,
  IN icwapoption varchar, IN icsegmentpermitted varchar, IN inorderpreference varchar, IN inmarginpreference varchar,
  IN icftexchangecode varchar, IN iccategory varchar, IN icftapiexchangecode varchar, IN icccccmcode varchar,
  IN icmembershipcode varchar, IN icclearingcode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := array_remove(string_to_array(trim(coalesce(icfirmnumber, '')), '~'), '');
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '98 Select a firm.'; RETURN; END IF;
  IF iccategory = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.tblexchangecreation WHERE code = icode AND firmnumber = ANY (firms)) THEN
      oresult := '98 Exchange Code ' || icode || ' already exists for the firm.'; RETURN;
    END IF;
    INSERT INTO ldbo.tblexchangecreation
      SELECT f, icode, icexchangename, icoperationtype, icdownloadcode, icwapoption, icsegmentpermitted,
             nullif(trim(inorderpreference), '')::numeric, nullif(trim(inmarginpreference), '')::numeric, icftexchangecode,
             icftapiexchangecode, icccccmcode, icmembershipcode, icclearingcode
      FROM unnest(firms) f;
    oresult := '99~Saved Successfully.';
  ELSIF iccategory = 'U' THEN
    UPDATE ldbo.tblexchangecreation SET cexchangename = icexchangename, coperationtype = icoperationtype,
      cdownloadcode = icdownloadcode, cwapoption = icwapoption, csegmentpermitted = icsegmentpermitted,
      norderpreference = nullif(trim(inorderpreference), '')::numeric, nmarginpreference = nullif(trim(inmarginpreference), '')::numeric,
      cftexchangecode = icftexchangecode, cftapiexchangecode = icftapiexchangecode, ccccmcode = icccccmcode,
      cmembershipcode = icmembershipcode, cclearingcode = icclearingcode
    WHERE code = icode AND firmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN '98 No such exchange for the selected firms.' ELSE '99~Updated Successfully.' END;
  ELSIF iccategory = 'D' THEN
    DELETE FROM ldbo.tblexchangecreation WHERE code = icode AND firmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN '98 No such exchange for the selected firms.' ELSE '99~Deleted Successfully.' END;
  ELSE
    oresult := '98 Unknown action ' || coalesce(iccategory, '');
  END IF;
END $$;

-- Sub-group master (frmLdSubgroupmaster): its check for a code that exists reads the sub-groups here. Its branches
-- and interest accounts come from the hidden string table, so its save (SP_LDSUBGROUPMASTER) stops before the call.
CREATE TABLE ldbo.tblsubgroupmaster (
  cfirmnumber varchar(10), csubgroupcode varchar(10), csubgroupname varchar(60), cbranchcode varchar(10),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100), ccity varchar(30), npincode numeric(6),
  cstate varchar(30), ccountry varchar(30), cinterestac varchar(20));
GRANT ALL ON ldbo.tblsubgroupmaster TO dba;

-- Account group master (frmLDAccGroupMaster, another program's screen): its groups in each firm (acprcode, the firm
-- as ldprdmast names it), with their level (seperator: 1 top, 2 second, 0 none) and the group above them; the
-- screen's check for a code that exists reads them as Accountgroup(Code), its navigator the groups' map, and its
-- level look-ups clear the L&D client's group (LDMASTER), as their given SQL reads.
CREATE TABLE zensatro.ldmthic_accgroupmast (
  acprcode varchar(10), accgroupcode varchar(20), description varchar(100), active varchar(1) DEFAULT 'Y',
  seperator varchar(1), seperatorval varchar(20), PRIMARY KEY (acprcode, accgroupcode));
CREATE VIEW zensatro.accountgroup AS
  SELECT accgroupcode AS code, description, seperator, seperatorval, acprcode AS plant_firmnos FROM zensatro.ldmthic_accgroupmast;
CREATE TABLE zensatro.ldmthic_accgroupmap (scrorg_code varchar(20), scrfullname varchar(100), sda_id varchar(20));
CREATE TABLE zensatro.ldmaster (accgroupcode varchar(20));
GRANT ALL ON zensatro.ldmthic_accgroupmast, zensatro.accountgroup, zensatro.ldmthic_accgroupmap, zensatro.ldmaster TO dba;

-- The other program's save: the master's key, then its fields; for the account groups ('acsegcode'): the firms
-- ("~"-joined), the group's code, its description, the group above it, its level and the action (I add, U change the
-- description, D delete). It replies "OK|message" or "Error: reason.".
CREATE PROCEDURE zensatro.msp_insertwithactualvalue(OUT oresult varchar, IN ikey varchar, IN ifirms varchar, IN icode varchar,
  IN idescription varchar, IN iupper varchar, IN ilevel varchar, IN iaction varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := array_remove(string_to_array(trim(coalesce(ifirms, '')), '~'), '');
  n integer;
BEGIN
  IF ikey IS DISTINCT FROM 'acsegcode' THEN oresult := 'Error: Unknown master ' || coalesce(ikey, '') || '.'; RETURN; END IF;
  IF cardinality(firms) = 0 THEN oresult := 'Error: Select a firm.'; RETURN; END IF;
  IF iaction = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.ldmthic_accgroupmast WHERE upper(accgroupcode) = upper(icode) AND acprcode = ANY (firms)) THEN
      oresult := 'Error: Account Group ' || icode || ' already exists for the firm.'; RETURN;
    END IF;
    INSERT INTO zensatro.ldmthic_accgroupmast (acprcode, accgroupcode, description, seperator, seperatorval)
      SELECT f, upper(icode), idescription, ilevel, iupper FROM unnest(firms) f;
    oresult := 'OK|Saved Successfully';
  ELSIF iaction = 'U' THEN
    UPDATE zensatro.ldmthic_accgroupmast SET description = idescription WHERE accgroupcode = upper(icode) AND acprcode = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN 'Error: No such account group for the selected firms.' ELSE 'OK|Updated Successfully' END;
  ELSE
    DELETE FROM zensatro.ldmthic_accgroupmast WHERE accgroupcode = upper(icode) AND acprcode = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN 'Error: No such account group for the selected firms.' ELSE 'OK|Deleted Successfully' END;
  END IF;
END $$;

-- Debarred entity master (frmLDDebarredEntityMaster): its entities, one row per firm, under a code drawn on add.
-- sp_lddebardentity adds ("I": the entity in each firm of the comma-ended list), changes ("U") or deletes ("D") the
-- entity's rows of the listed firms; the dates come as dd-Mon-yyyy text.
CREATE SEQUENCE ldbo.sq_lddebarredcode;
CREATE TABLE ldbo.tbldebarredentity (
  cfirmnumber varchar(10), cdebarredcode varchar(20), caccountname varchar(100), caddress1 varchar(100), caddress2 varchar(100),
  caddress3 varchar(100), ccity varchar(50), npincode numeric, ctelephone1 varchar(30), ctelephone2 varchar(30), dstartdate date,
  denddate date, cpannumber varchar(10), cfirstname varchar(50), csecondname varchar(50), clastname varchar(50),
  creasonfordebarred varchar(200), cdebarmentactionby varchar(50), cotherdebarmentactionby varchar(50),
  cdebarredentrybasis varchar(50), cordersource varchar(50), corderno varchar(50), dorderdate date, cpenalty varchar(50),
  cclientcode varchar(20), cbankaccountnumber varchar(30), cregistrationnumber varchar(30), ddateofbirth date,
  craisedby varchar(50), capprovedby varchar(50), cremarks varchar(200), PRIMARY KEY (cfirmnumber, cdebarredcode));
GRANT ALL ON ldbo.tbldebarredentity TO dba;
GRANT ALL ON ldbo.sq_lddebarredcode TO dba;

CREATE PROCEDURE zensatro.sp_lddebardentity(OUT oresult varchar, IN icfirmnumber varchar, IN icdebarredcode varchar,
  IN icaccountname varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar,
  IN inpincode numeric, IN ictelephone1 varchar, IN ictelephone2 varchar, IN idstartdate varchar, IN idenddate varchar,
  IN icpannumber varchar, IN icfirstname varchar, IN icsecondname varchar, IN iclastname varchar, IN icreason varchar,
  IN icuseraction varchar, IN icdebarmentactionby varchar, IN icotherdebarmentactionby varchar, IN icdebarredentrybasis varchar,
  IN icordersource varchar, IN icorderno varchar, IN idorderdate varchar, IN icpenalty varchar, IN icclientcode varchar,
  IN icbankaccountnumber varchar, IN icregistrationnumber varchar, IN iddateofbirth varchar, IN icraisedby varchar,
  IN icapprovedby varchar, IN icremarks varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := array_remove(string_to_array(regexp_replace(coalesce(icfirmnumber, ''), '\s', '', 'g'), ','), '');
  code varchar := trim(coalesce(icdebarredcode, ''));
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '01~Select a firm.'; RETURN; END IF;
  IF icuseraction = 'D' THEN
    DELETE FROM ldbo.tbldebarredentity WHERE cdebarredcode = code AND cfirmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    oresult := CASE WHEN n = 0 THEN '01~No record found to Delete.' ELSE '99~Deleted Successfully.' END;
    RETURN;
  END IF;
  IF icuseraction = 'I' THEN
    code := nextval('ldbo.sq_lddebarredcode')::varchar;
  ELSE
    DELETE FROM ldbo.tbldebarredentity WHERE cdebarredcode = code AND cfirmnumber = ANY (firms);
  END IF;
  INSERT INTO ldbo.tbldebarredentity
    SELECT f, code, trim(icaccountname), icaddress1, icaddress2, icaddress3, iccity, inpincode, ictelephone1, ictelephone2,
           to_date(idstartdate, 'DD-Mon-YYYY'), to_date(idenddate, 'DD-Mon-YYYY'), icpannumber, icfirstname, icsecondname,
           iclastname, icreason, icdebarmentactionby, icotherdebarmentactionby, icdebarredentrybasis, icordersource, icorderno,
           to_date(idorderdate, 'DD-Mon-YYYY'), icpenalty, icclientcode, icbankaccountnumber, icregistrationnumber,
           to_date(iddateofbirth, 'DD-Mon-YYYY'), icraisedby, icapprovedby, icremarks
    FROM unnest(firms) f;
  oresult := CASE WHEN icuseraction = 'I' THEN '99~Saved Successfully.' ELSE '99~Updated Successfully.' END;
END $$;
