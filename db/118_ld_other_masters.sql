-- Data of the L&D other masters (group B-LD-other-masters): their tables, the procedures their Save and Delete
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
  ELSE
    INSERT INTO zensatro.tblcommodityitem VALUES (icexchange, upper(trim(iccommodityitem)));
    oresult := '99Commodity Item Saved';
  END IF;
END $$;

-- Firm lists as the screens send them ("1, 2" from a checked combo, "1~2" from FrmDpBase's Firms): one firm a row.
CREATE OR REPLACE FUNCTION zensatro.ld_firmlist(firms varchar) RETURNS SETOF varchar
LANGUAGE sql IMMUTABLE AS $$
  SELECT trim(f) FROM regexp_split_to_table(coalesce(firms, ''), '[,~]') AS f WHERE trim(f) <> ''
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
-- the opening balance of each account, exchange and branch.
CREATE TABLE IF NOT EXISTS zensatro.branch (branchcode varchar(20), branchname varchar(100));
INSERT INTO zensatro.branch VALUES ('HO', 'HEAD OFFICE');
CREATE TABLE IF NOT EXISTS zensatro.tblopenbal (
    cfirmnumber varchar(10), caccountcode varchar(20), cexchcode varchar(10), cbranch varchar(20), nproductcode numeric,
    nsubproductcode numeric, nopening numeric(18, 2), cdebitcredit varchar(10)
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
