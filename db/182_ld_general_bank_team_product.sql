-- L&D general masters whose own plain SQL names tables and procedures no other db file holds: the bank
-- master (BANK@CMLDLINK, ZENSATRO.sp_ldbankmast), the team leader master's code check and save (LDTeamleadermaster,
-- SaveLDTeamleaderMaster) and the product master (Prod_Mast and Acc_Mast of its builder's query, LDPRODMAST of its
-- code check, cmdm_GetIns_LDPRODMAST of its save). Each procedure takes the screen's arguments in the screen's order,
-- the result text first: "99~" and a message when done (the screens show what follows "~"), the reason otherwise.

-- Bank master (frmLDBankMaster): a bank code per firm with its name, address, account number length, RTGS name,
-- payment mode and ATOM flag (the columns its queries read), and the ODIN code, lien code and mappings its save sends.
CREATE TABLE ldbo.bank (
  firmnumber varchar(10), oowncode varchar(10), fibsacct varchar(60), address1 varchar(100), address2 varchar(100),
  address3 varchar(100), city varchar(15), pincode numeric(6), naccountnolength numeric(3), crtgsbankname varchar(60),
  cpaymentmode varchar(20), natombank numeric(1) DEFAULT 0, cfinancialyear varchar(4), codinbankcode varchar(20),
  nmapping numeric(1), cliencode varchar(20), ndualmapping numeric(1), PRIMARY KEY (firmnumber, oowncode));
GRANT ALL ON ldbo.bank TO dba;

-- Add ("I": the code in each firm chosen), change ("U") or delete ("D") a bank.
CREATE PROCEDURE zensatro.sp_ldbankmast(OUT oresult varchar, IN iuact varchar, IN icfirmnumber varchar, IN icbankcode varchar,
  IN icbankname varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar,
  IN inpincode varchar, IN inbankaclength varchar, IN icrtgsbankname varchar, IN infinancialyear varchar,
  IN icpaymentmode varchar, IN icodinbankcode varchar, IN inmapping varchar, IN icliencode varchar,
  IN indualmapping varchar, IN inatombank varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := ARRAY(SELECT zensatro.ld_firmlist(icfirmnumber));
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '98 Select a firm.'; RETURN; END IF;
  IF iuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.bank WHERE upper(trim(oowncode)) = upper(trim(icbankcode)) AND firmnumber = ANY (firms)) THEN
      oresult := '98 Bank Code ' || icbankcode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO ldbo.bank
      SELECT f, icbankcode, icbankname, icaddress1, icaddress2, icaddress3, iccity, nullif(trim(inpincode), '')::numeric,
             coalesce(nullif(trim(inbankaclength), '')::numeric, 0), icrtgsbankname, icpaymentmode,
             coalesce(nullif(trim(inatombank), '')::numeric, 0), infinancialyear, icodinbankcode,
             nullif(trim(inmapping), '')::numeric, icliencode, nullif(trim(indualmapping), '')::numeric
      FROM unnest(firms) f;
    oresult := '99~Saved Successfully.';
  ELSIF iuact = 'U' THEN
    UPDATE ldbo.bank SET fibsacct = icbankname, address1 = icaddress1, address2 = icaddress2, address3 = icaddress3, city = iccity,
      pincode = nullif(trim(inpincode), '')::numeric, naccountnolength = coalesce(nullif(trim(inbankaclength), '')::numeric, 0),
      crtgsbankname = icrtgsbankname, cpaymentmode = icpaymentmode, natombank = coalesce(nullif(trim(inatombank), '')::numeric, 0),
      codinbankcode = icodinbankcode, nmapping = nullif(trim(inmapping), '')::numeric, cliencode = icliencode,
      ndualmapping = nullif(trim(indualmapping), '')::numeric
    WHERE oowncode = icbankcode AND firmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98 Bank Code ' || coalesce(icbankcode, '') || ' does not exist.'; RETURN; END IF;
    oresult := '99~Updated Successfully.';
  ELSIF iuact = 'D' THEN
    DELETE FROM ldbo.bank WHERE oowncode = icbankcode AND firmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98 Bank Code ' || coalesce(icbankcode, '') || ' does not exist.'; RETURN; END IF;
    oresult := '99~Deleted Successfully.';
  ELSE
    oresult := '98 Unknown action ' || coalesce(iuact, '');
  END IF;
