-- FATCA Details Modification (FrmFatcaModification), Account Merging (frmAccountMerging), Beneficiary ID Mapping
-- (FrmbeneficiaryIDmapping) and DP Recovery (frmDPRecovery): the roles their menu items check, the columns,
-- back-office list and procedures their SQL names.

-- The roles the four menu items check (Checkrole), each on its menu row; the seeded user holds them through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1541, 'FATCADETAILUPDATION', 'FATCA Details Updation', 209, 'EDIT'),
(1542, 'MODIFYACCOUNT', 'Account Merging', 214, 'EDIT'),
(1543, 'BENEIDMAPEDIT', 'Beneficiary ID Mapping', 215, 'EDIT'),
(1544, 'DPRECOVERY', 'DP Recovery', 218, 'EDIT');

-- DP Recovery lists a client's DP accounts that are not deleted, carry POA and are not yet recovered, with the amount
-- and the recovery date (kept as the dd/mm/yyyy text the screen reads back through to_date).
ALTER TABLE zensatro.tblldcldpdetails ADD COLUMN IF NOT EXISTS namount numeric,
    ADD COLUMN IF NOT EXISTS cdeleteflag varchar(1) DEFAULT 'N', ADD COLUMN IF NOT EXISTS cdprecoveryflag varchar(1) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS ddprecoverydate varchar(10);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cgender varchar(1);

-- sp_dprecovery: icdpdetails lists the ticked accounts as CDPCODE~CDPID, '|' between them; each is marked recovered
-- today. The reply is 99 and the message.
CREATE PROCEDURE zensatro.sp_dprecovery(OUT oresult varchar, IN incommonclientnumber numeric, IN icdpdetails varchar)
LANGUAGE plpgsql AS $$
DECLARE
  lcpair varchar;
  n integer := 0;
  k integer;
BEGIN
  FOREACH lcpair IN ARRAY string_to_array(icdpdetails, '|') LOOP
    UPDATE zensatro.tblldcldpdetails SET cdprecoveryflag = 'Y', ddprecoverydate = to_char(current_date, 'dd/mm/yyyy')
     WHERE ncommonclientnumber = incommonclientnumber AND trim(cdpcode) = split_part(lcpair, '~', 1)
       AND trim(cdpid) = split_part(lcpair, '~', 2) AND cdprecoveryflag = 'N';
    GET DIAGNOSTICS k = ROW_COUNT;
    n := n + k;
  END LOOP;
  IF n = 0 THEN
    oresult := '01No DP account updated';
  ELSE
    oresult := '99' || n || ' DP account(s) marked recovered';
  END IF;
END $$;

-- The back office's beneficiary (margin, pledge and CM) accounts that Beneficiary ID Mapping picks from, by firm; the
-- Beneficiary Master keeps them (db/181), its code a CHAR as the screen compares it blank-padded ('code ').
CREATE TABLE IF NOT EXISTS ldbo.tblbeneficiarymaster (
    cfirmnumber varchar(10), cbendpid varchar(8), cbendpcode char(8), cdescription varchar(100), cmarginaccount varchar(1),
    csegment varchar(10), nproductcode numeric, nnbfcapprovedscrips numeric, cmarginexchange varchar(10), npledgeaccount numeric,
    ncmaccount numeric
);

-- sp_benidmappingccm: the beneficiary account (DP id and code) mapped to a firm's exchange for the financial year, for
-- one branch or, with a blank branch, all of them; saving again replaces the mapping. The reply is 99 and the message.
CREATE TABLE IF NOT EXISTS zensatro.tblbenidmapping (
    cfirmnumber varchar(10), cfinancialyear varchar(20), cbranchcode varchar(20), cexchangecode varchar(10), cdpcode varchar(8),
    cdpid varchar(8), cmodifyuser varchar(30), dmodifydate timestamp
);
CREATE PROCEDURE zensatro.sp_benidmappingccm(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar,
    IN icbrcode varchar, IN icexchcode varchar, IN icdpcode varchar, IN icdpid varchar)
LANGUAGE plpgsql AS $$
DECLARE
  lcbranch varchar := coalesce(trim(icbrcode), '');
BEGIN
  IF coalesce(trim(icdpcode), '') = '' OR coalesce(trim(icdpid), '') = '' THEN
    oresult := '01DP Id and DP code are required';
    RETURN;
  END IF;
  DELETE FROM zensatro.tblbenidmapping WHERE cfirmnumber = icfirmnumber AND cfinancialyear = icfinancialyear
     AND cbranchcode = lcbranch AND cexchangecode = icexchcode;
  INSERT INTO zensatro.tblbenidmapping VALUES (icfirmnumber, icfinancialyear, lcbranch, icexchcode, icdpcode, icdpid,
    upper(session_user), localtimestamp);
  oresult := '99Beneficiary ID mapped';
