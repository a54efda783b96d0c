-- Client Signature Import (FrmDalvezoSignImport) and Import KRA Details (frmImportKRADetails): the tables,
-- columns and procedure their own plain SQL names and no other file holds.

-- Client Signature Import lists a merged account (caccountmerged 'Y') under the client code it was merged into.
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS caccountmerged varchar(1),
    ADD COLUMN IF NOT EXISTS cmergeclientcode varchar(4000);
-- The signatures' FTP host, login and port that its Import reads from the company's parameters (the password as the
-- program's CryptingEngine encrypts it: "ccm"). The signatures lie in the FTP server's home, the import folder, as
-- <client code>_<holder>.TIFF; the port is part of the host's address (an empty port is the address's own).
DO $$
DECLARE s text;
BEGIN
  FOR s IN SELECT table_schema FROM information_schema.tables WHERE table_name = 'tblparameter' AND table_type = 'BASE TABLE' LOOP
    EXECUTE format('ALTER TABLE %I.tblparameter ADD COLUMN IF NOT EXISTS csignhostname varchar(4000),
        ADD COLUMN IF NOT EXISTS csignloginuser varchar(4000), ADD COLUMN IF NOT EXISTS csignloginpassword varchar(4000),
        ADD COLUMN IF NOT EXISTS nsignportnumber numeric', s);
    EXECUTE format('UPDATE %I.tblparameter SET csignhostname = %L, csignloginuser = %L, csignloginpassword = %L', s,
        'ftp://127.0.0.1:2121', 'ccm', 'LM5TlYTdZWA=');
  END LOOP;
END $$;

-- sp_DalvezoSignImport: keeps the first holder's signature fetched (the file's bytes) as the client's signature, marked
-- imported, and marks the client's L&D, CDSL and NSDL signatures scanned. A joint holder's signature has no place here.
CREATE PROCEDURE zensatro.sp_dalvezosignimport(OUT oresult varchar, IN incommonclientnumber numeric, IN inholder numeric,
    IN ibsign bytea)
LANGUAGE plpgsql AS $$
BEGIN
  IF inholder <> 1 THEN
    oresult := '98No signature is kept for holder ' || inholder;
    RETURN;
  END IF;
  DELETE FROM zensatro.tblldclsignature WHERE ncommonclientnumber = incommonclientnumber;
  INSERT INTO zensatro.tblldclsignature (ncommonclientnumber, pscannedimage, csignatureimported)
  VALUES (incommonclientnumber, ibsign, 'Y');
  UPDATE zensatro.tblclmast SET cldsignscanned = 'Y', ccdslsignscanned = 'Y', cnsdlsignscanned = 'Y'
  WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99Signature Imported Successfully';
END $$;

-- Client SIGN01 (18301) and the account SIGN02 (18302) merged into SIGN92, both opened today with their first holder's
-- KRA details and no signature yet.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus, cldsignscanned, ccdslsignscanned, cnsdlsignscanned, ccommonbranchcode, caccountmerged, cmergeclientcode) VALUES
(18301, 'SIGN01', 'NEHA JOSHI', current_date, 1, 'A', 'N', 'N', 'N', 'HO', 'N', NULL),
(18302, 'SIGN02', 'KIRAN MEHTA', current_date, 1, 'T', 'N', 'N', 'N', 'HO', 'Y', 'SIGN92');
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber) VALUES (18301, 'ABCPJ8301K'), (18302, 'ABCPM8302L');
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, centitycode) VALUES (18301, 1, 'I'), (18302, 1, 'I');

-- Import KRA Details: the client's KRA details (its first holder's, with the correspondence and permanent addresses'
-- KRA fields and the depositories' foreign details it joins) and the KRA agency's download for the same PAN.
ALTER TABLE zensatro.tblccmkracldetails ADD COLUMN IF NOT EXISTS cupdatecode varchar(4000),
    ADD COLUMN IF NOT EXISTS cposcode varchar(4000), ADD COLUMN IF NOT EXISTS capplicationnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS dapplicationdate date, ADD COLUMN IF NOT EXISTS cpancopyenclosed varchar(4000),
    ADD COLUMN IF NOT EXISTS cpanexempted varchar(4000), ADD COLUMN IF NOT EXISTS cpanexemptcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpanexemptidproof varchar(4000), ADD COLUMN IF NOT EXISTS cdocipvcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cregistrationno varchar(4000), ADD COLUMN IF NOT EXISTS dcommencementdate date,
    ADD COLUMN IF NOT EXISTS ccompanycode varchar(4000), ADD COLUMN IF NOT EXISTS ccompanyothers varchar(4000),
    ADD COLUMN IF NOT EXISTS cnriproofcode varchar(4000), ADD COLUMN IF NOT EXISTS naddressflag numeric,
    ADD COLUMN IF NOT EXISTS caicode varchar(4000), ADD COLUMN IF NOT EXISTS cpepstatuscode varchar(4000),
    ADD COLUMN IF NOT EXISTS nnetworth numeric, ADD COLUMN IF NOT EXISTS dnetworthdate date,
    ADD COLUMN IF NOT EXISTS cplaceofincorporateion varchar(4000), ADD COLUMN IF NOT EXISTS canyotherinformation varchar(4000),
    ADD COLUMN IF NOT EXISTS cerrorcode varchar(4000), ADD COLUMN IF NOT EXISTS corgpersonipv varchar(4000);