END $$;

-- Team leader master (frmLdTeamleader): a team leader per firm with its name and address (the columns its display
-- reads), which its check for a code that exists reads; its records come from the hidden string table.
CREATE TABLE zensatro.ldteamleadermaster (
  gfirmno varchar(10), gyear varchar(4), gteamleader varchar(10), teamname varchar(60), radd1 varchar(100), radd2 varchar(100),
  radd3 varchar(100), city varchar(15), pin numeric(6), state varchar(20), country varchar(15), PRIMARY KEY (gfirmno, gteamleader));
GRANT ALL ON zensatro.ldteamleadermaster TO dba;

-- Add ("I"), change ("U") or delete ("D") a team leader in the firms chosen.
CREATE PROCEDURE zensatro.saveldteamleadermaster(OUT cnt varchar, IN gfirmno varchar, IN gyear varchar, IN teamleadercode varchar,
  IN teamname varchar, IN radd1 varchar, IN radd2 varchar, IN radd3 varchar, IN city varchar, IN pin varchar, IN state varchar,
  IN country varchar, IN vcucat varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := ARRAY(SELECT zensatro.ld_firmlist(gfirmno));
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN cnt := '98 Select a firm.'; RETURN; END IF;
  IF vcucat = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.ldteamleadermaster t WHERE t.gteamleader = teamleadercode AND t.gfirmno = ANY (firms)) THEN
      cnt := '98 Team Leader Code ' || teamleadercode || ' already exists.'; RETURN;
    END IF;
    INSERT INTO zensatro.ldteamleadermaster
      SELECT f, gyear, teamleadercode, teamname, radd1, radd2, radd3, city, nullif(trim(pin), '')::numeric, state, country
      FROM unnest(firms) f;
    cnt := '99~Saved Successfully.';
  ELSIF vcucat = 'U' THEN
    UPDATE zensatro.ldteamleadermaster t SET teamname = saveldteamleadermaster.teamname, radd1 = saveldteamleadermaster.radd1,
      radd2 = saveldteamleadermaster.radd2, radd3 = saveldteamleadermaster.radd3, city = saveldteamleadermaster.city,
      pin = nullif(trim(saveldteamleadermaster.pin), '')::numeric, state = saveldteamleadermaster.state,
      country = saveldteamleadermaster.country
    WHERE t.gteamleader = teamleadercode AND t.gfirmno = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN cnt := '98 Team Leader Code ' || coalesce(teamleadercode, '') || ' does not exist.'; RETURN; END IF;
    cnt := '99~Updated Successfully.';
  ELSIF vcucat = 'D' THEN
    DELETE FROM zensatro.ldteamleadermaster t WHERE t.gteamleader = teamleadercode AND t.gfirmno = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN cnt := '98 Team Leader Code ' || coalesce(teamleadercode, '') || ' does not exist.'; RETURN; END IF;
    cnt := '99~Deleted Successfully.';
  ELSE
    cnt := '98 Unknown action ' || coalesce(vcucat, '');
  END IF;
END $$;

-- Product master (frmLdProductmaster): its records come from its builder's query (getLdProductmaster, another
-- program's: the products of Prod_Mast with their account in Acc_Mast, under that program's columns; its grid orders
-- them by the screen's cCodeNo), which its save does not fill; its check for a code that exists reads LDPRODMAST, where its save keeps the product of each firm
-- chosen under the names of its fields.
CREATE TABLE zensatro.prod_mast (prodcode varchar(10), prodname varchar(60), reccoid varchar(20), recdate date, firm varchar(10),
  ccodeno varchar(10));
CREATE TABLE zensatro.acc_mast (accoid varchar(20), category varchar(20), deactive numeric(1) DEFAULT 0);
CREATE TABLE zensatro.ldprodmast (
  cfirmno varchar(10), ccodeno varchar(10), cproddesc varchar(60), cprodcode varchar(20), cprodfrontend varchar(20),
  ctypecode varchar(20), casianprofile varchar(20), casiansuffix varchar(10), casianpickdr varchar(10), csuffix varchar(10),
  cuserid varchar(30), ceqprodcode varchar(10), PRIMARY KEY (cfirmno, ccodeno));
