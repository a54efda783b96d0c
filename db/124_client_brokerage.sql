-- Data of the client brokerage screens.

-- Brokerage reduction (FrmBrokerageRedem), its confirmation (FrmBrokRedemConf) and file generation (FrmBrokFileGen):
-- the slabs a reduction may propose, the clients' requests, and the days after which a request lapses.
-- The slab type is blank-padded (the reduction compares it with 'DELIVERY  ').
CREATE TABLE zensatro.tblstockbrokeragedetails (cbrokcode varchar(4000), nbrokpercentge numeric,
    cbrokeragetype char(10));
INSERT INTO zensatro.tblstockbrokeragedetails (cbrokcode, nbrokpercentge, cbrokeragetype) VALUES
('DEL025', 0.25, 'DELIVERY'), ('DEL015', 0.15, 'DELIVERY'), ('JOB005', 0.05, 'JOBBING'), ('JOB002', 0.02, 'JOBBING');
CREATE TABLE zensatro.tblstockbrokcldetails (drequestdate timestamp, nbrokrequestnumber numeric,
    cfirmnumber varchar(4000), ncommonclientnumber numeric, cusername varchar(4000), ndpholdingvalue numeric,
    nfinalclialbalance numeric, nledgerbalance numeric, nlastfyturnover numeric, nlastfybrokerage numeric,
    ncurrentfyturnover numeric, ncurrentfybrokerage numeric, nchequsubmit numeric, nvaluechequsubmit numeric,
    nchequbounce numeric, dlastchequbounce date, ndeliverycurrentbrok numeric, njobbingcurrentbrok numeric,
    ndeliveryproposedbrok numeric, njobbingproposedbrok numeric, cremark varchar(4000), cbranchcode varchar(4000),
    cbruser varchar(4000), cbrremark varchar(4000), camuser varchar(4000), camremark varchar(4000),
    crmuser varchar(4000), crmremark varchar(4000), cchuser varchar(4000), cchremark varchar(4000),
    cstatusflag varchar(1), cdeliveryproposedbrokcode varchar(4000), cjobbingproposedbrokcode varchar(4000),
    creject varchar(1), cdeliverycurrbrokcode varchar(4000), cjobbingcurrbrokcode varchar(4000),
    cautoreject varchar(1), crejectby varchar(4000), drejectdate date, cfilegenerated varchar(1), dpostdate date,
    dampassdate timestamp, drmpassdate timestamp, dchpassdate timestamp);
ALTER TABLE zensatro.tblparameter ADD COLUMN IF NOT EXISTS nbrokcancelldays numeric;
UPDATE zensatro.tblparameter SET nbrokcancelldays = 3;
-- The back office's trading calendar (over @cmldlink): the day pnDays trading days (Monday to Friday) after pdDate.
CREATE OR REPLACE FUNCTION ldbo.fn_nexttradedate(pdDate date, pnDays integer, pnFrom integer) RETURNS date
LANGUAGE plpgsql AS $$
DECLARE ldDate date := pdDate; lnLeft integer := pnDays;
BEGIN
    WHILE lnLeft > 0 LOOP
        ldDate := ldDate + 1;
        IF extract(isodow FROM ldDate) < 6 THEN lnLeft := lnLeft - 1; END IF;
    END LOOP;
    RETURN ldDate;
END $$;

-- The clients' current L&D jobbing, delivery, turnover and extra-charge codes, per firm, exchange, book type (group)
-- and product, each valid up to a date; client brokerage updation keeps the rows by their ROWID (rowidtochar, db/116).
CREATE TABLE zensatro.tblldcljobbingbrok (ncommonclientnumber numeric, cjobbingbrokcode varchar(4000),
    cfirmnumber varchar(10), cexchcode varchar(10), cbooktype varchar(50), dvalidupto date, cgroupcode varchar(10),
    nprouctcode numeric, rowid serial);
CREATE TABLE zensatro.tblldcldeliverybrok (ncommonclientnumber numeric, cdeliverybrokcode varchar(4000),
    cfirmnumber varchar(10), cexchcode varchar(10), cbooktype varchar(50), dvalidupto date, cgroupcode varchar(10),
    nprouctcode numeric, rowid serial);
