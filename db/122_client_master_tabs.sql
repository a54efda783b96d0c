-- Client master, its other tabs (CDSL, NSDL, KRA, FATCA, special, stock holding, Dalvezo, NORBENO, JV): the fields
-- each tab shows, kept by the client master's save beside the client's main fields (db/122_client_master.sql), and
-- given back when the client is found again.

-- One field of one tab of a client: the tab's user control and the field's control by name, with its value; or
-- one row of a tab's grid: the grid by name, the row's number and its cells split by tabs.
CREATE TABLE zensatro.tblclmasttabfields (
    cclientcode varchar(20),
    ctab varchar(40),
    cfield varchar(60),
    cvalue text
);

-- Keeps a tab's fields for the client: its earlier ones go, then one row per "name=value" line of icfields. The KRA
-- tab also keeps the client's KRA first holder row (tblccmkracldetails, holder 1), where Upload And View Documents and
-- the other readers of that row find the client, with the entity the tab's entity box gives (its documents' KRA
-- category), else the one the row has.
CREATE PROCEDURE zensatro.sp_saveclientmastertab(OUT oresult varchar, icclientcode varchar, ictab varchar, icfields varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  n numeric;
BEGIN
  DELETE FROM zensatro.tblclmasttabfields WHERE upper(cclientcode) = upper(icclientcode) AND ctab = ictab;
  INSERT INTO zensatro.tblclmasttabfields (cclientcode, ctab, cfield, cvalue)
    SELECT icclientcode, ictab, split_part(f, '=', 1), substr(f, strpos(f, '=') + 1)
    FROM regexp_split_to_table(coalesce(icfields, ''), E'\n') AS f
    WHERE strpos(f, '=') > 1;
  IF ictab = 'UsrKRADetails' THEN
    SELECT ncommonclientnumber INTO n FROM zensatro.tblclmast WHERE upper(cclientcode) = upper(icclientcode);
    IF NOT EXISTS (SELECT 1 FROM zensatro.tblccmkracldetails WHERE ncommonclientnumber = n AND nholder = 1) THEN
      INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder) VALUES (n, 1);
    END IF;
    UPDATE zensatro.tblccmkracldetails SET centitycode = coalesce((SELECT cvalue FROM zensatro.tblclmasttabfields
        WHERE upper(cclientcode) = upper(icclientcode) AND ctab = ictab AND cfield = 'ctxtfhkraentity'), centitycode, '')
      WHERE ncommonclientnumber = n AND nholder = 1;
  END IF;
  oresult := '99' || ictab || ' Saved';
END $$;

