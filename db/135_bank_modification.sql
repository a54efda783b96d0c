-- Client Bank Change (frmBankDetailMaster): the client's L&D bank rows, kept by the client master in
-- tblldclbankdetails (db/122_client_master.sql), as the screen shows them and its save changes them.

-- The client's bank rows under the names of the save's fields (frmBankDetailMaster.4), its status first, OK.
CREATE PROCEDURE zensatro.sp_bankmodificationrows(OUT oresult varchar, icclientcode varchar, OUT ocurbank refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocurbank FOR
    SELECT b.cbankcode AS "LEBAD_BENEF_BANK_CODE", b.cbankname AS "LEBAD_BENEF_BANK_NAME",
           b.cbankaccountnumber AS "LEBAD_BENEF_ACCT_NO",
           CASE b.nbankaccounttype WHEN 1 THEN 'SB' WHEN 2 THEN 'CA' ELSE '' END AS "LEBAD_BENEF_ACCT_TYPE",
           b.cifsccode AS "LEBAD_BENEF_ACCT_IFSC_CODE", b.cbankmicrcode AS "LEBAD_BENEF_MICR_CODE",
           b.cpoagiven AS "LEBAD_BENEF_POA_FLAG", b.nproductcode AS "LEBAD_BNFRY_PROD_NEW_EXISTING",
           b.cdefaultmode AS "LEBAD_BENEF_BANK_DEFAULT_MODE", b.crtgsname AS "LEBAD_BENEF_BANK_NAME_ASPER_DATABASE"
    FROM zensatro.tblldclbankdetails b JOIN zensatro.tblclmast m ON m.ncommonclientnumber = b.ncommonclientnumber
    WHERE m.cclientcode = icclientcode ORDER BY b.ctid;
  oresult := 'OK';
END $$;

-- The save's page (InsertUpdate.aspx): after its tag, the fields in the order the screen sends them. State A adds
-- the account to the client's banks (under the client's L&D firm), E changes the client's account of that bank and
-- number (its bank, and so the bank's name, stays). Replies OK and a message, else NO and the reason, as the screen reads the first two characters.
CREATE PROCEDURE zensatro.insertupdate(OUT oresult varchar, itag varchar, istate varchar, iclientcode varchar,
    icorres varchar, iincode varchar, itrty varchar, idpid varchar, ibankcode varchar, ibankname varchar,
    iacctno varchar, iaccttype varchar, iifsc varchar, imicr varchar, ipoaflag varchar, iproduct varchar,
    idefaultmode varchar, irelid varchar, inameasperbank varchar, icdslbanktype varchar, iupiid varchar,
    iupioption varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  n numeric;
  lcfirm varchar;
BEGIN
  SELECT m.ncommonclientnumber, l.cfirmnumber INTO n, lcfirm FROM zensatro.tblclmast m
    LEFT JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
    WHERE m.cclientcode = trim(iclientcode);
  IF n IS NULL THEN oresult := 'NONo client of code ' || coalesce(iclientcode, ''); RETURN; END IF;
  IF trim(istate) = 'A' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblldclbankdetails WHERE ncommonclientnumber = n AND cbankcode = ibankcode
               AND cbankaccountnumber = iacctno) THEN
      oresult := 'NOBank A/c ' || iacctno || ' already exists for the client'; RETURN;
    END IF;
    INSERT INTO zensatro.tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber,
        nbankaccounttype, cifsccode, cbankmicrcode, crtgsname, cpoagiven, nproductcode, cdefaultmode)
      VALUES (n, lcfirm, ibankcode, ibankname, iacctno, nullif(iaccttype, '')::integer, iifsc, imicr, inameasperbank,
        ipoaflag, nullif(iproduct, '')::numeric, idefaultmode);
    oresult := 'OKBank A/c ' || coalesce(iacctno, '') || ' added'; RETURN;
  ELSIF trim(istate) = 'E' THEN
    UPDATE zensatro.tblldclbankdetails SET nbankaccounttype = nullif(iaccttype, '')::integer,
        cifsccode = iifsc, cbankmicrcode = imicr, crtgsname = inameasperbank, cpoagiven = ipoaflag,
        nproductcode = nullif(iproduct, '')::numeric, cdefaultmode = idefaultmode
      WHERE ncommonclientnumber = n AND cbankcode = ibankcode AND cbankaccountnumber = iacctno;
    IF NOT FOUND THEN oresult := 'NONo Bank A/c ' || coalesce(iacctno, '') || ' of this bank for the client'; RETURN; END IF;
    oresult := 'OKBank A/c ' || coalesce(iacctno, '') || ' changed'; RETURN;
  END IF;
  oresult := 'NONeither Add nor Edit';
END $$;

-- The tests' client, entered through the client master's save with one bank account.
CALL zensatro.sp_saveclientmaster(NULL, 'New', 'BNKMOD01', '1', 'BANK', '', 'CHANGER', 'BNKMD0001B', '9800000001',
    'bankmod@example.com', '', '', '', '', '1', 'HO', '', 'BNKMOD01', '', '', '', '', 'CCMADMIN', '', '', '', '', '', '', '',
    E'HDFC\tHDFC BANK\t50100012345\t1\tHDFC0000001\t400240002\tBANK CHANGER\tN\t0\tNEFT', '', '', '', '');
