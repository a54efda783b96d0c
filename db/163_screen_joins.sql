-- The client master's DP id look-ups (FrmClientMaster_New.8: SetCDSLDpText, SetNsdlDpText) name procedures, whose
-- cursor the query helper (clsSQLHelper.FillTable) reads: the CDSL company's DP id with the type of the beneficiary
-- accounts it opens (1, beneficiary), and the NSDL company's DP id (db/119, db/120).
ALTER TABLE dpcdsl.tblcompanymaster ADD COLUMN nbeneacctype numeric DEFAULT 1;
CREATE PROCEDURE zensatro.cdsldpid_get(OUT ocursor refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocursor FOR SELECT ndpid AS "DPID", nbeneacctype AS "Bene Acc Type" FROM dpcdsl.tblcompanymaster ORDER BY nfirmnumber;
END $$;
CREATE PROCEDURE zensatro.nsdldpid_get(OUT ocursor refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocursor FOR SELECT cdpid AS "DPID" FROM dpnsdl.tblcompanymaster ORDER BY nfirmnumber;
END $$;
GRANT EXECUTE ON PROCEDURE zensatro.cdsldpid_get(), zensatro.nsdldpid_get() TO dba;
-- The client master's A/c type look-up (FrmClientMaster_New.AcType.vb) lists serial 2 of the other program's account
-- details (cmstbllaccountdet: name and code); here they are this program's account types, which Client Verify lists.
CREATE VIEW zensatro.cmstbllaccountdet AS SELECT caccountdesc AS cacname, naccounttype AS actcode, 2 AS nslno FROM zensatro.tblaccounttype;