-- The fields of every tab kept for the client, its status first (OK), as the service's cursor call reads it.
CREATE PROCEDURE zensatro.sp_clientmastertabs(OUT oresult varchar, icclientcode varchar, OUT ocurtabs refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocurtabs FOR
    SELECT ctab, cfield, cvalue FROM zensatro.tblclmasttabfields WHERE upper(cclientcode) = upper(icclientcode);
  oresult := 'OK';
END $$;

-- The other program's code lists the FATCA tab's look-ups read (UsrFATCADet.9): FATCA status and entity, by list id.
CREATE TABLE zensatro.cfmaster (id varchar(30), code1 varchar(20), desc1 varchar(100), recid numeric, defaultnat varchar(1));
INSERT INTO zensatro.cfmaster (id, code1, desc1, recid) VALUES
  ('CC_FATCA_STATUS', 'US', 'US Person', 1), ('CC_FATCA_STATUS', 'NUS', 'Non US Person', 2),
  ('CC_FATCA_ENTITY', 'FI', 'Financial Institution', 1), ('CC_FATCA_ENTITY', 'NFE', 'Non Financial Entity', 2);

-- The reporting lists of the FATCA tab's exchange and FFI flag look-ups (UsrFATCADet.3).
CREATE TABLE zensatro.exchangelistreporting (kode varchar(10), deskripsi varchar(100), ljk_code varchar(10));
INSERT INTO zensatro.exchangelistreporting (kode, deskripsi, ljk_code) VALUES ('NSE', 'National Stock Exchange', 'L1'), ('BSE', 'Bombay Stock Exchange', 'L2');
CREATE TABLE zensatro.ffiflagreporting (kode varchar(10), deskripsi varchar(100));
INSERT INTO zensatro.ffiflagreporting (kode, deskripsi) VALUES ('Y', 'FFI'), ('N', 'Not FFI');

-- The short code lists and countries of the FATCA tab's corporate service and country of birth look-ups
-- (UsrFATCADet.5); a row with d_upd set is withdrawn.
CREATE TABLE zensatro.ccm_codes_sht_lists (cdsh varchar(40), cds varchar(10), cds_desc varchar(100), d_upd date);
INSERT INTO zensatro.ccm_codes_sht_lists (cdsh, cds, cds_desc) VALUES
  ('ZENSATRO_LOV_FATCA_CORP_SRVCE', '01', 'Public Sector'), ('ZENSATRO_LOV_FATCA_CORP_SRVCE', '02', 'Private Sector');
CREATE TABLE zensatro.ccm_countrys (ctr_code varchar(5), ctr_desc varchar(60), d_upd date);
INSERT INTO zensatro.ccm_countrys (ctr_code, ctr_desc, d_upd) VALUES ('IN', 'India', NULL), ('US', 'United States', NULL), ('XX', 'Withdrawn', DATE '2020-01-01');

-- The other program's agents, dealers and DSTs (by category), branches and franchisees, whose names the NORBENO tab
-- looks up by code (UsrNORBENODet.vb).
CREATE TABLE zensatro.dsttable (dstcode varchar(20), dstname varchar(100), dstcategory varchar(20));
INSERT INTO zensatro.dsttable (dstcode, dstname, dstcategory) VALUES ('A22', 'ASHA AGENCIES', 'AGENT'), ('D22', 'DEV DEALERS', 'DEALER');
CREATE TABLE zensatro.branchinfo (branchcode varchar(20), branchname varchar(100));
INSERT INTO zensatro.branchinfo (branchcode, branchname) VALUES ('B22', 'PUNE CAMP');
CREATE TABLE zensatro.franchisee_details (franchisee_code varchar(20), franchisee_name varchar(100));
INSERT INTO zensatro.franchisee_details (franchisee_code, franchisee_name) VALUES ('F22', 'FRANCHISE ONE');

-- The other program's lists the KRA tab's first holder's look-ups read (UsrKRADetails.3): nationality, occupation
-- (whose names the occupation check, UsrKRADetails.16, copies to the L&D, CDSL and NSDL tabs), PAN category, and
-- whether a PAN copy is attached or the holder exempted (the values UsrKRADetails.15 checks).
CREATE TABLE zensatro.ln_nationality (lnatcode varchar(10), lnatname varchar(60));
INSERT INTO zensatro.ln_nationality (lnatcode, lnatname) VALUES ('01', 'INDIAN'), ('02', 'OTHERS');
CREATE TABLE zensatro.ln_occupation (locccode varchar(10), occname varchar(60));
INSERT INTO zensatro.ln_occupation (locccode, occname) VALUES
  ('01', 'BUSINESSMAN'), ('02', 'SERVICE'), ('03', 'PROFESSIONAL'), ('04', 'AGRICULTURE'), ('05', 'RETIRED'),
  ('06', 'HOUSEWIFE'), ('07', 'STUDENT'), ('08', 'OTHERS');
CREATE TABLE zensatro.ln_pan_category (lpctype varchar(10), lpcname varchar(60));
INSERT INTO zensatro.ln_pan_category (lpctype, lpcname) VALUES ('01', 'SIKKIM RESIDENT'), ('02', 'CENTRAL GOVERNMENT');
CREATE TABLE zensatro.ln_pan_copy_attached (lic_type varchar(10));
INSERT INTO zensatro.ln_pan_copy_attached (lic_type) VALUES ('Yes'), ('No');
CREATE TABLE zensatro.ln_pan_received_exempted (lpr_type varchar(10));
INSERT INTO zensatro.ln_pan_received_exempted (lpr_type) VALUES ('Default'), ('Yes'), ('No');

-- The other program's address tree the CDSL tab's pin code check (UsrCDSLDetails.10) reads: a pin code's city
-- (LONG_NAME) and state code (FOUR_DIGIT_CODE).
CREATE TABLE zensatro.main_address (menu_kod varchar(20), level1_id varchar(20), level2_id varchar(20),
    level3_id varchar(20), two_digit_code varchar(10), long_name varchar(60), four_digit_code varchar(10));
INSERT INTO zensatro.main_address (menu_kod, level1_id, level2_id, level3_id, two_digit_code, long_name, four_digit_code) VALUES
  ('QUESTDF', 'STATE', 'CITY', 'PINCODE', '411001', 'PUNE', 'MH'),
  ('QUESTDF', 'STATE', 'CITY', 'PINCODE', '560001', 'BANGALORE', 'KA');

-- The PAN check's (generalmodule.pancheckwithAPI) status and return code descriptions: the status of a verified PAN
-- it lists, the reason of a failed check it shows.
CREATE TABLE zensatro.tblpanstatuscode (cstatuscode varchar(10), cdescription varchar(100));
INSERT INTO zensatro.tblpanstatuscode (cstatuscode, cdescription) VALUES ('E', 'EXISTING AND VALID'), ('X', 'MARKED AS DEACTIVATED');
CREATE TABLE zensatro.tblpanreturncode (creturncode varchar(10), cdescription varchar(100));
INSERT INTO zensatro.tblpanreturncode (creturncode, cdescription) VALUES ('1', 'SUCCESS'), ('3', 'NOT PRESENT IN INCOME TAX DEPARTMENT');

-- The other program's lists the NSDL tab's state and service branch look-ups read (UsrNSDLDetails.15): the states of
-- India (country 73), which are this program's state list, and the depository's active service branches.
CREATE VIEW zensatro.vwcountry AS
  SELECT 73 AS countrycode, cstate AS description, 1 AS iscompleteisactive FROM zensatro.tblstatelookup;
CREATE TABLE zensatro.tblbridbdetails (bridbcode varchar(1), description varchar(100), isactive varchar(1));
INSERT INTO zensatro.tblbridbdetails (bridbcode, description, isactive) VALUES
  ('D', 'PUNE DP BRANCH', 'Y'), ('D', 'NASIK DP BRANCH', 'Y'), ('D', 'CLOSED DP BRANCH', 'N'), ('B', 'PUNE BROKING BRANCH', 'Y');
CREATE VIEW zensatro.vwbridbdetails AS SELECT bridbcode, description, isactive FROM zensatro.tblbridbdetails;

-- The L&D schemes the JV tab's scheme look-up reads (UsrJVdetails.vb): a scheme's number by its description.
CREATE TABLE zensatro.ldscheme (njrgschemeno numeric, cscheme varchar(100));
INSERT INTO zensatro.ldscheme (njrgschemeno, cscheme) VALUES (2201, 'MONTHLY JV SCHEME'), (2202, 'QUARTERLY JV SCHEME');

-- The Dalvezo program's lists its tab's look-ups read (UsrDalveZoDet.vb): trading types, tariff plans, ODIN products,
-- and the service branches its F2 search lists (a firm's and brand's top-level branches still billing).
CREATE TABLE zensatro.s_ci_trade_type (trtradetype varchar(10), trtradetypedesc varchar(60));
INSERT INTO zensatro.s_ci_trade_type (trtradetype, trtradetypedesc) VALUES ('C', 'CASH'), ('M', 'MARGIN');
CREATE TABLE zensatro.s_tv_tariff_plan (tariff_plan_code varchar(10), tariff_name varchar(60));
INSERT INTO zensatro.s_tv_tariff_plan (tariff_plan_code, tariff_name) VALUES ('T1', 'STANDARD PLAN'), ('T2', 'PREMIUM PLAN');
CREATE TABLE zensatro.s_so_add_prod (scaddprod varchar(10), scaddproddesc varchar(60));
INSERT INTO zensatro.s_so_add_prod (scaddprod, scaddproddesc) VALUES ('OD1', 'ODIN DIET'), ('OD2', 'ODIN INTEGRATED');
CREATE TABLE zensatro.s_branch_unit (branch_code varchar(10), branch_description varchar(60), branch_level varchar(2),
    stop_billing_ind varchar(1), brand_code varchar(20), firm_code varchar(20));
INSERT INTO zensatro.s_branch_unit (branch_code, branch_description, branch_level, stop_billing_ind, brand_code, firm_code) VALUES
  ('SB1', 'PUNE SERVICE', '0', 'N', 'HO', 'F22'), ('SB2', 'CLOSED SERVICE', '0', 'Y', 'HO', 'F22');

-- The NORBENO program's profiles, bank branches and agents its tab's code boxes name (UsrNORBENODet.2); its source
-- branch is one of the branches of db/118's zensatro.branch.
CREATE TABLE zensatro.profile (profilecode varchar(20), profilename varchar(100));
INSERT INTO zensatro.profile (profilecode, profilename) VALUES ('P22', 'HIGH NET WORTH');
CREATE TABLE zensatro.bankbranch (bankbranchcode varchar(20), bankbranchname varchar(100));
INSERT INTO zensatro.bankbranch (bankbranchcode, bankbranchname) VALUES ('BB22', 'IDBI PUNE CAMP');
CREATE TABLE zensatro.agent (agentcode varchar(20), agentname varchar(100));
INSERT INTO zensatro.agent (agentcode, agentname) VALUES ('TL22', 'TEAM LEAD ONE'), ('DS22', 'DST LEAD TWO');
INSERT INTO zensatro.branch (branchcode, branchname) VALUES ('SB22', 'NORBENO SOURCE BRANCH');