ALTER TABLE zensatro.tblccmkraclpfradd ADD COLUMN IF NOT EXISTS cpfrstatecode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpfrcountrycode varchar(4000), ADD COLUMN IF NOT EXISTS cpfraddressproofcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpfraddressproofrefid varchar(4000), ADD COLUMN IF NOT EXISTS dpfraddressproofdate date;
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cisdcode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblccmkraclcorradd (ncommonclientnumber numeric, nholder integer, cstatecode varchar(4000),
    ccountrycode varchar(4000), caddressproofcode varchar(4000), caddressproofrefid varchar(4000), daddressproofdate date);
CREATE TABLE IF NOT EXISTS zensatro.tblcdslclforeign (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlclforeign (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblkradownload (cpannumber varchar(10), ccposcode varchar(4000), centitycode varchar(4000),
    capplication varchar(4000), dapplicationdate varchar(10), cpancopyenclosed varchar(4000), cpanexempted varchar(4000),
    cpanexemptcode varchar(4000), cpanexemptidproof varchar(4000), cdocipvcode varchar(4000), ddocipvdate varchar(10),
    cgendercode varchar(4000), cclientname varchar(4000), cfathername varchar(4000), cregistrationno varchar(4000),
    ddateofbirth varchar(10), dcommencementdate varchar(10), cnationalitycode varchar(4000), cnationalityothers varchar(4000),
    ccompanycode varchar(4000), ccompanyothers varchar(4000), cresdstatuscode varchar(4000), cnriproofcode varchar(4000),
    cadharuid varchar(4000), ccorraddress1 varchar(4000), ccorraddress2 varchar(4000), ccorraddress3 varchar(4000),
    ccorrcity varchar(4000), ccorrpin varchar(4000), cstatecode varchar(4000), ccountrycode varchar(4000),
    officetelisd varchar(4000), officetelstd varchar(4000), cofficenumber varchar(4000), cresidenceisd varchar(4000),
    cresidencestd varchar(4000), cresnumber varchar(4000), cmobileisd varchar(4000), cmobilenumber varchar(4000),
    cfaxisd varchar(4000), cfaxstd varchar(4000), cfaxnumber varchar(4000), cemailaddress varchar(4000),
    caddressproofcode varchar(4000), caddressproofrefid varchar(4000), daddressproofdate varchar(10),
    cpfraddress1 varchar(4000), cpfraddress2 varchar(4000), cpfraddress3 varchar(4000), cpfrcity varchar(4000),
    cpfrpin varchar(4000), cpfrstatecode varchar(4000), cpfrcountrycode varchar(4000), cpfraddressproofcode varchar(4000),
    cpfraddressproofrefid varchar(4000), dpfraddressproofdate varchar(10), caicode varchar(4000), coccupationcode varchar(4000),
    coccupationothers varchar(4000), cpepstatuscode varchar(4000), cdocsubmissioncode varchar(4000), cbranchcode varchar(4000),
    cmaritalstatuscode varchar(4000), cnetworth varchar(4000), dnetworthdate varchar(10), cplaceofincorporateion varchar(4000),
    canyotherinformation varchar(4000), cnameofpersondoingipv varchar(4000), cipvpersondesignation varchar(4000),
    corgpersonipv varchar(4000));
INSERT INTO zensatro.tblccmkraclcorradd (ncommonclientnumber, nholder, cstatecode, ccountrycode, caddressproofcode)
VALUES (18301, 1, '27', 'IN', '01');
INSERT INTO zensatro.tblkradownload (cpannumber, centitycode, cclientname, cstatecode, ccountrycode, caddressproofcode)
VALUES ('ABCPJ8301K', 'I', 'NEHA JOSHI', '27', 'IN', '01');
