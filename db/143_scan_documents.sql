-- Scanned documents and signatures: scan document,
-- signature scanning, scan and import signature and the upload of documents. The screens send each file by FTP into
-- the import folder (utl_file_dir of v$parameter) and the procedures below keep it in the database, where the screens
-- read it back. Client SCAN01 (common client number 14301, an L&D account, type 1, of the seeded user's branch HO) has no
-- document or signature yet.
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS cldsignscanned varchar(1),
    ADD COLUMN IF NOT EXISTS ccdslsignscanned varchar(1), ADD COLUMN IF NOT EXISTS cnsdlsignscanned varchar(1);
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus, cldsignscanned, ccdslsignscanned, cnsdlsignscanned, ccommonbranchcode) VALUES
(14301, 'SCAN01', 'SUNIL KAMAT', current_date, 1, 'A', 'N', 'N', 'N', 'HO');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber) VALUES (14301, 'HO', 'F01');
INSERT INTO zensatro.tblldclchqprdet (ncommonclientnumber, cfirmnumber) VALUES (14301, 'F01');
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, centitycode) VALUES (14301, 1, 'I');
-- Clients SCAN02 (14302, a CDSL account, type 2, DP id 12033500) and SCAN03 (14303, an NSDL account, type 4) have no
-- signature yet either.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus, cldsignscanned, ccdslsignscanned, cnsdlsignscanned, ccommonbranchcode) VALUES
(14302, 'SCAN02', 'ASHA NAIK', current_date, 2, 'A', 'N', 'N', 'N', 'HO'),
(14303, 'SCAN03', 'RAVI DESAI', current_date, 4, 'A', 'N', 'N', 'N', 'HO');
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, ndpid) VALUES (14302, 12033500);
INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cdpid) VALUES (14303, 'IN300001');

-- The documents uploaded for a client's modification (modify upload documents), under its modification number.
CREATE TABLE IF NOT EXISTS zensatro.tblcmclmodifydocimages (ncommonclientnumber numeric, cclientcode varchar(4000),
    ntrannumber numeric, nmodtranno numeric, ndocumentid numeric, cdocumentdescription varchar(4000), cfilename varchar(4000),
    pscanneddocument bytea, dmodifydate date, cexporttype varchar(1), nholder numeric);
-- A client's documents: the scanned pages (zipped) or an uploaded file, one row a document.
ALTER TABLE zensatro.tblcmcldocimages ADD COLUMN IF NOT EXISTS cclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS ntrannumber numeric, ADD COLUMN IF NOT EXISTS ndocumentid numeric,
    ADD COLUMN IF NOT EXISTS cfilename varchar(4000), ADD COLUMN IF NOT EXISTS pscanneddocument bytea,
    ADD COLUMN IF NOT EXISTS cpannumber varchar(4000);
-- The CKYC document types the upload offers for a KRA category (B: for every category).
CREATE TABLE IF NOT EXISTS zensatro.tblckycdocument (cdocid varchar(10), cdocdesc varchar(100), ckracategory varchar(1));
INSERT INTO zensatro.tblckycdocument VALUES ('1', 'PAN CARD', 'B'), ('2', 'ADDRESS PROOF', 'I');

