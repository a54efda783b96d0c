-- Data of the L&D other masters: their tables, the procedures their Save and Delete
-- call (each answers "99" and its message on success), and the exchanges, accounts and book groups their lookups
-- list. The screens name these tables over the database link @CMLDLINK, which the Oracle stand-in drops.

-- Exchanges (the exchange lookups) and the L&D account master: banks (fibstype "Bank ...") and terminals (ctermcode).
INSERT INTO zensatro.ldfibs (firmnumber, oowncode, fibsacct, fibstype, ctermcode, cbranchcode) VALUES
    ('1', 'HDFC01', 'HDFC BANK CURRENT ACCOUNT', 'Bank Account', NULL, 'HO'),
    ('1', 'T001', 'TERMINAL ONE', 'Client', 'T001', 'HO');

-- Commodity Master: the commodity items of each exchange.
CREATE TABLE IF NOT EXISTS zensatro.tblcommodityitem (cexchangecode varchar(10), ccommodityitem varchar(100));
CREATE OR REPLACE PROCEDURE zensatro.sp_commodityitemaster(OUT oresult varchar, IN icuact varchar, IN icexchange varchar,
    IN iccommodityitem varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'D' THEN
    DELETE FROM zensatro.tblcommodityitem WHERE cexchangecode = icexchange AND upper(trim(ccommodityitem)) = upper(trim(iccommodityitem));
    oresult := '99Commodity Item Deleted';
  -- The screen's own check compares the item as typed with the kept (upper-case) ones, so a lower-case one reaches here.
  ELSIF EXISTS (SELECT 1 FROM zensatro.tblcommodityitem WHERE cexchangecode = icexchange
                AND upper(trim(ccommodityitem)) = upper(trim(iccommodityitem))) THEN
    oresult := '01Details already Exist';
  ELSE
    INSERT INTO zensatro.tblcommodityitem VALUES (icexchange, upper(trim(iccommodityitem)));
    oresult := '99Commodity Item Saved';
  END IF;
END $$;

-- Firm lists as the screens send them ("1, 2" from a checked combo, "1~2" from FrmDpBase's Firms, quoted or not): one
-- firm a row.
CREATE OR REPLACE FUNCTION zensatro.ld_firmlist(firms varchar) RETURNS SETOF varchar
LANGUAGE sql IMMUTABLE AS $$
  SELECT trim(f) FROM regexp_split_to_table(coalesce(firms, ''), '[,~'']') AS f WHERE trim(f) <> ''
$$;

-- Custodian Master: the participant (custodian) of a firm on an exchange, its terminal and institution.
CREATE TABLE IF NOT EXISTS zensatro.tblcustodian (
    cfirmnumber varchar(10), cexchcode varchar(10), ccustodian varchar(20), cterminalcode varchar(20),
    ccustodiancode varchar(20), ccustodianname varchar(100)
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldcustodian(OUT oresult varchar, IN icfirmnumber varchar, IN icexchcode varchar,
    IN iccustodian varchar, IN icterminalcode varchar, IN iccustodiancode varchar, IN iccustodianname varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    INSERT INTO zensatro.tblcustodian
      SELECT f, icexchcode, iccustodian, icterminalcode, iccustodiancode, iccustodianname FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99Custodian Saved';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblcustodian SET cterminalcode = icterminalcode, ccustodiancode = iccustodiancode, ccustodianname = iccustodianname
     WHERE cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber)) AND cexchcode = icexchcode AND ccustodian = iccustodian;
    oresult := '99Custodian Updated';
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblcustodian
     WHERE cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber)) AND cexchcode = icexchcode AND ccustodian = iccustodian;
    oresult := '99Custodian Deleted';
  ELSE
    oresult := '-20001:Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Risk Profile Master: the hair-cut levels of a risk code, per firm.
