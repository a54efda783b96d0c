-- Setup accounts (frmSetupAccounts): the back office's own accounts ("Fa" codes of ldfibs,
-- db/080) with their cheque name and banks, address and e-mail, read over the link @cmldlink (schema ldbo).

-- The account types the screen offers (a new account takes the third) and the account group each belongs to.
CREATE TABLE ldbo.tblaccounttypelookup (caccounttype varchar(30), caccountgroup varchar(20));
INSERT INTO ldbo.tblaccounttypelookup VALUES ('Bank', 'BANK'), ('Cash', 'CASH'), ('General', 'GENERAL'), ('Expense', 'EXPENSE');
-- States of the address and the banks of each country that a payment can come from.
CREATE TABLE zensatro.tblcmstates (cstatename varchar(50));
INSERT INTO zensatro.tblcmstates VALUES ('MAHARASHTRA'), ('KARNATAKA');
CREATE TABLE ldbo.tblbankrecolookup (cbankcode varchar(20), cbankname varchar(60), ccountry varchar(30));
INSERT INTO ldbo.tblbankrecolookup VALUES ('HDFC0000060', 'HDFC BANK', 'INDIA'), ('UTIB0000004', 'AXIS BANK', 'INDIA');

-- One row per firm of an account in each table; clientbank holds its bank accounts, each under one transaction number
-- in all its firms.
CREATE TABLE ldbo.accountbank (firmnumber varchar(10), code varchar(20), oowncode varchar(20), chequeprintname varchar(100),
  ccmsbank varchar(30), csourcebank varchar(20));
CREATE TABLE ldbo.accountaddressdetail (firmnumber varchar(10), code varchar(20), oowncode varchar(20), prefix varchar(10),
  address1 varchar(100), address2 varchar(100), address3 varchar(100), city varchar(50), pincode numeric(6), cstate varchar(50),
  country varchar(50), cstdno varchar(10), tel1 varchar(20), tel2 varchar(20), tel3 varchar(20), fax varchar(20), mobile varchar(20),
  pager varchar(20), referred varchar(60), pangir varchar(20), coraefincode varchar(30), cgstno varchar(20));
CREATE TABLE ldbo.clemaildetail (firmnumber varchar(10), code varchar(20), oowncode varchar(20), email varchar(100));
CREATE TABLE ldbo.clientbank (firmnumber varchar(10), code varchar(20), oowncode varchar(20), bankcode varchar(20),
  bankname varchar(100), bankaccountnumber varchar(30), bankaccounttype varchar(20), bankbranchcode varchar(20),
  cmicrbankcode varchar(20), cpowerofattorney varchar(1), broktransactionno numeric);
CREATE SEQUENCE ldbo.sq_setupaccount;
CREATE SEQUENCE ldbo.sq_clientbanktranno;