-- The signatures, one image a client for each of L&D, CDSL and NSDL, with the flag of one imported rather than scanned
-- (the verify, unverify and retransmit screens show a client's signature that is scanned or imported).
CREATE TABLE IF NOT EXISTS zensatro.tblldclsignature (ncommonclientnumber numeric, pscannedimage bytea, csignatureimported varchar(1));
CREATE TABLE IF NOT EXISTS zensatro.tblcdslclsignature (ncommonclientnumber numeric, ndpid numeric, pscannedimage bytea,
    csignatureimported varchar(1));
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlclsignature (ncommonclientnumber numeric, pscannedimage bytea, csignimported varchar(1));
-- The NSDL signatories of a client (its holders and authorised signatories), as the NSDL scan sends them.
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlauthsigndet (ncommonclientnumber numeric, csigncategory varchar(30),
    nreferenceno numeric, csignatoryname varchar(100), creference varchar(100), csignatoryid varchar(30));

CREATE FUNCTION zensatro.import_file_bytes(icfilename varchar) RETURNS bytea LANGUAGE sql SECURITY DEFINER AS $$
  SELECT pg_read_binary_file(rtrim((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), '/') || '/' || icfilename)
$$;

-- SP_SCANDOCUMENT: I keeps the file sent into the import folder as the client's document (the scan document screen's
-- zip as document 1; the upload's file under its document id, export type and holder); U replaces it; D deletes the
-- client's documents.
CREATE PROCEDURE zensatro.sp_scandocument(OUT oresult varchar, IN iuact varchar, IN incommonclientnumber numeric,
    IN icclientcode varchar, IN icdocfolder varchar, IN indocumentid varchar, IN icfilename varchar, IN icthedirectory varchar,
    IN icdocftpserverflag varchar DEFAULT NULL, IN icexporttype varchar DEFAULT 'N', IN inholder numeric DEFAULT 1,
    IN icpoapannumber varchar DEFAULT NULL)
LANGUAGE plpgsql AS $$
DECLARE lndoc numeric := coalesce(nullif(indocumentid, '')::numeric, 0);
BEGIN
  IF upper(iuact) = 'D' THEN
    DELETE FROM zensatro.tblcmcldocimages WHERE ncommonclientnumber = incommonclientnumber;
    oresult := '99Documents Deleted Successfully';
    RETURN;
  END IF;
  DELETE FROM zensatro.tblcmcldocimages WHERE ncommonclientnumber = incommonclientnumber AND coalesce(ndocumentid, 0) = lndoc
    AND coalesce(nholder, 1) = inholder;
  INSERT INTO zensatro.tblcmcldocimages (ncommonclientnumber, cclientcode, ntrannumber, ndocumentid, cdocumentdescription,
      cfilename, pscanneddocument, dscandate, cexporttype, nholder, cpannumber)
  VALUES (incommonclientnumber, icclientcode,
      (SELECT coalesce(max(ntrannumber), 0) + 1 FROM zensatro.tblcmcldocimages WHERE ncommonclientnumber = incommonclientnumber),
      lndoc, coalesce((SELECT cdocdesc FROM zensatro.tblckycdocument WHERE cdocid = indocumentid),
                      (SELECT cproofdesc FROM zensatro.tblcmproof WHERE cproofid = indocumentid), icdocfolder),
      icfilename, zensatro.import_file_bytes(icfilename), current_date, icexporttype, inholder, icpoapannumber);
  oresult := '99Document Saved Successfully';
END $$;

-- sp_clientcdslsign: starts a client's signature (CDSL for its DP id; L&D with DP id 0): the old image goes. The scan
-- screen gives the client number as text, the import screen as a number.
CREATE PROCEDURE zensatro.sp_clientcdslsign(OUT oresult varchar, IN indpid numeric, IN incommonclientnumber numeric)
LANGUAGE plpgsql AS $$
BEGIN
  IF indpid = 0 THEN
    DELETE FROM zensatro.tblldclsignature WHERE ncommonclientnumber = incommonclientnumber;
  ELSE
    DELETE FROM zensatro.tblcdslclsignature WHERE ncommonclientnumber = incommonclientnumber;
  END IF;
  oresult := '99Signature Record Created';
END $$;
CREATE PROCEDURE zensatro.sp_clientcdslsign(OUT oresult varchar, IN indpid numeric, IN incommonclientnumber varchar)
LANGUAGE plpgsql AS $$
BEGIN
  CALL zensatro.sp_clientcdslsign(oresult, indpid, incommonclientnumber::numeric);
END $$;

-- sp_storeldclsign: keeps the L&D signature sent into the import folder (<client number>.bmp) and marks it scanned.
CREATE PROCEDURE zensatro.sp_storeldclsign(OUT oresult varchar, IN incommonclientnumber numeric, IN icsignfolder varchar,
    IN innoofsigns numeric)
LANGUAGE plpgsql AS $$
BEGIN
  INSERT INTO zensatro.tblldclsignature (ncommonclientnumber, pscannedimage)
  VALUES (incommonclientnumber, zensatro.import_file_bytes(incommonclientnumber || '.bmp'));
  UPDATE zensatro.tblclmast SET cldsignscanned = 'Y' WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99Signature Stored Successfully';
END $$;

-- sp_storecdslclsign: keeps the CDSL signatures sent into the import folder (<initial><client number><n>.tif, n from 1
-- to the number of signatures) for the client's DP id and marks them scanned.
CREATE PROCEDURE zensatro.sp_storecdslclsign(OUT oresult varchar, IN incommonclientnumber numeric, IN icinitchar varchar,
    IN icsignfolder varchar, IN innoofsigns numeric)
LANGUAGE plpgsql AS $$
BEGIN
  INSERT INTO zensatro.tblcdslclsignature (ncommonclientnumber, ndpid, pscannedimage)
  SELECT incommonclientnumber, (SELECT ndpid FROM zensatro.tblcdslcldetails WHERE ncommonclientnumber = incommonclientnumber LIMIT 1),
      zensatro.import_file_bytes(icinitchar || incommonclientnumber || n || '.tif')
  FROM generate_series(1, innoofsigns::integer) AS n;
  UPDATE zensatro.tblclmast SET ccdslsignscanned = 'Y' WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99Signature Stored Successfully';
END $$;

-- sp_createclsign: starts a client's NSDL signature: the old image goes.
CREATE PROCEDURE zensatro.sp_createclsign(OUT oresult varchar, IN iuact varchar, IN incommonclientnumber numeric)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tblnsdlclsignature WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99Signature Record Created';
END $$;

-- sp_scansignature: keeps the NSDL signature sent into the import folder (<client code>.tif, or
-- <client code>_<reference>.tif for an authorised signatory) with the client's signatories of the file sent beside it
-- (category, reference number, name, reference, id a line), and marks it scanned.
CREATE PROCEDURE zensatro.sp_scansignature(OUT oresult varchar, IN imuact varchar, IN incommonclientnumber numeric,
    IN icclientcode varchar, IN icsignfolder varchar, IN icthedirectory varchar, IN icfilename varchar, IN icauthsign varchar,
    IN inreference varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tblnsdlauthsigndet WHERE ncommonclientnumber = incommonclientnumber;
  INSERT INTO zensatro.tblnsdlauthsigndet (ncommonclientnumber, csigncategory, nreferenceno, csignatoryname, creference, csignatoryid)
  SELECT incommonclientnumber, f[1], nullif(f[2], '')::numeric, f[3], f[4], f[5]
  FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), icfilename) AS f;
  INSERT INTO zensatro.tblnsdlclsignature (ncommonclientnumber, pscannedimage)
  VALUES (incommonclientnumber, zensatro.import_file_bytes(icclientcode || CASE WHEN icauthsign = 'Y' THEN '_' || inreference ELSE '' END || '.tif'));
  UPDATE zensatro.tblclmast SET cnsdlsignscanned = 'Y' WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99Signature Stored Successfully';