CREATE TABLE IF NOT EXISTS zensatro.tblriskprofile (
    cfirmnumber varchar(10), nriskprofilecode numeric, nfinancialyear numeric,
    nbhaircutlevel1 numeric, nbhaircutlevel2 numeric, nbhaircutlevel3 numeric,
    nahaircutlevel1 numeric, nahaircutlevel2 numeric, nahaircutlevel3 numeric
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldriskprofilemast(OUT oresult varchar, IN icfirmnumber varchar, IN infinancialyear numeric,
    IN inriskprofilecode numeric, IN inbhaircutlevel1 numeric, IN inbhaircutlevel2 numeric, IN inbhaircutlevel3 numeric,
    IN inahaircutlevel1 numeric, IN inahaircutlevel2 numeric, IN inahaircutlevel3 numeric, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblriskprofile WHERE nriskprofilecode = inriskprofilecode
                AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber))) THEN
      oresult := '-20001:Risk Code already exists for this Firm';
      RETURN;
    END IF;
    INSERT INTO zensatro.tblriskprofile
      SELECT f, inriskprofilecode, infinancialyear, inbhaircutlevel1, inbhaircutlevel2, inbhaircutlevel3,
             inahaircutlevel1, inahaircutlevel2, inahaircutlevel3 FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99Risk Profile Saved';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblriskprofile SET nbhaircutlevel1 = inbhaircutlevel1, nbhaircutlevel2 = inbhaircutlevel2,
           nbhaircutlevel3 = inbhaircutlevel3, nahaircutlevel1 = inahaircutlevel1, nahaircutlevel2 = inahaircutlevel2,
           nahaircutlevel3 = inahaircutlevel3
     WHERE nriskprofilecode = inriskprofilecode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99Risk Profile Updated';
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblriskprofile
     WHERE nriskprofilecode = inriskprofilecode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99Risk Profile Deleted';
  ELSE
    oresult := '-20001:Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Prefix Number Master: the bill, delivery and contract prefixes of an exchange's book type and settlement (schema
-- ldbo), the book groups it offers and the settlements its search lists.
CREATE SCHEMA IF NOT EXISTS ldbo;
GRANT USAGE ON SCHEMA ldbo TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA ldbo GRANT ALL ON TABLES TO dba;
CREATE TABLE IF NOT EXISTS ldbo.exchgroup (groupcode varchar(10), booktype varchar(50), code varchar(10), firmnumber varchar(10));
INSERT INTO ldbo.exchgroup VALUES ('N', 'NORMAL', 'NSE', '1'), ('T', 'TRADE FOR TRADE', 'NSE', '1');
CREATE TABLE IF NOT EXISTS ldbo.billprefix (
    firmnumber varchar(10), exchange varchar(10), groupcode varchar(10), groupname varchar(50), vallan varchar(20),
    billprefix varchar(20), deliprefix varchar(20), contprefix varchar(20), nfinancialyear numeric
);
CREATE TABLE IF NOT EXISTS zensatro.settle (firmnumber varchar(10), exchcode varchar(10), groupcode varchar(10), groupname varchar(50), vallan varchar(20));
INSERT INTO zensatro.settle VALUES ('1', 'NSE', 'N', 'NORMAL', '2026001'), ('1', 'BSE', 'N', 'NORMAL', '2026001');
CREATE OR REPLACE PROCEDURE zensatro.sp_ldbillprefixmast(OUT oresult varchar, IN icfirmnumber varchar, IN infinancialyear numeric,
    IN icuact varchar, IN icexchangecode varchar, IN icbooktype varchar, IN icgroupcode varchar, IN invallan varchar,
    IN icbillprefix varchar, IN icdeliprefix varchar, IN iccontprefix varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    INSERT INTO ldbo.billprefix
      SELECT f, icexchangecode, icgroupcode, icbooktype, invallan, icbillprefix, icdeliprefix, iccontprefix, infinancialyear
        FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99Prefix Saved';
  ELSIF icuact = 'U' THEN
    UPDATE ldbo.billprefix SET billprefix = icbillprefix, deliprefix = icdeliprefix, contprefix = iccontprefix
     WHERE exchange = icexchangecode AND groupcode = icgroupcode AND vallan = invallan
       AND firmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99Prefix Updated';
  ELSIF icuact = 'D' THEN
    DELETE FROM ldbo.billprefix
     WHERE exchange = icexchangecode AND groupcode = icgroupcode AND vallan = invallan
       AND firmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99Prefix Deleted';
  ELSE
    oresult := '-20001:Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Category Master: a category code under a sub-category and scheme, per firm.
CREATE TABLE IF NOT EXISTS zensatro.tblcategorymaster (
    cfirmnumber varchar(10), ccategorycode varchar(20), csubcategorycode varchar(20), cscheme varchar(20),
    ccategorydescription varchar(100), cfinancialyear varchar(4)
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldcategorymast(OUT oresult varchar, IN icfirmnumber varchar, IN iccategorycode varchar,
    IN icsubcategorycode varchar, IN icscheme varchar, IN iccategorydescription varchar, IN infinancialyear varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    INSERT INTO zensatro.tblcategorymaster
      SELECT f, iccategorycode, icsubcategorycode, icscheme, iccategorydescription, infinancialyear FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99~Category Saved';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblcategorymaster SET ccategorydescription = iccategorydescription
     WHERE ccategorycode = iccategorycode AND csubcategorycode = icsubcategorycode AND cscheme = icscheme
       AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99~Category Updated';
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblcategorymaster
     WHERE ccategorycode = iccategorycode AND csubcategorycode = icsubcategorycode AND cscheme = icscheme
       AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99~Category Deleted';
  ELSE
    oresult := 'Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Cheque Book Master: a bank's cheque book (its number and first and last cheque), per firm.
CREATE TABLE IF NOT EXISTS zensatro.tblchqbook (
    cfirmnumber varchar(10), cbankcode varchar(20), nbooknumber numeric, nstartchequeno numeric, nendchequeno numeric,
    cfinancialyear varchar(4)
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldchequebkmast(OUT oresult varchar, IN icfirmnumber varchar, IN icbankcode varchar,
    IN inbooknumber numeric, IN instartchequeno numeric, IN inendchequeno numeric, IN infinancialyear varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    INSERT INTO zensatro.tblchqbook
      SELECT f, icbankcode, inbooknumber, instartchequeno, inendchequeno, infinancialyear FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99~Cheque Book Saved';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblchqbook SET nbooknumber = inbooknumber, nendchequeno = inendchequeno
     WHERE cbankcode = icbankcode AND nstartchequeno = instartchequeno AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99~Cheque Book Updated';
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblchqbook
     WHERE cbankcode = icbankcode AND nstartchequeno = instartchequeno AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99~Cheque Book Deleted';
  ELSE
    oresult := 'Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- AML Master Profile: the turnover, receipt and payment limits of an AML profile code, per firm. Its firm grid
-- names the firm list under the schema ldbo as well.
CREATE OR REPLACE VIEW ldbo.tblfirmcreation AS SELECT * FROM zensatro.tblfirmcreation;
CREATE TABLE IF NOT EXISTS zensatro.tblamlmaster (
    cfirmnumber varchar(10), namlprofilecode numeric, nfinancialyear numeric,
    ndailyjobbingturnover numeric, ntotaljobbingturnover numeric, ndailydeliveryturnover numeric, ntotaldeliveryturnover numeric,
    ndailyturnover numeric, ntotalturnover numeric, ndailyreceiptcheque numeric, ntilldatereceipt numeric,
    ndailypaymentcheque numeric, ntilldatepayment numeric
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldamlprofilemaster(OUT oresult varchar, IN icfirmnumber varchar, IN infinancialyear numeric,
    IN inamlcode numeric, IN indailyjobturn numeric, IN intotaljobturn numeric, IN indailydeliturn numeric, IN intotaldeliturn numeric,
    IN indailytotturn numeric, IN intilldatetotturn numeric, IN indailyreceipts numeric, IN intotalreceipts numeric,
    IN indailypayments numeric, IN intotalpayments numeric, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact IN ('I', 'U') THEN
    DELETE FROM zensatro.tblamlmaster WHERE namlprofilecode = inamlcode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    INSERT INTO zensatro.tblamlmaster
      SELECT f, inamlcode, infinancialyear, indailyjobturn, intotaljobturn, indailydeliturn, intotaldeliturn, indailytotturn,
             intilldatetotturn, indailyreceipts, intotalreceipts, indailypayments, intotalpayments
        FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := CASE icuact WHEN 'I' THEN '99AML Profile Saved' ELSE '99AML Profile Updated' END;
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblamlmaster WHERE namlprofilecode = inamlcode AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99AML Profile Deleted';
  ELSE
    oresult := 'Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;
-- The profile the screen shows on opening (its load reads the first profile code).
INSERT INTO zensatro.tblamlmaster VALUES ('1', 1, 2026, 100000, 1000000, 50000, 500000, 150000, 1500000, 10, 100, 10, 100);

-- Opening Balance: the branches and the exchanges' segments its lookups list, the products its accounts carry and
-- the opening balance of each account, exchange and branch ("Debit " or "Credit": the screens compare the six letters).
CREATE TABLE IF NOT EXISTS zensatro.branch (branchcode varchar(20), branchname varchar(100));
INSERT INTO zensatro.branch VALUES ('HO', 'HEAD OFFICE');
CREATE TABLE IF NOT EXISTS zensatro.tblopenbal (
    cfirmnumber varchar(10), caccountcode varchar(20), cexchcode char(10), cbranch varchar(20), nproductcode numeric,
    nsubproductcode numeric, nopening numeric(18, 2), cdebitcredit char(6)
);

-- Investor Group Master: each firm's investor groups, which the client master's LD page looks up (deleted 'No').
CREATE TABLE IF NOT EXISTS zensatro.access_detail_mast (
    firm_code varchar(10), detail_code varchar(10), detail_name varchar(100), deleted varchar(3) DEFAULT 'No'
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldinvestorgroupmast(OUT oresult varchar, IN icuact varchar, IN icfirmcode varchar,
    IN icdetailcode varchar, IN icdetailname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.access_detail_mast WHERE firm_code = icfirmcode AND detail_code = icdetailcode AND deleted = 'No') THEN
      oresult := '01Group ID already exists for this Firm';
      RETURN;
    END IF;
    INSERT INTO zensatro.access_detail_mast VALUES (icfirmcode, icdetailcode, icdetailname, 'No');
    oresult := '99Investor Group Saved';
  ELSIF icuact = 'D' THEN
    UPDATE zensatro.access_detail_mast SET deleted = 'Yes' WHERE firm_code = icfirmcode AND detail_code = icdetailcode;
    oresult := '99Investor Group Deleted';
  ELSE
    oresult := '01Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;
-- The product the opening balance lists each account under.
INSERT INTO zensatro.tblproduct (cfirmnumber, nproductcode, cproductdescription) SELECT '1', 1, 'EQUITY' WHERE NOT EXISTS (SELECT 1 FROM zensatro.tblproduct WHERE cfirmnumber = '1' AND nproductcode = 1);

-- FII/IC XLS Field Master: each client's export layout (tblfiixlshead), its fields (tblfiixls) and the selections
-- the fields are picked from (tblfiilookup); the screen reads them over the L&D link.
CREATE TABLE IF NOT EXISTS zensatro.tblfiixlshead (cfirmnumber varchar(200), cclientcode varchar(200), csegment varchar(200), cbuydefault varchar(200), cselldefault varchar(200), csquareoffbuydefault varchar(200), csquareoffselldefault varchar(200), cheader1 varchar(200), cheader2 varchar(200), cheader3 varchar(200), cheader4 varchar(200), cheader5 varchar(200), cheader6 varchar(200), cheader7 varchar(200), cheader8 varchar(200), cheader9 varchar(200), cheader10 varchar(200), cheader11 varchar(200), cheader12 varchar(200), cheader13 varchar(200), cfooter1 varchar(200), cfooter2 varchar(200), cfooter3 varchar(200), cfooter4 varchar(200), cfooter5 varchar(200), cfooter6 varchar(200), cfooter7 varchar(200), cfooter8 varchar(200), cfooter9 varchar(200), cfooter10 varchar(200), cfooter11 varchar(200), cfooter12 varchar(200), cfooter13 varchar(200), cexchprefixvalue varchar(200), cexchsufixvalue varchar(200), cquerystring varchar(4000), cheaderrecord varchar(200), cgroupcondition varchar(4000), ctablecondition varchar(4000), nformatnumber numeric, cfiletype varchar(200), ctradewisedetails varchar(200), cgroupbytotal varchar(200), cverticalcontract varchar(200), cfileseprator varchar(200), cfilenameing varchar(200), cemailid varchar(200), csubject varchar(200), cemailbody varchar(4000), nexchangecase numeric, nbuysellseperate numeric, nshowheader numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblfiixls (
    cfirmnumber varchar(10), cclientcode varchar(20), csegment varchar(50), cfieldname varchar(100), nordernumber numeric,
    cheadervalue varchar(200), cprefixvalue varchar(50), csuffixvalue varchar(50), cformatvalue varchar(50),
    cretrivefield varchar(200), cgroupfieldname varchar(200), nformatnumber numeric, nexcelcolumn numeric
);
CREATE TABLE IF NOT EXISTS zensatro.tblfiilookup (
    cselection varchar(100), ccashfieldvalue varchar(200), ccashgroup varchar(200), cfofieldvalue varchar(200), cfogroup varchar(200)
);

-- The city, state and country look-ups of LocationTrio (the employer master's address): in its L&D form it names
-- the state and country after its text boxes (mctxtState, mctxtCountry), so those columns give the same names. No
-- rows: its city look-up reads the column mctxtCity, which its city query does not select.
CREATE TABLE IF NOT EXISTS zensatro.ld_city_master (
    ctps_city_name varchar(50), ctps_state_name varchar(50), ctps_cnty_name varchar(50),
    mctxtstate varchar(50) GENERATED ALWAYS AS (ctps_state_name) STORED,
    mctxtcountry varchar(50) GENERATED ALWAYS AS (ctps_cnty_name) STORED
);
CREATE TABLE IF NOT EXISTS zensatro.ld_reason_master (ctrs_reason_dp varchar(100));

-- Employer Master: each firm's employers; its save and delete send the key column's name, the firms, the year, the
-- employer's fields and the toolbar's mode by position.
CREATE TABLE IF NOT EXISTS zensatro.ldemployermaster (
    firmcode varchar(10), employercode varchar(20), employername varchar(100), address1 varchar(100), address2 varchar(100),
    address3 varchar(100), city varchar(50), pincode varchar(10), country varchar(50), state varchar(50), telno varchar(20),
    mobno varchar(20), email varchar(100), panno varchar(10), approvalrequired varchar(3), financialyear varchar(4)
);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldemployermaster(OUT oresult varchar, IN ip1 varchar, IN ip2 varchar, IN ip3 varchar,
    IN ip4 varchar, IN ip5 varchar, IN ip6 varchar, IN ip7 varchar, IN ip8 varchar, IN ip9 varchar, IN ip10 varchar, IN ip11 varchar,
    IN ip12 varchar, IN ip13 varchar, IN ip14 varchar, IN ip15 varchar, IN ip16 varchar, IN ip17 varchar, IN ip18 varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF ip15 = 'I' THEN
    INSERT INTO zensatro.ldemployermaster
      SELECT f, upper(trim(ip4)), ip5, ip6, ip7, ip8, ip9, ip10, ip11, ip12, ip13, ip14, ip16, ip17, ip18, ip3 FROM zensatro.ld_firmlist(ip2) f;
    oresult := '99Employer Saved';
  ELSIF ip15 = 'U' THEN
    UPDATE zensatro.ldemployermaster SET employername = ip5, address1 = ip6, address2 = ip7, address3 = ip8, city = ip9, pincode = ip10,
           country = ip11, state = ip12, telno = ip13, mobno = ip14, email = ip16, panno = ip17, approvalrequired = ip18
     WHERE employercode = upper(trim(ip4)) AND firmcode IN (SELECT zensatro.ld_firmlist(ip2));
    oresult := '99Employer Updated';
  ELSIF ip15 = 'D' THEN
    DELETE FROM zensatro.ldemployermaster WHERE employercode = upper(trim(ip4)) AND firmcode IN (SELECT zensatro.ld_firmlist(ip2));
    oresult := '99Employer Deleted';
  ELSE
    oresult := 'Unknown action ' || coalesce(ip15, '');
  END IF;
END $$;

-- ISIN Master: the L&D firms it lists for its firm box and grid (the query builder's getALLFirmnumber reads them).
CREATE TABLE IF NOT EXISTS zensatro.ldprdmast (acprcode varchar(10), acprname varchar(100), active varchar(1), accgroupcode varchar(20), clientcode varchar(20));
INSERT INTO zensatro.ldprdmast (acprcode, acprname, active) VALUES ('1', 'CCM SECURITIES LTD', 'Y');

-- Sp_OpeningBalMaster (the opening balance's Save): its files, sent into the database's import folder (the folder the
-- screen names, D:\ldoutput, is the back office's name for it), hold per account firm|own code|exchange|branch|
-- balance|Debit/Credit|product|year|sub-product| and end with 99|EOF. The balances replace those of the firm, exchange
-- and branch; the ledger files, sent only when debits and credits agree, post each balance to the back office's
-- ledger (firm|own code|date|reference|sub-product+1|D/C|debit|credit|1|branch|family|exchange|sub code|group|
-- FU|product|sub-product|) with its narration (firm|own code|date|reference|sub-product+1|narration|...).
CREATE TABLE IF NOT EXISTS ldbo.fledger (firmnumber varchar(10), oowncode varchar(20), vdate varchar(20), vno varchar(40),
    crdr varchar(1), ndebit numeric(18, 2), ncredit numeric(18, 2), branch varchar(20), exchange varchar(10),
    nproductcode numeric, nsubproductcode numeric, narration varchar(200));
CREATE OR REPLACE PROCEDURE zensatro.sp_openingbalmaster(OUT oresult varchar, IN icfirmnum varchar, IN icopbalfile varchar,
    IN icledgerfile varchar, IN icfaleddescrfile varchar, IN icexchange varchar, IN icbranch varchar, IN icfiledirectory varchar)
LANGUAGE plpgsql AS $$
DECLARE lcfolder varchar := (SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'); f text[];
BEGIN
  DELETE FROM zensatro.tblopenbal WHERE cfirmnumber = icfirmnum AND cexchcode = icexchange AND cbranch = icbranch;
  FOR f IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(lcfolder, icopbalfile) AS l LOOP
    CONTINUE WHEN f[1] = '99';
    INSERT INTO zensatro.tblopenbal VALUES (f[1], f[2], f[3], f[4], nullif(f[7], '')::numeric, nullif(f[9], '')::numeric,
      f[5]::numeric, f[6]);
  END LOOP;
  IF coalesce(icledgerfile, '') <> '' THEN
    DELETE FROM ldbo.fledger WHERE firmnumber = icfirmnum AND exchange = icexchange AND branch = icbranch AND vno LIKE 'OPNG%';
    FOR f IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(lcfolder, icledgerfile) AS l LOOP
      CONTINUE WHEN f[1] = '99';
      INSERT INTO ldbo.fledger VALUES (f[1], f[2], f[3], f[4], f[6], f[7]::numeric, f[8]::numeric, f[10], f[12],
        nullif(f[16], '')::numeric, nullif(f[17], '')::numeric);
    END LOOP;
    FOR f IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(lcfolder, icfaleddescrfile) AS l LOOP
      CONTINUE WHEN f[1] = '99';
      UPDATE ldbo.fledger SET narration = f[6] WHERE firmnumber = f[1] AND oowncode = f[2] AND vno = f[4];
    END LOOP;
  END IF;
  oresult := '99Opening Balance Saved';
END $$;
-- Oracle's DECODE gives the type of its first result: the opening balance print's decode(cdebitcredit, 'Credit', ' ',
-- nopening) is text, its balance written out (orafce's would read ' ' as a number).
CREATE OR REPLACE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, otherwise numeric) RETURNS text
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN expr = s1 THEN r1 ELSE otherwise::text END $$;

-- The back office's file host (tblfirmbehaviour over the L&D link): the screens that send a file to the L&D side
-- (CCMFileTransfer) put it there by FTP, on the FTP server of the import folder (db/121); the opening balance's
-- query of it asks for no row (1=2) and copies its files to the L&D share (gcLDoutput) instead.
CREATE TABLE IF NOT EXISTS zensatro.tblfirmbehaviour (chostname varchar(100), cloginuser varchar(50), cloginpassword varchar(50), nportnumber numeric);
INSERT INTO zensatro.tblfirmbehaviour VALUES ('127.0.0.1', 'ccm', 'ccm', 2121);
-- Its query compares the trimmed port (text) with 0, which Oracle does as numbers.
CREATE OR REPLACE FUNCTION zensatro.text_ne_integer(a text, b integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT a::numeric <> b $$;
CREATE OPERATOR zensatro.<> (LEFTARG = text, RIGHTARG = integer, FUNCTION = zensatro.text_ne_integer);

-- sp_LdFiiCiXls (the FII/IC XLS field master's Save and Delete): the file the screen sent by FTP into the import folder
-- holds one line per selection: selection~order~caption~prefix~suffix~format~excel column~retrieve field~4 default
-- buy/sell texts~13 headers~13 footers~exchange prefixes~exchange suffixes (both absent when no exchange is listed)~
-- group field~file type~trade-wise~group-by total~file naming~vertical contract~separator~e-mail~subject~exchange
-- output~buy/sell sheets~show header~. The layout of the client, segment and format number is replaced for each firm
-- (icfirmnumber joins them by ~); D removes it.
CREATE OR REPLACE FUNCTION zensatro.fii_numeric(v text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN btrim(v) ~ '^-?[0-9]+(\.[0-9]+)?$' THEN btrim(v)::numeric END $$;
CREATE OR REPLACE PROCEDURE zensatro.sp_ldfiicixls(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar,
    IN icclientcode varchar, IN icsegment varchar, IN informatnumber numeric, IN icemailbody varchar, IN icimportfile varchar,
    IN icuact varchar)
LANGUAGE plpgsql AS $$
DECLARE lcfirm varchar; f text[]; n integer; lbfirst boolean;
BEGIN
  FOREACH lcfirm IN ARRAY string_to_array(icfirmnumber, '~') LOOP
    CONTINUE WHEN btrim(lcfirm) = '';
    DELETE FROM zensatro.tblfiixls WHERE cfirmnumber = lcfirm AND cclientcode = icclientcode AND csegment = icsegment AND nformatnumber = informatnumber;
    DELETE FROM zensatro.tblfiixlshead WHERE cfirmnumber = lcfirm AND cclientcode = icclientcode AND csegment = icsegment AND nformatnumber = informatnumber;
    CONTINUE WHEN icuact = 'D';
    lbfirst := true;
    FOR f IN SELECT string_to_array(array_to_string(l, ','), '~') FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), icimportfile) AS l LOOP
      n := array_length(f, 1);
      CONTINUE WHEN n < 51;
      INSERT INTO zensatro.tblfiixls VALUES (lcfirm, icclientcode, icsegment, f[1], zensatro.fii_numeric(f[2]), f[3], f[4], f[5], f[6], f[8], f[n - 12], informatnumber, zensatro.fii_numeric(f[7]));
      IF lbfirst THEN
        INSERT INTO zensatro.tblfiixlshead VALUES (lcfirm, icclientcode, icsegment, f[9], f[10], f[11], f[12],
          f[13], f[14], f[15], f[16], f[17], f[18], f[19], f[20], f[21], f[22], f[23], f[24], f[25],
          f[26], f[27], f[28], f[29], f[30], f[31], f[32], f[33], f[34], f[35], f[36], f[37], f[38],
          CASE WHEN n - 13 >= 39 THEN f[39] END, CASE WHEN n - 13 >= 40 THEN f[40] END, NULL, NULL, NULL, NULL, informatnumber,
          f[n - 11], f[n - 10], f[n - 9], f[n - 7], f[n - 6], f[n - 8], f[n - 5], f[n - 4], icemailbody,
          zensatro.fii_numeric(f[n - 3]), zensatro.fii_numeric(f[n - 2]), zensatro.fii_numeric(f[n - 1]));
        lbfirst := false;
      END IF;
    END LOOP;
  END LOOP;
  oresult := '99' || CASE icuact WHEN 'D' THEN 'Record Deleted Successfully' WHEN 'U' THEN 'Record Updated Successfully' ELSE 'Record Saved Successfully' END;
END $$;
-- The selections a layout's fields are picked from, with the columns they retrieve in each segment.
INSERT INTO zensatro.tblfiilookup VALUES ('Trade Date', 'tradedate', 'tradedate', 'tradedate', 'tradedate'),
  ('Scrip Name', 'scripname', 'scripname', 'scripname', 'scripname'), ('Quantity', 'sum(qty)', 'scripname', 'sum(qty)', 'scripname');
-- A client's layout, which the screen shows on opening (its selection grid takes its columns from the first layout).
INSERT INTO zensatro.tblfiixls VALUES ('1', 'C001', 'Cash Segment', 'Scrip Name', 1, 'SCRIP', '', '', '', 'scripname', 'scripname', 1, 1);
INSERT INTO zensatro.tblfiixlshead (cfirmnumber, cclientcode, csegment, nformatnumber, cfiletype) VALUES ('1', 'C001', 'Cash Segment', 1, 'XLS');

-- Prospective Client Master: each firm's prospective clients (Pclimast, as the L&D query builder's
-- getLDProspectiveClientMaster reads it); Delete lets a prospect go (deactive 1).
CREATE TABLE IF NOT EXISTS zensatro.pclimast (assl_firm varchar(10), client_code varchar(20), client_name varchar(100),
    recdate date DEFAULT current_date, deactive numeric DEFAULT 0);
CREATE OR REPLACE PROCEDURE zensatro.sp_ldprospectiveclient(OUT oresult varchar, IN icuact varchar, IN icfirm varchar,
    IN icclientcode varchar, IN icclientname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.pclimast WHERE assl_firm = icfirm AND client_code = icclientcode AND deactive = 0) THEN
      oresult := '01Client Code already exists for this Firm';
      RETURN;
    END IF;
    INSERT INTO zensatro.pclimast (assl_firm, client_code, client_name) VALUES (icfirm, icclientcode, icclientname);
    oresult := '99Prospective Client Saved';
  ELSIF icuact = 'D' THEN
    UPDATE zensatro.pclimast SET deactive = 1 WHERE assl_firm = icfirm AND client_code = icclientcode;
    oresult := '99Prospective Client Deleted';
  ELSE
    oresult := '01Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;

-- Slip Book Details: a book's slip range (start, end, slips used) by depository flag, book type, book number and
-- exchange, one row per firm it is kept for; one seeded book, which the screen opens on.
CREATE TABLE IF NOT EXISTS zensatro.tblslipbook (
    cfirmnumber varchar(10), cbooktype varchar(20), cslipbook varchar(40), nbooknumber numeric, nstartslipnumber numeric,
    nendslipnumber numeric, nentriesallowed numeric, nused numeric, ntotalpages numeric, cexchcode varchar(10)
);
INSERT INTO zensatro.tblslipbook VALUES ('1', 'Y', 'DEPOSIT BOOK', 1, 1, 100, 1, 0, 0, 'NSE');
CREATE OR REPLACE PROCEDURE zensatro.sp_ldslipbookdetails(OUT oresult varchar, IN icfirmnumber varchar, IN icbooktype varchar,
    IN icslipbook varchar, IN inbooknumber numeric, IN instartslipnumber numeric, IN inendslipnumber numeric,
    IN inentriesallowed numeric, IN inused numeric, IN intotalpages numeric, IN icexchcode varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    INSERT INTO zensatro.tblslipbook
      SELECT f, icbooktype, icslipbook, inbooknumber, instartslipnumber, inendslipnumber, inentriesallowed, inused, intotalpages, icexchcode
        FROM zensatro.ld_firmlist(icfirmnumber) f;
    oresult := '99Slip Book Saved';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblslipbook SET nstartslipnumber = instartslipnumber, nendslipnumber = inendslipnumber,
           nentriesallowed = inentriesallowed, nused = inused
     WHERE cbooktype = icbooktype AND cslipbook = icslipbook AND nbooknumber = inbooknumber AND cexchcode = icexchcode
       AND cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber));
    oresult := '99Slip Book Updated';
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblslipbook
     WHERE cbooktype = icbooktype AND cslipbook = icslipbook AND nbooknumber = inbooknumber AND cexchcode = icexchcode
       AND (coalesce(icfirmnumber, '') = '' OR cfirmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber)));
    oresult := '99Slip Book Deleted';
  ELSE
    oresult := 'Unknown action ' || coalesce(icuact, '');
  END IF;
END $$;