END $$;

-- Account Merging: sp_accountmerging moves the closing account's trading rows of the firm (its LD details, contact and
-- status) to the account it merges with, which then holds trading with its depository account (CDSL 2 becomes 3,
-- NSDL 4 becomes 5), and keeps the merge; sp_accountspliting undoes the last merge kept for an account of the firm.
-- Both accounts must carry the PAN. The reply is 99 and the message.
CREATE TABLE IF NOT EXISTS zensatro.tblaccountmerging (
    noldcommonclientnumber numeric, nnewcommonclientnumber numeric, noldaccounttype integer, cpannumber varchar(20),
    cfirmnumber varchar(10), cmodifyuser varchar(30), dmergedate timestamp
);
CREATE PROCEDURE zensatro.sp_accountmerging(OUT oresult varchar, IN icuact varchar, IN icoldcommonclientcode varchar,
    IN icnewcommonclientcode varchar, IN icpannumber varchar, IN icfirmnumber varchar)
LANGUAGE plpgsql AS $$
DECLARE
  lnold numeric;
  lnnew numeric;
  lntype integer;
BEGIN
  IF icoldcommonclientcode !~ '^[0-9]+$' OR icnewcommonclientcode !~ '^[0-9]+$' OR icoldcommonclientcode::numeric = icnewcommonclientcode::numeric THEN
    oresult := '01Give two different accounts';
    RETURN;
  END IF;
  lnold := icoldcommonclientcode::numeric;
  lnnew := icnewcommonclientcode::numeric;
  IF (SELECT count(*) FROM zensatro.tblcldetails WHERE ncommonclientnumber IN (lnold, lnnew) AND cpannumber = icpannumber) < 2 THEN
    oresult := '01Both accounts must have PAN ' || coalesce(icpannumber, '');
    RETURN;
  END IF;
  IF NOT EXISTS (SELECT 1 FROM zensatro.tblldcldetails WHERE ncommonclientnumber = lnold AND cfirmnumber = icfirmnumber) THEN
    oresult := '01Account ' || lnold || ' has no trading account in firm ' || coalesce(icfirmnumber, '');
    RETURN;
  END IF;
  IF EXISTS (SELECT 1 FROM zensatro.tblldcldetails WHERE ncommonclientnumber = lnnew AND cfirmnumber = icfirmnumber) THEN
    oresult := '01Account ' || lnnew || ' already has a trading account in firm ' || icfirmnumber;
    RETURN;
  END IF;
  UPDATE zensatro.tblldcldetails SET ncommonclientnumber = lnnew WHERE ncommonclientnumber = lnold AND cfirmnumber = icfirmnumber;
  UPDATE zensatro.tblldclcontactinfo SET ncommonclientnumber = lnnew WHERE ncommonclientnumber = lnold AND cfirmnumber = icfirmnumber;
  UPDATE zensatro.tblldclcostinfo SET ncommonclientnumber = lnnew WHERE ncommonclientnumber = lnold;
  SELECT naccounttype INTO lntype FROM zensatro.tblclmast WHERE ncommonclientnumber = lnnew;
  UPDATE zensatro.tblclmast SET naccounttype = CASE lntype WHEN 2 THEN 3 WHEN 4 THEN 5 ELSE lntype END,
         dmodifieddate = localtimestamp, cmodifyuser = upper(session_user)
   WHERE ncommonclientnumber = lnnew;
  INSERT INTO zensatro.tblaccountmerging VALUES (lnold, lnnew, lntype, icpannumber, icfirmnumber, upper(session_user), localtimestamp);
  oresult := '99Account ' || lnold || ' merged with ' || lnnew;
END $$;

CREATE PROCEDURE zensatro.sp_accountspliting(OUT oresult varchar, IN icuact varchar, IN iccommonclientno varchar,
    IN icpannumber varchar, IN icfirmnumber varchar)
LANGUAGE plpgsql AS $$
DECLARE
  m zensatro.tblaccountmerging%ROWTYPE;