GRANT ALL ON zensatro.prod_mast, zensatro.acc_mast, zensatro.ldprodmast TO dba;

-- Add ("I"), change ("U") or delete ("D") a product in the firms chosen; the reply first.
CREATE PROCEDURE zensatro.cmdm_getins_ldprodmast(OUT oprtype varchar, IN cusercat varchar, IN cfirm varchar, IN ccodeno varchar,
  IN cproddesc varchar, IN cprodcode varchar, IN cfrontendprod varchar, IN ctypecode varchar, IN casianprofile varchar,
  IN casiansuffix varchar, IN casianpickdr varchar, IN csuffix varchar, IN luserid varchar, IN ceqprodcode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := ARRAY(SELECT zensatro.ld_firmlist(cfirm));
  code varchar := ccodeno;
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oprtype := '98 Select a firm.'; RETURN; END IF;
  IF cusercat = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.ldprodmast p WHERE p.ccodeno = code AND p.cfirmno = ANY (firms)) THEN
      oprtype := '98 Product Code ' || code || ' already exists.'; RETURN;
    END IF;
    INSERT INTO zensatro.ldprodmast
      SELECT f, code, cproddesc, cprodcode, cfrontendprod, ctypecode, casianprofile, casiansuffix, casianpickdr, csuffix, luserid,
             ceqprodcode
      FROM unnest(firms) f;
    oprtype := '99~Saved Successfully.';
  ELSIF cusercat = 'U' THEN
    UPDATE zensatro.ldprodmast p SET cproddesc = cmdm_getins_ldprodmast.cproddesc, cprodcode = cmdm_getins_ldprodmast.cprodcode,
      cprodfrontend = cfrontendprod, ctypecode = cmdm_getins_ldprodmast.ctypecode, casianprofile = cmdm_getins_ldprodmast.casianprofile,
      casiansuffix = cmdm_getins_ldprodmast.casiansuffix, casianpickdr = cmdm_getins_ldprodmast.casianpickdr,
      csuffix = cmdm_getins_ldprodmast.csuffix, cuserid = luserid, ceqprodcode = cmdm_getins_ldprodmast.ceqprodcode
    WHERE p.ccodeno = code AND p.cfirmno = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oprtype := '98 Product Code ' || coalesce(code, '') || ' does not exist.'; RETURN; END IF;
    oprtype := '99~Updated Successfully.';
  ELSIF cusercat = 'D' THEN
    DELETE FROM zensatro.ldprodmast p WHERE p.ccodeno = code AND p.cfirmno = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oprtype := '98 Product Code ' || coalesce(code, '') || ' does not exist.'; RETURN; END IF;
    oprtype := '99~Deleted Successfully.';
  ELSE
    oprtype := '98 Unknown action ' || coalesce(cusercat, '');
  END IF;
END $$;

-- Narration master (FrmLdNarrationmaster, another program's screen): its check for a code that exists reads
-- ldnarrationmaster, under the columns its display reads. Its records come from the hidden string table and its save
-- names no procedure (README), so nothing here writes them.
CREATE TABLE zensatro.ldnarrationmaster (
  firmno varchar(10), narrationno varchar(10), narration1 varchar(100), narration2 varchar(100), narration3 varchar(100),
  narration4 varchar(100), purposetype varchar(30), PRIMARY KEY (firmno, narrationno));
GRANT ALL ON zensatro.ldnarrationmaster TO dba;

-- Relationship master (frmLDRelationshipMaster, another program's screen): the table its navigator's count query
-- names (LD_RELATIONSHIP_MASTER), under the columns its filters name, with the ROWID its list of all records, Browse
-- and Find select; its other queries, the navigator's column and its save's procedure are that program's names that
-- no file gives (README).
CREATE TABLE zensatro.ld_relationship_master (firm_no varchar(10), relationid varchar(10), relation_code varchar(10),
    rowid serial);
GRANT ALL ON zensatro.ld_relationship_master TO dba;