END $$;

-- sp_modifyscandocument: M keeps the file sent into the import folder as the document of the client's modification
-- (its document id, holder, export type and modification number), replacing the one there; D deletes that document.
CREATE PROCEDURE zensatro.sp_modifyscandocument(OUT oresult varchar, IN iuact varchar, IN incommonclientnumber numeric,
    IN icclientcode varchar, IN icdocfolder varchar, IN indocumentid varchar, IN icfilename varchar, IN icthedirectory varchar,
    IN icdocftpserverflag varchar, IN intrannumber numeric, IN icexporttype varchar, IN inholder numeric, IN inmodtranno numeric)
LANGUAGE plpgsql AS $$
DECLARE lndoc numeric := coalesce(nullif(indocumentid, '')::numeric, 0);
BEGIN
  DELETE FROM zensatro.tblcmclmodifydocimages WHERE ncommonclientnumber = incommonclientnumber AND ndocumentid = lndoc
    AND nholder = inholder AND cexporttype = icexporttype AND nmodtranno IS NOT DISTINCT FROM inmodtranno;
  IF upper(iuact) = 'D' THEN
    oresult := '99Document Deleted Successfully';
    RETURN;
  END IF;
  INSERT INTO zensatro.tblcmclmodifydocimages (ncommonclientnumber, cclientcode, ntrannumber, nmodtranno, ndocumentid,
      cdocumentdescription, cfilename, pscanneddocument, dmodifydate, cexporttype, nholder)
  VALUES (incommonclientnumber, icclientcode,
      (SELECT coalesce(max(ntrannumber), 0) + 1 FROM zensatro.tblcmclmodifydocimages WHERE ncommonclientnumber = incommonclientnumber),
      inmodtranno, lndoc, coalesce((SELECT cdocdesc FROM zensatro.tblckycdocument WHERE cdocid = indocumentid),
                                   (SELECT cproofdesc FROM zensatro.tblcmproof WHERE cproofid = indocumentid), icdocfolder),
      icfilename, zensatro.import_file_bytes(icfilename), current_date, icexporttype, inholder);
  oresult := '99Document Saved Successfully';
END $$;

-- The roles signature scanning (and scan and import signature) and scan document check (Checkrole), on their menu rows;
-- the seeded user holds them through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(14301, 'SCANSIGNATURE', 'Signature Scanning', 128, 'EDIT'), (14302, 'SCANDOCUMENT', 'Scanned Documents', 129, 'EDIT');