CREATE TABLE zensatro.tblldclturnover (ncommonclientnumber numeric, cturnoverbrokcode varchar(4000),
    cfirmnumber varchar(10), cexchcode varchar(10), cbooktype varchar(50), dvalidupto date, cgroupcode varchar(10),
    nprouctcode numeric, rowid serial);
CREATE TABLE zensatro.tblldclextracharges (ncommonclientnumber numeric, cextrachargescode varchar(4000),
    cfirmnumber varchar(10), cexchcode varchar(10), cbooktype varchar(50), dvalidupto date, cgroupcode varchar(10),
    nprouctcode numeric, rowid serial);

-- The client tables as db/129_reports.sql defines them (it runs after this file).
CREATE TABLE IF NOT EXISTS zensatro.tblclmast (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS cclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientname varchar(4000), ADD COLUMN IF NOT EXISTS daccountopendon date,
    ADD COLUMN IF NOT EXISTS naccounttype integer, ADD COLUMN IF NOT EXISTS cclientstatus varchar(1),
    ADD COLUMN IF NOT EXISTS cformstatus varchar(1);
CREATE TABLE IF NOT EXISTS zensatro.tblldcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000), ADD COLUMN IF NOT EXISTS cowncode varchar(4000),
    ADD COLUMN IF NOT EXISTS cterminalid varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldcldpbank (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000);

-- Clients of these screens (common client numbers 2401-2403, terminal ids UCC2401-UCC2403). Their L&D firm is the
-- company's default firm (tblparameter.cdefaultfirm, db/050: '1'), which the login reads into gcdefaultfirm.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus) VALUES
(2401, 'CB2401', 'MEERA KULKARNI', current_date, 1, 'T'),
(2402, 'CB2402', 'ROHAN MEHTA', current_date, 1, 'T'),
(2403, 'CB2403', 'SUNIL PATIL', current_date, 1, 'T');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cterminalid, cowncode) VALUES
(2401, 'HO', '1', 'UCC2401', 'OWN2401'), (2402, 'HO', '1', 'UCC2402', 'OWN2402'), (2403, 'HO', '1', 'UCC2403', 'OWN2403');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) VALUES
(2401, '1', 'HO'), (2402, '1', 'HO'), (2403, '1', 'HO');
INSERT INTO zensatro.tblldcldeliverybrok (ncommonclientnumber, cdeliverybrokcode) VALUES (2401, 'DEL025'), (2402, 'DEL025');
INSERT INTO zensatro.tblldcljobbingbrok (ncommonclientnumber, cjobbingbrokcode) VALUES (2401, 'JOB005'), (2402, 'JOB005');
-- The area manager of branch HO, whom a reduction request is mailed to.
INSERT INTO zensatro.tbluserlevel (coperator, cuserlevel, cdesignation, cuseremail) VALUES
('CBAREAMGR', 'U', 'AM', 'areamanager@localhost');
INSERT INTO zensatro.tblccmiesubbranch (coperator, cbranchcode, callowdplogin) VALUES ('CBAREAMGR', 'HO', 'Y');
-- A jobbing reduction of client 2402 that every level has passed (yesterday), waiting for its brokerage file; one of 2403
-- waiting for its branch head.
INSERT INTO zensatro.tblstockbrokcldetails (drequestdate, nbrokrequestnumber, cfirmnumber, ncommonclientnumber,
    cusername, ndeliverycurrentbrok, njobbingcurrentbrok, ndeliveryproposedbrok, njobbingproposedbrok, cremark,
    cbranchcode, cbruser, camuser, crmuser, cchuser, cstatusflag, cdeliveryproposedbrokcode, cjobbingproposedbrokcode,
    cdeliverycurrbrokcode, cjobbingcurrbrokcode) VALUES
(current_date - 1, 0, '1', 2402, 'CCMADMIN', 0.25, 0.05, 0, 0.02, 'LOYAL CLIENT', 'HO', 'BRHEAD', 'CBAREAMGR',
    'RMGR', 'CHEAD', 'Y', ' ', 'JOB002', 'DEL025', 'JOB005'),
(current_date - 1, 0, '1', 2403, 'CCMADMIN', 0.25, 0.05, 0.15, 0, 'HIGH VOLUME', 'HO', ' ', ' ', ' ', ' ', ' ',
    'DEL015', ' ', 'DEL025', 'JOB005');

