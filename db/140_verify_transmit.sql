-- Data of the client verification screens.

-- The client master's entry, modification and signature marks that Client Verify and Client Unverify read
-- (a client entered through the client master has status A, and it is verified (V) and transmitted (T) in turn;
-- one modified after its transmission has the form status U).
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS centryfrominward varchar(1) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS nreasoncd numeric, ADD COLUMN IF NOT EXISTS cmodifyuser varchar(30),
    ADD COLUMN IF NOT EXISTS cldsignscanned varchar(1), ADD COLUMN IF NOT EXISTS ccdslsignscanned varchar(1),
    ADD COLUMN IF NOT EXISTS cnsdlsignscanned varchar(1);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS csubcode varchar(30);
-- The depository details and look-ups (over the links) that their CDSL and NSDL tabs list.
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS ncustomerstatuscode numeric,
    ADD COLUMN IF NOT EXISTS nbosubstatus numeric, ADD COLUMN IF NOT EXISTS ncustomercategorycode numeric,
    ADD COLUMN IF NOT EXISTS daccountopeningdate date;
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS ncustomerstatuscode varchar(2),
    ADD COLUMN IF NOT EXISTS nbosubstatus varchar(4), ADD COLUMN IF NOT EXISTS ncustomercategorycode varchar(2),
    ADD COLUMN IF NOT EXISTS daccountopeningdate date;
CREATE TABLE IF NOT EXISTS dpcdsl.tblcustomercategorylookup (ncustomercategorycode numeric, ccustomercategory varchar(50));
CREATE TABLE IF NOT EXISTS zensatro.tblfranking (ncommonclientnumber numeric, dreceiveddate date);

-- Client Verify: each line of the screen's file (client code, name, verify 1/0, status, reject 1/0, reason,
-- reason code, verify date, common client number, maker) verifies (V) a client entered (A), with the form status V
-- that Client Transmit lists, or one modified after its transmission (T, form status U, which Client Re-Transmit
-- lists); a rejected one keeps its status with the reason code.
CREATE PROCEDURE zensatro.sp_clientverify(OUT oresult varchar, icuact varchar, icverifier varchar,
    icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; v integer := 0; j integer := 0;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    IF btrim(r[3]) = '1' THEN
      UPDATE zensatro.tblclmast SET cclientstatus = 'V', cchecker = upper(icverifier), dverifydate = localtimestamp,
          cformstatus = CASE WHEN cclientstatus = 'A' THEN 'V' ELSE cformstatus END
      WHERE ncommonclientnumber = btrim(r[9])::numeric AND (cclientstatus = 'A' OR (cclientstatus = 'T' AND cformstatus = 'U'));
      v := v + 1;
    ELSIF btrim(r[5]) = '1' THEN
      UPDATE zensatro.tblclmast SET nreasoncd = nullif(btrim(r[7]), '')::numeric
      WHERE ncommonclientnumber = btrim(r[9])::numeric;
      j := j + 1;
    END IF;
  END LOOP;
  oresult := '99' || v || ' Record(s) Verified, ' || j || ' Rejected';
END $$;

-- Client Unverify: each line (client code, name, unverify 1/0, status, common client number) gives a verified
-- client back its status before verification: A, or T for one verified after a modification (icfromupdate Y).
CREATE PROCEDURE zensatro.sp_clientunverify(OUT oresult varchar, iuact varchar, icfilename varchar,
    icfiledir varchar, icfromupdate varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    CONTINUE WHEN btrim(r[3]) <> '1';
    UPDATE zensatro.tblclmast SET cclientstatus = CASE WHEN icfromupdate = 'Y' THEN 'T' ELSE 'A' END,
        cchecker = NULL, dverifydate = NULL
    WHERE ncommonclientnumber = btrim(r[5])::numeric AND cclientstatus = 'V';
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Record(s) Unverified';
END $$;

-- Two L&D clients entered through the client master, waiting for verification, and one verified.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, cclientstatus, naccounttype, cmaker,
    centryfrominward) VALUES
(14001, 'VT14001', 'SUNIL MEHTA', 'A', 1, 'CCMADMIN', 'N'),
(14002, 'VT14002', 'REKHA NAIR', 'A', 1, 'CCMADMIN', 'N'),
(14003, 'VT14003', 'ARUN PILLAI', 'V', 1, 'CCMADMIN', 'N');
-- A transmitted client modified since (form status U), waiting for verification before its retransmission.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, cclientstatus, naccounttype, cmaker,
    centryfrominward, cformstatus, cmodifyuser, dmodifieddate) VALUES
(14004, 'VT14004', 'MEENA IYER', 'T', 1, 'CCMADMIN', 'N', 'U', 'CCMADMIN', current_date);
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cterminalid, cfirmnumber) VALUES (14004, 'UCC14004', 'F01');