BEGIN
  SELECT * INTO m FROM zensatro.tblaccountmerging
   WHERE nnewcommonclientnumber::varchar = trim(iccommonclientno) AND cpannumber = icpannumber AND cfirmnumber = icfirmnumber
   ORDER BY dmergedate DESC LIMIT 1;
  IF NOT FOUND THEN
    oresult := '01Account ' || coalesce(iccommonclientno, '') || ' has no merge to split in firm ' || coalesce(icfirmnumber, '');
    RETURN;
  END IF;
  UPDATE zensatro.tblldcldetails SET ncommonclientnumber = m.noldcommonclientnumber
   WHERE ncommonclientnumber = m.nnewcommonclientnumber AND cfirmnumber = m.cfirmnumber;
  UPDATE zensatro.tblldclcontactinfo SET ncommonclientnumber = m.noldcommonclientnumber
   WHERE ncommonclientnumber = m.nnewcommonclientnumber AND cfirmnumber = m.cfirmnumber;
  UPDATE zensatro.tblldclcostinfo SET ncommonclientnumber = m.noldcommonclientnumber WHERE ncommonclientnumber = m.nnewcommonclientnumber;
  UPDATE zensatro.tblclmast SET naccounttype = m.noldaccounttype, dmodifieddate = localtimestamp, cmodifyuser = upper(session_user)
   WHERE ncommonclientnumber = m.nnewcommonclientnumber;
  DELETE FROM zensatro.tblaccountmerging WHERE nnewcommonclientnumber = m.nnewcommonclientnumber AND dmergedate = m.dmergedate;
  oresult := '99Account ' || m.noldcommonclientnumber || ' split from ' || m.nnewcommonclientnumber;
END $$;

-- One client with two accounts of PAN ABCPM1540K: 15401, trading in firm 1, and 15402, CDSL, whose two DP accounts
-- carry POA and wait for recovery; 15403, whose POA account waits too; and the firm's two beneficiary accounts.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, ccommonbranchcode) VALUES
    (15401, 'AM15401', 'RAVI MEHTA', 1, 'HO'), (15402, 'AM15402', 'RAVI MEHTA', 2, 'HO'), (15403, 'DR15403', 'ANITA RAO', 2, 'HO');
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber, cmobilenumber, cemailaddress, ddateofbirth) VALUES
    (15401, 'ABCPM1540K', '9820015401', 'ravi@example.com', DATE '1980-05-14'),
    (15402, 'ABCPM1540K', '9820015401', 'ravi@example.com', DATE '1980-05-14'),
    (15403, 'ABCPR1540L', '9820015403', 'anita@example.com', DATE '1985-11-02');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cbranchcode, cowncode, cterminalid, cgender) VALUES
    (15401, '1', 'HO', 'RM15401', 'UCC15401', 'M'), (15402, '2', 'HO', 'RM15402', 'UCC15402', 'M'),
    (15403, '2', 'HO', 'AR15403', 'UCC15403', 'F');
INSERT INTO zensatro.tblldclcontactinfo (ncommonclientnumber, cfirmnumber, cactiveclient) VALUES (15401, '1', 'Y');
INSERT INTO zensatro.tblldclcostinfo (ncommonclientnumber, cstatus) VALUES (15401, 'A');
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cclientboid, ccdslstatus) VALUES (15402, '1201090000015402', 'A');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cuccclientcategory) VALUES (15402, '2', 'INDIVIDUAL'),
    (15403, '2', 'INDIVIDUAL');
INSERT INTO zensatro.tblldcldpdetails (ncommonclientnumber, cfirmnumber, cdpcode, cdpid, cpoagiven, cdefault, namount) VALUES
    (15402, '2', '00015402', '12010900', 'Y', 'Y', 1500), (15402, '2', '10015402', 'IN300214', 'Y', 'N', 700),
    (15403, '2', '00015403', '12010900', 'Y', 'Y', 300);
INSERT INTO ldbo.tblbeneficiarymaster VALUES
    ('1', '12010900', '00099001', 'CM POOL MARGIN', 'Y', 'CASH', 1, 0, 'NSE', 0),
    ('1', 'IN300214', '10099002', 'PLEDGE ACCOUNT', 'N', 'FO', 1, 0, 'BSE', 1),
    ('1', 'IN30021', '1009', 'OLD ACCOUNT', 'N', 'FO', 1, 0, 'BSE', 0);

-- FATCA Details Modification (FrmFatcaModification): the UCC categories its builder's plain query (case 1) reads for the
-- navigator and the three holders' UCC category look-ups.
CREATE TABLE IF NOT EXISTS zensatro.fat_usercategorydtl_t (ucccategory varchar(10), description varchar(100));