-- Client fees modification (FrmClientFeesModification): the clients' NSDL and CDSL fee codes with their periods, and
-- the CDSL back office's fee codes (dpcdsl.tblclientfee over @cmcdsllink) its look-up offers.
CREATE TABLE zensatro.tblnsdlclfess (ncommonclientnumber numeric, cfeesmaincode varchar(4000), dfromdate date,
    dtodate date);
CREATE TABLE zensatro.tblcdslclfess (ncommonclientnumber numeric, cfeesmaincode varchar(4000), dfromdate date,
    dtodate date);
CREATE TABLE dpcdsl.tblclientfee (cfeesmaincode varchar(4000));
INSERT INTO dpcdsl.tblclientfee (cfeesmaincode) VALUES ('CDSLGEN'), ('CDSLSTAFF');
INSERT INTO zensatro.tblnsdlclfess (ncommonclientnumber, cfeesmaincode, dfromdate, dtodate) VALUES
(2401, 'NSDLGEN', DATE '2026-04-01', DATE '2027-03-31');
INSERT INTO zensatro.tblcdslclfess (ncommonclientnumber, cfeesmaincode, dfromdate, dtodate) VALUES
(2401, 'CDSLGEN', DATE '2026-04-01', DATE '2027-03-31');

-- Client brokerage slab verify and transmit (frmLDBrokSlabClientverify, the two menu items of modified brokerage): a
-- client's L&D brokerage master changed and waiting for its verification (I), and one verified, waiting for its
-- transmission (V). The table as db/129_reports.sql defines it, with the columns these lists read.
CREATE TABLE IF NOT EXISTS zensatro.tblldbrokclmast (cldowncode varchar(4000), cfirmnumber varchar(4000),
    cldintcode varchar(4000), cstatus varchar(1), cmaker varchar(4000), cmakermachineip varchar(4000),
    cchecker varchar(4000), dverifydate timestamp, ccheckermachineip varchar(4000), dtransmitdate timestamp);
ALTER TABLE zensatro.tblldbrokclmast ADD COLUMN IF NOT EXISTS cclientname varchar(4000),
    ADD COLUMN IF NOT EXISTS ncommonclientnumber numeric, ADD COLUMN IF NOT EXISTS dmodifieddate timestamp;
INSERT INTO zensatro.tblldbrokclmast (cldowncode, cfirmnumber, cldintcode, cstatus, cmaker, cclientname,
    ncommonclientnumber, dmodifieddate, dverifydate) VALUES
('OWN2401', 'F01', 'UCC2401', 'I', 'CCMADMIN', 'MEERA KULKARNI', 2401, current_date, NULL),
('OWN2402', 'F01', 'UCC2402', 'V', 'CCMADMIN', 'ROHAN MEHTA', 2402, current_date, current_date);
-- Their back office accounts (ldfibs over @cmldlink), in one family.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, family) VALUES
('F01', 'UCC2401', 'OWN2401', 'MEERA KULKARNI', 'Client', 'FAM24'),
('F01', 'UCC2402', 'OWN2402', 'ROHAN MEHTA', 'Client', 'FAM24');

-- Brokerage slab verify (FrmBrokerageSlabverify): the CCM copies of the L&D brokerage masters, a code of each
-- waiting for its verification (I) once changed; one normal brokerage code waits.
CREATE TABLE zensatro.tblccmbrokmast (cbrokcode varchar(4000), cbrokname varchar(4000), cstatus varchar(1),
    cfirmnumber varchar(4000));
CREATE TABLE zensatro.tblccmdelivery (LIKE zensatro.tblccmbrokmast);
CREATE TABLE zensatro.tblccmscripconsbrok (LIKE zensatro.tblccmbrokmast);
CREATE TABLE zensatro.tblccmfowritmast (LIKE zensatro.tblccmbrokmast);
CREATE TABLE zensatro.tblccmturnmast (LIKE zensatro.tblccmbrokmast);
CREATE TABLE zensatro.tblccmcarryfwdbrokmast (LIKE zensatro.tblccmbrokmast);
CREATE TABLE zensatro.tblccmtermbrokmast (cbrokcode varchar(4000), cterminal varchar(4000), cstatus varchar(1),
    cfirmnumber varchar(4000));