-- Add ("I": the account in each firm of the comma-ended list, under a new internal "Fa" code), change ("U") or delete
-- ("D") an account of the listed firms. icbankdetails lists its banks as "code~a/c no~type~tran no~name~branch~micr~
-- poa~flag~|" rows: flag I adds the bank, U changes the one of that transaction number, Y deletes it. "99" and the
-- message when done, else "98Error" and the reason (Save shows it from the eighth character on).
CREATE PROCEDURE zensatro.sp_setupaccount(OUT oresult varchar, IN icfirmnumber varchar, IN icfinancialyear varchar,
  IN icinternalclientcode varchar, IN icmainclientcode varchar, IN icaccountname varchar, IN icchequeprintname varchar,
  IN icaccounttype varchar, IN icaccountgroupcode varchar, IN icbranchcode varchar, IN icrestrictbranchaccess varchar,
  IN icaccountprefix varchar, IN icaddressline1 varchar, IN icaddressline2 varchar, IN icaddressline3 varchar, IN iccity varchar,
  IN inpincode numeric, IN icstate varchar, IN iccountry varchar, IN icisdstdnumber varchar, IN ictelephone1 varchar,
  IN ictelephone2 varchar, IN ictelephone3 varchar, IN icfax varchar, IN icmobile varchar, IN icpager varchar,
  IN icemailaddress varchar, IN icpangir varchar, IN icreferredby varchar, IN icbankcode varchar, IN icbankname varchar,
  IN icaccountnumber varchar, IN icbankaccounttype varchar, IN icbankbranchcode varchar, IN iccmsbank varchar,
  IN icmicrbankcode varchar, IN icbankdetails varchar, IN icoperationtype varchar, IN icoraefincode varchar,
  IN icfirmbankaccounttype varchar, IN icgstno varchar, IN inaccounttype numeric, IN icsourcebankcode varchar)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := ARRAY(SELECT btrim(x) FROM unnest(string_to_array(coalesce(icfirmnumber, ''), ',')) x WHERE btrim(x) <> '');
  acct varchar := btrim(coalesce(icmainclientcode, ''));
  lccode varchar;
  bank text;
  r varchar[];
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '98ErrorSelect a firm.'; RETURN; END IF;
  IF icoperationtype = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.ldfibs WHERE oowncode = acct AND firmnumber = ANY (firms)) THEN
      oresult := '98ErrorAccount Code ' || acct || ' already exists.'; RETURN;
    END IF;
    lccode := 'Fa' || lpad(nextval('ldbo.sq_setupaccount')::text, 6, '0');
    INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, groupcode, brcode, crestrict, naccounttype)
      SELECT f, lccode, acct, icaccountname, icaccounttype, icaccountgroupcode, icbranchcode, icrestrictbranchaccess, inaccounttype
      FROM unnest(firms) f;
    INSERT INTO ldbo.accountbank SELECT f, lccode, acct, icchequeprintname, btrim(iccmsbank), btrim(icsourcebankcode) FROM unnest(firms) f;
    INSERT INTO ldbo.accountaddressdetail SELECT f, lccode, acct, icaccountprefix, icaddressline1, icaddressline2, icaddressline3,
      iccity, inpincode, icstate, iccountry, icisdstdnumber, ictelephone1, ictelephone2, ictelephone3, icfax, icmobile, icpager,
      icreferredby, icpangir, icoraefincode, icgstno FROM unnest(firms) f;
    INSERT INTO ldbo.clemaildetail SELECT f, lccode, acct, icemailaddress FROM unnest(firms) f;
    oresult := '99Account Saved Successfully';
  ELSIF icoperationtype = 'U' THEN
    UPDATE zensatro.ldfibs SET fibsacct = icaccountname, fibstype = icaccounttype, groupcode = icaccountgroupcode,
      crestrict = icrestrictbranchaccess, naccounttype = inaccounttype
      WHERE oowncode = acct AND code LIKE 'Fa%' AND firmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98ErrorAccount Code ' || acct || ' does not exist in the firm.'; RETURN; END IF;
    UPDATE ldbo.accountbank SET chequeprintname = icchequeprintname, ccmsbank = btrim(iccmsbank), csourcebank = btrim(icsourcebankcode)
      WHERE oowncode = acct AND firmnumber = ANY (firms);
    UPDATE ldbo.accountaddressdetail SET prefix = icaccountprefix, address1 = icaddressline1, address2 = icaddressline2,
      address3 = icaddressline3, city = iccity, pincode = inpincode, cstate = icstate, country = iccountry, cstdno = icisdstdnumber,
      tel1 = ictelephone1, tel2 = ictelephone2, tel3 = ictelephone3, fax = icfax, mobile = icmobile, pager = icpager,
      referred = icreferredby, pangir = icpangir, coraefincode = icoraefincode, cgstno = icgstno
      WHERE oowncode = acct AND firmnumber = ANY (firms);
    UPDATE ldbo.clemaildetail SET email = icemailaddress WHERE oowncode = acct AND firmnumber = ANY (firms);
    oresult := '99Account Updated Successfully';
  ELSIF icoperationtype = 'D' THEN
    DELETE FROM zensatro.ldfibs WHERE oowncode = acct AND code LIKE 'Fa%' AND firmnumber = ANY (firms);
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN oresult := '98ErrorAccount Code ' || acct || ' does not exist in the firm.'; RETURN; END IF;
    DELETE FROM ldbo.accountbank WHERE oowncode = acct AND firmnumber = ANY (firms);
    DELETE FROM ldbo.accountaddressdetail WHERE oowncode = acct AND firmnumber = ANY (firms);
    DELETE FROM ldbo.clemaildetail WHERE oowncode = acct AND firmnumber = ANY (firms);
    DELETE FROM ldbo.clientbank WHERE oowncode = acct AND firmnumber = ANY (firms);
    oresult := '99Account Deleted Successfully';
    RETURN;
  ELSE
    oresult := '98ErrorUnknown action ' || coalesce(icoperationtype, ''); RETURN;
  END IF;
  SELECT max(code) INTO lccode FROM zensatro.ldfibs WHERE oowncode = acct AND code LIKE 'Fa%' AND firmnumber = ANY (firms);
  FOREACH bank IN ARRAY string_to_array(coalesce(icbankdetails, ''), '|') LOOP
    r := string_to_array(bank, '~');
    CONTINUE WHEN coalesce(btrim(r[1]), '') = '';
    IF r[9] = 'Y' THEN
      DELETE FROM ldbo.clientbank WHERE oowncode = acct AND firmnumber = ANY (firms) AND broktransactionno = nullif(r[4], '')::numeric;
    ELSIF r[9] = 'U' THEN
      UPDATE ldbo.clientbank SET bankcode = r[1], bankaccountnumber = r[2], bankaccounttype = r[3], bankname = r[5],
        bankbranchcode = r[6], cmicrbankcode = r[7], cpowerofattorney = r[8]
        WHERE oowncode = acct AND firmnumber = ANY (firms) AND broktransactionno = nullif(r[4], '')::numeric;
    ELSE
      n := nextval('ldbo.sq_clientbanktranno');
      INSERT INTO ldbo.clientbank SELECT f, lccode, acct, r[1], r[5], r[2], r[3], r[6], r[7], r[8], n FROM unnest(firms) f;
    END IF;
  END LOOP;
END $$;