CREATE TABLE zensatro.tblccmchargesmaster (cchargecode varchar(4000), cdescription varchar(4000), cstatus varchar(1),
    cfirmnumber varchar(4000));
CREATE TABLE zensatro.tblccmclscmast (cscripcode varchar(4000), cclicode varchar(4000), cstatus varchar(1),
    cfirmnumber varchar(4000));
INSERT INTO zensatro.tblccmbrokmast (cbrokcode, cbrokname, cstatus, cfirmnumber) VALUES ('NB2401', 'NORMAL SLAB 24', 'I', 'F01');

-- The saves of these screens write a CSV file, send it by FTP into the database's import folder (icfiledir, the
-- parameters' output folder) and hand its name to their procedure, which reads it there (zensatro.read_import_file,
-- db/121). Results are "99" and a message when done, another code and the reason otherwise.

-- Client fees modification: the client's NSDL or CDSL fee periods (icoption) become the lines of the file (fee code,
-- from date, to date; dates dd/mm/yyyy, with the time the grid gives them). Transmit (ictransmit Y) saves them the same way.
CREATE PROCEDURE zensatro.sp_feesmodification(OUT oresult varchar, icuact varchar, incommonclientnumber varchar,
    icfilename varchar, icfiledir varchar, icoption varchar, ictransmit varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE lctable varchar := CASE upper(icoption) WHEN 'NSDL' THEN 'tblnsdlclfess' WHEN 'CDSL' THEN 'tblcdslclfess' END;
    r text[];
BEGIN
  IF lctable IS NULL THEN oresult := '98 Unknown depository ' || coalesce(icoption, ''); RETURN; END IF;
  EXECUTE format('DELETE FROM zensatro.%I WHERE ncommonclientnumber = $1', lctable) USING incommonclientnumber::numeric;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    CONTINUE WHEN coalesce(btrim(r[1]), '') = '';
    EXECUTE format('INSERT INTO zensatro.%I (ncommonclientnumber, cfeesmaincode, dfromdate, dtodate) VALUES ($1, $2, $3, $4)', lctable)
      USING incommonclientnumber::numeric, btrim(r[1]), to_date(split_part(btrim(r[2]), ' ', 1), 'DD/MM/YYYY'),
            to_date(split_part(btrim(r[3]), ' ', 1), 'DD/MM/YYYY');
  END LOOP;
  oresult := '99 ' || upper(icoption) || CASE WHEN ictransmit = 'Y' THEN ' Fees Transmitted Successfully' ELSE ' Fees Saved Successfully' END;
END $$;

-- Modified brokerage client verification and transmission: each line (own code, name, verify 1/0, firm, common
-- client number, reject 1/0) verifies (V) a waiting client's brokerage master, or transmits (T) a verified one;
-- a rejected one is marked R.
CREATE PROCEDURE zensatro.sp_ldclbrokerageverify(OUT oresult varchar, icuact varchar, icverifier varchar,
    icoption varchar, icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    CONTINUE WHEN coalesce(btrim(r[3]), '0') <> '1' AND coalesce(btrim(r[6]), '0') <> '1';
    UPDATE zensatro.tblldbrokclmast SET cstatus = CASE WHEN btrim(r[3]) = '1' THEN 'V' ELSE 'R' END,
        cchecker = upper(icverifier), dverifydate = localtimestamp
    WHERE cldowncode = btrim(r[1]) AND cfirmnumber = btrim(r[4]) AND cstatus = 'I';
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Record(s) Verified Successfully';
END $$;
CREATE PROCEDURE zensatro.sp_ldclbrokeragetransmit(OUT oresult varchar, icuact varchar, icverifier varchar,
    icoption varchar, icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    CONTINUE WHEN coalesce(btrim(r[3]), '0') <> '1' AND coalesce(btrim(r[6]), '0') <> '1';
    UPDATE zensatro.tblldbrokclmast SET cstatus = CASE WHEN btrim(r[3]) = '1' THEN 'T' ELSE 'R' END,
        dtransmitdate = localtimestamp
    WHERE cldowncode = btrim(r[1]) AND cfirmnumber = btrim(r[4]) AND cstatus = 'V';
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Record(s) Transmitted Successfully';
END $$;
-- Two more clients for the saves: one waiting for verification, one verified and waiting for transmission.
INSERT INTO zensatro.tblldbrokclmast (cldowncode, cfirmnumber, cldintcode, cstatus, cmaker, cclientname,
    ncommonclientnumber, dmodifieddate, dverifydate) VALUES
('OWN2404', 'F01', 'UCC2404', 'I', 'CCMADMIN', 'ANIL DESAI', 2404, current_date, NULL),
('OWN2405', 'F01', 'UCC2405', 'V', 'CCMADMIN', 'KAVITA JOSHI', 2405, current_date, current_date);

-- Brokerage slab verify: each line (code, name, verify 1/0, status, client code, firm, reject 1/0) verifies (V) or
-- rejects (R) a waiting code of the brokerage type chosen (icoption, the screen's list).
CREATE PROCEDURE zensatro.sp_brokerageverify(OUT oresult varchar, icuact varchar, icverifier varchar,
    icoption varchar, icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0;
    lctable varchar; lccode varchar := 'cbrokcode';
BEGIN
  lctable := CASE icoption WHEN 'Normal Brokerage' THEN 'tblccmbrokmast' WHEN 'Delivery Brokerage' THEN 'tblccmdelivery'
      WHEN 'Consolidated Scrip Brokerage' THEN 'tblccmscripconsbrok' WHEN 'Client Scrip Brokerage' THEN 'tblccmclscmast'
      WHEN 'Option Writer Brokerage' THEN 'tblccmfowritmast' WHEN 'Extra Charges Master' THEN 'tblccmchargesmaster'
      WHEN 'Turn Over Brokerage' THEN 'tblccmturnmast' WHEN 'Terminal Brokerage' THEN 'tblccmtermbrokmast'
      WHEN 'Carry Forward Brokerage' THEN 'tblccmcarryfwdbrokmast' END;
  IF lctable IS NULL THEN oresult := '98Unknown brokerage type ' || coalesce(icoption, ''); RETURN; END IF;
  IF lctable = 'tblccmclscmast' THEN lccode := 'cscripcode'; ELSIF lctable = 'tblccmchargesmaster' THEN lccode := 'cchargecode'; END IF;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    CONTINUE WHEN coalesce(btrim(r[3]), '0') <> '1' AND coalesce(btrim(r[7]), '0') <> '1';
    EXECUTE format('UPDATE zensatro.%I SET cstatus = $1 WHERE %I = $2 AND cfirmnumber = $3 AND cstatus = ''I''', lctable, lccode)
      USING CASE WHEN btrim(r[3]) = '1' THEN 'V' ELSE 'R' END, btrim(r[1]), btrim(r[6]);
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Record(s) Verified Successfully';
END $$;
INSERT INTO zensatro.tblccmbrokmast (cbrokcode, cbrokname, cstatus, cfirmnumber) VALUES ('NB2402', 'NORMAL SLAB 24 B', 'I', 'F01'),
('NB2403', 'NORMAL SLAB 24 C', 'I', 'F01');

-- Brokerage reduction passing by a branch head: the user CBBRHEAD (password Brhead24), designation BR, of branch HO,
-- a database login as every user is (made afresh: the server keeps logins, the database's grants go with it), with
-- the rights on the program's tables that its roles give; and a request of client 2406 waiting for its branch head.
DO $$
BEGIN
  IF EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'cbbrhead') THEN DROP ROLE cbbrhead; END IF;
  CREATE ROLE cbbrhead LOGIN PASSWORD 'brhead24';
END $$;
GRANT USAGE ON SCHEMA zensatro TO cbbrhead;
GRANT ALL ON ALL TABLES IN SCHEMA zensatro TO cbbrhead;
ALTER DEFAULT PRIVILEGES IN SCHEMA zensatro GRANT ALL ON TABLES TO cbbrhead;
INSERT INTO zensatro.tbluserlevel (coperator, cuserlevel, cdesignation, cuseremail) VALUES
('CBBRHEAD', 'U', 'BR', 'branchhead@localhost');
INSERT INTO zensatro.tblccmiesubbranch (coperator, cbranchcode, callowdplogin) VALUES ('CBBRHEAD', 'HO', 'Y');
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus) VALUES (2406, 'CB2406', 'ASHA NAIK', current_date, 1, 'T');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cterminalid, cowncode) VALUES
(2406, 'HO', '1', 'UCC2406', 'OWN2406');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) VALUES (2406, '1', 'HO');
INSERT INTO zensatro.tblstockbrokcldetails (drequestdate, nbrokrequestnumber, cfirmnumber, ncommonclientnumber,
    cusername, ndeliverycurrentbrok, njobbingcurrentbrok, ndeliveryproposedbrok, njobbingproposedbrok, cremark,
    cbranchcode, cbruser, camuser, crmuser, cchuser, cstatusflag, cdeliveryproposedbrokcode, cjobbingproposedbrokcode,
    cdeliverycurrbrokcode, cjobbingcurrbrokcode) VALUES
(current_date - 1, 0, '1', 2406, 'CCMADMIN', 0.25, 0.05, 0.15, 0.05, 'LONG STANDING', 'HO', ' ', ' ', ' ', ' ', ' ',
    'DEL015', 'JOB005', 'DEL025', 'JOB005');

-- Client brokerage updation (frmClientBrokUpdation): a client's L&D firms (tblldclfirmnumber, with the back office's
-- firm list ordered by its commodity flag) and, for client 2406 in firm 1, a jobbing code on the NSE normal book; the
-- grids add a NIL row for each other book group of the firm (ldbo.exchgroup, db/118). The cheque details table as
-- db/129_reports.sql defines it (a trading client's firm comes from it).
CREATE TABLE zensatro.tblldclfirmnumber (ncommonclientnumber numeric, cfirmnumber varchar(10));
ALTER TABLE zensatro.tblfirmcreation ADD COLUMN IF NOT EXISTS ncommodity numeric;
CREATE OR REPLACE VIEW ldbo.tblfirmcreation AS SELECT * FROM zensatro.tblfirmcreation;
CREATE TABLE IF NOT EXISTS zensatro.tblldclchqprdet (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldclchqprdet ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000);
INSERT INTO zensatro.tblldclfirmnumber (ncommonclientnumber, cfirmnumber) VALUES (2406, '1');
INSERT INTO zensatro.tblldclchqprdet (ncommonclientnumber, cfirmnumber) VALUES (2406, '1');
INSERT INTO zensatro.tblldcljobbingbrok (ncommonclientnumber, cjobbingbrokcode, cfirmnumber, cexchcode, cbooktype,
    dvalidupto, cgroupcode, nprouctcode) VALUES (2406, 'JOB01', '1', 'NSE', 'NORMAL', DATE '2999-12-31', 'N', 1);
-- The client's L&D products in the firm (tblldclproduct), which the screen reads with its codes for the file it transmits.
CREATE TABLE zensatro.tblldclproduct (ncommonclientnumber numeric, cfirmnumber varchar(10), nproductcode numeric,
    cproductdescription varchar(100), cflag varchar(1), cstatusquo varchar(1), ndebit numeric, ncredit numeric);
INSERT INTO zensatro.tblldclproduct VALUES (2406, '1', 1, 'EQUITY', 'Y', 'N', 0, 0);
-- Oracle's DECODE of a value over six search/result pairs and a default, which its browse names (orafce's stop short
-- of it): the result of the first search equal to the value, else the default.
CREATE FUNCTION zensatro.decode(v anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text,
    s4 anyelement, r4 text, s5 anyelement, r5 text, s6 anyelement, r6 text, d text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE v WHEN s1 THEN r1 WHEN s2 THEN r2 WHEN s3 THEN r3 WHEN s4 THEN r4 WHEN s5 THEN r5 WHEN s6 THEN r6 ELSE d END
$$;

-- Bulk sub-brokerage variation (frmBulkSubBrokerage): the L&D companies (firms), their branches and exchanges its
-- look-ups read, the clients it lists (vw_cm_client_details over the client master: three clients 2471-2473 of firm
-- F01's branch SB24 in family FAM24), the sub-brokers its code boxes check (brokertable, knowyourclient), the
-- authorised customers of its main grid, and the sub-brokerage structure IN_SVL keeps for the clients of the range
-- chosen, one row a client, exchange and sub-broker slot (zensatro_t_commission_subbroker_hist, whose client and
-- firm columns the save's check names).
CREATE TABLE zensatro.ld_companies (company_code varchar(10), company_name varchar(100), comp_delete_flag varchar(1));
CREATE TABLE zensatro.ld_branches (company_code varchar(10), branch_code varchar(20), client_code varchar(20),
    branch_delete_flag varchar(1));
CREATE TABLE zensatro.ld_companies_exchanges (company_code varchar(10), exchange_code varchar(10),
    segment_code varchar(10), company_exch_delete_flag varchar(1));
CREATE TABLE zensatro.customers (cust_client_code varchar(20), cust_name1 varchar(100), cust_mobile_pager varchar(20),
    cust_client_status varchar(1), cust_auth_user varchar(1), cust_auth_by varchar(20));
CREATE TABLE zensatro.brokertable (sub_code varchar(20), sub_name varchar(100), family_code varchar(20),
    branch_cd varchar(20), firmname varchar(10), add1 varchar(100));
CREATE TABLE zensatro.knowyourclient (family_code varchar(20), cli_name varchar(100), branch_cd varchar(20),
    remark varchar(1), tag_sb varchar(1), sub_cd varchar(20), firmname varchar(10));
CREATE VIEW zensatro.vw_cm_client_details AS
SELECT c.cclientcode AS clientcode, c.cclientname AS clientname, d.cfamilycode AS familycode, d.cbranchcode AS branchcode,
       d.cfirmnumber AS firmname
  FROM zensatro.tblclmast c JOIN zensatro.tblldcldetails d ON d.ncommonclientnumber = c.ncommonclientnumber;
CREATE TABLE zensatro.zensatro_t_commission_subbroker_hist (firm_id varchar(10), client_code varchar(20),
    exchange_code varchar(10), broker_level numeric, client_sub_broker varchar(20), njobbing numeric, ndelivery numeric,
    nfutures numeric, noptions numeric, nslbm numeric, cmaxbrokerage varchar(4000), dvalidfrom date, dvalidto date,
    corigin varchar(1), cuserid varchar(30), dentrydate timestamp DEFAULT now());

INSERT INTO zensatro.ld_companies VALUES ('F01', 'FIRM ONE SECURITIES', 'N'), ('F09', 'CLOSED FIRM', 'Y');
INSERT INTO zensatro.ld_branches VALUES ('F01', 'HO', 'HO01', 'N'), ('F01', 'SB24', 'SB2401', 'N');
INSERT INTO zensatro.ld_companies_exchanges VALUES ('F01', 'BSE', 'CM', 'N'), ('F01', 'NSE', 'CM', 'N');
INSERT INTO zensatro.customers VALUES ('CB2471', 'ANITA DESAI', '9800000471', 'A', 'A', 'CCMADMIN'),
    ('CB2472', 'VIKRAM SETH', '9800000472', 'A', 'A', 'CCMADMIN'), ('CB2479', 'NOT AUTHORISED', '9800000479', 'A', 'N', NULL);
INSERT INTO zensatro.brokertable VALUES ('SB2401', 'SUB BROKER ONE', 'FAM24', 'SB24', 'F01', ''),
    ('SB2402', 'SUB BROKER TWO', 'FAM24', 'SB24', 'F01', 'NOT IN UCC');
INSERT INTO zensatro.knowyourclient VALUES ('FAM24', 'SUB BROKER ONE', 'SB24', 'C', 'Y', 'SB2401', 'F01');
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus) VALUES
(2471, 'CB2471', 'ANITA DESAI', current_date, 1, 'T'),
(2472, 'CB2472', 'VIKRAM SETH', current_date, 1, 'T'),
(2473, 'CB2473', 'LATA IYER', current_date, 1, 'T');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cfamilycode, cterminalid) VALUES
(2471, 'SB24', 'F01', 'FAM24', 'UCC2471'), (2472, 'SB24', 'F01', 'FAM24', 'UCC2472'), (2473, 'SB24', 'F01', 'FAM24', 'UCC2473');

-- The value of one name of IN_SVL's list ("name=value|name=value|..."), '' when the list does not name it.
CREATE FUNCTION zensatro.fn_svlvalue(iclist varchar, icname varchar) RETURNS varchar
LANGUAGE sql IMMUTABLE AS $$
  SELECT coalesce((SELECT substr(x, length(icname) + 2) FROM unnest(string_to_array(iclist, '|')) x
                    WHERE x LIKE icname || '=%' LIMIT 1), '')
$$;

-- IN_SVL keeps the sub-brokerage structure for the clients of the firm, branch, family range (sBranchCd to
-- sFamilyCde, as the screen sends them) and client range given: for each exchange ticked and each sub-broker slot
-- with a code, the slot's jobbing, delivery, futures, options and SLBM shares and its maximum brokerage (the code of
-- tblccmbrokmast that the slot's last box takes) from the new date on,
-- closing the slot's earlier structure on the old date. It answers "99" and the count (the program's procedures'
-- answer that commits), or "01" when no client is in the range.
CREATE OR REPLACE PROCEDURE zensatro.in_svl(OUT oresult varchar, IN iclist varchar, IN icuser varchar, IN icbranch varchar)
LANGUAGE plpgsql AS $$
DECLARE
  v_firm varchar := zensatro.fn_svlvalue(iclist, 'sCliFirmCode');
  v_branch varchar := zensatro.fn_svlvalue(iclist, 'sBranchCode');
  v_famfrom varchar := zensatro.fn_svlvalue(iclist, 'sBranchCd');
  v_famto varchar := zensatro.fn_svlvalue(iclist, 'sFamilyCde');
  v_clfrom varchar := zensatro.fn_svlvalue(iclist, 'sCodeFrom');
  v_clto varchar := zensatro.fn_svlvalue(iclist, 'sCodeTo');
  v_exchanges varchar[] := array_remove(string_to_array(zensatro.fn_svlvalue(iclist, 'sExchangeCode'), ','), '');
  v_new date := to_date(zensatro.fn_svlvalue(iclist, 'sNewEffectiveDate'), 'DD/Mon/YYYY');
  v_old date := to_date(zensatro.fn_svlvalue(iclist, 'sOldEffectiveDate'), 'DD/Mon/YYYY');
  v_origin varchar := zensatro.fn_svlvalue(iclist, 'sOrigin');
  v_codes varchar[] := ARRAY['sCBRBrokeragePerc', 'sCBRBrokeragePerc1', 'sCBRBrokeragePerc2', 'sCBRBrokeragePerc3'];
  v_clients int := 0;
  v_code varchar;
  c record;
  e varchar;
BEGIN
  FOR c IN SELECT clientcode FROM zensatro.vw_cm_client_details
            WHERE firmname = v_firm AND branchcode LIKE v_branch || '%'
              AND (v_famfrom = '' OR familycode BETWEEN v_famfrom AND v_famto)
              AND (v_clfrom = '' OR clientcode BETWEEN v_clfrom AND v_clto) LOOP
    v_clients := v_clients + 1;
    FOREACH e IN ARRAY v_exchanges LOOP
      FOR n IN 1..4 LOOP
        v_code := zensatro.fn_svlvalue(iclist, v_codes[n]);
        CONTINUE WHEN v_code = '';
        UPDATE zensatro.zensatro_t_commission_subbroker_hist SET dvalidto = v_old
         WHERE firm_id = v_firm AND client_code = c.clientcode AND exchange_code = e AND broker_level = n
           AND dvalidto IS NULL;
        INSERT INTO zensatro.zensatro_t_commission_subbroker_hist (firm_id, client_code, exchange_code, broker_level,
            client_sub_broker, njobbing, ndelivery, nfutures, noptions, nslbm, cmaxbrokerage, dvalidfrom, corigin, cuserid)
        VALUES (v_firm, c.clientcode, e, n, v_code,
            nullif(zensatro.fn_svlvalue(iclist, 'sJbBrok' || n), '')::numeric,
            nullif(zensatro.fn_svlvalue(iclist, 'sDlBrok' || n), '')::numeric,
            nullif(zensatro.fn_svlvalue(iclist, 'sFbBrok' || n), '')::numeric,
            nullif(zensatro.fn_svlvalue(iclist, 'sOpBrok' || n), '')::numeric,
            nullif(zensatro.fn_svlvalue(iclist, 'sBrok' || n || 'SLBM'), '')::numeric,
            nullif(zensatro.fn_svlvalue(iclist, 'sCBRMaxBrok' || n), ''), v_new, v_origin, icuser);
      END LOOP;
    END LOOP;
  END LOOP;
  IF v_clients = 0 THEN
    oresult := '01No client of firm ' || v_firm || ' in the range given';
  ELSE
    oresult := '99Sub brokerage structure transmitted for ' || v_clients || ' client(s)';
  END IF;
END $$;
