-- CDSL POA modification (frmPOAmodification): the role its menu item and Edit check, the
-- tables its SQL names (a client's POA header and the master POAs assigned to its holders, the CDSL back office's
-- master POAs over cmcdsllink), the save and transmit procedures it calls, and a transmitted CDSL client with two
-- holders whose first holder has a master POA.

-- The role the menu item and Edit check (Checkrole), on its menu row; the seeded user holds it through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1521, 'POAMODIFICATION', 'CDSL POA Modification', 211, 'EDIT');

-- The client's POA id in its CDSL details, its POA header and its holders' master POAs (holder, master POA, the
-- setup, dates, flags and the status of its CDSL upload: S setup, M modify, D delete; CDELETEFLAG Y once a delete
-- is transmitted).
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS cpoaid varchar(16);
CREATE TABLE zensatro.tblcdslclientpoa (ncommonclientnumber numeric, cclpoaid varchar(16), cremarks varchar(100),
    dpoasetupdate date, deffectivefromdate date, deffectiveenddate date, cpoatooperateaccount varchar(1),
    cgpabpaflag varchar(1));
CREATE TABLE zensatro.tblcdslbopoaholder (ncommonclientnumber numeric, nholder numeric, cmasterpoaid varchar(16),
    cpoaid varchar(16), cpoatooperateaccount varchar(1), cgpabpaflag varchar(1), dpoasetupdate date,
    deffectivefromdate date, deffectiveenddate date, cpoastatus varchar(1), cremarks varchar(100),
    ccdslstatus varchar(1), cdeleteflag varchar(1) DEFAULT 'N');
-- The CDSL back office's master POAs of each firm (DPCDSL.TBLPOAASSIGNMENTMASTER@CMCDSLLINK).
CREATE TABLE dpcdsl.tblpoaassignmentmaster (nfirmnumber numeric, cmasterpoaid varchar(16));
GRANT ALL ON dpcdsl.tblpoaassignmentmaster TO dba;
INSERT INTO dpcdsl.tblpoaassignmentmaster VALUES (1, '2201000000000002');

-- Client POA15201: a transmitted CDSL account (DP id 12345678, db/126's master POA 2201000000000001 assigned to its
-- first holder, with that master POA's signature) with a second holder.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus, cformstatus, ccommonbranchcode) VALUES
(15201, 'POA15201', 'KAVITA JOSHI', DATE '2024-04-01', 2, 'T', 'T', 'HO');
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cbranchcode, cclientboid, ndpid, ccdslstatus, cpoaid) VALUES
(15201, 'HO', '1234567800015201', 12345678, 'A', '1234567800015201');
INSERT INTO zensatro.tblcdslclstholder (ncommonclientnumber, cshfirstname, cshmiddlename, cshlastname) VALUES
(15201, 'RAHUL', 'M', 'JOSHI');
INSERT INTO zensatro.tblcdslclientpoa VALUES
(15201, '1234567800015201', 'POA GIVEN', DATE '2024-04-01', DATE '2024-04-01', NULL, 'Y', 'B');
INSERT INTO zensatro.tblcdslbopoaholder (ncommonclientnumber, nholder, cmasterpoaid, cpoaid, cpoatooperateaccount,
    cgpabpaflag, dpoasetupdate, deffectivefromdate, cpoastatus, cremarks, ccdslstatus) VALUES
(15201, 1, '2201000000000001', '1234567800015201', 'Y', 'B', DATE '2024-04-01', DATE '2024-04-01', 'N', 'POA GIVEN', 'S');
-- A 2x1 picture (red, then green) as the master POA's scanned signature.
INSERT INTO zensatro.tblcdslpoamultiplesigns (ndpid, cpoainternalrefid, cmasterpoaid, nsignaturenumber, cstatusflag,
    pscannedimage, csignscanned) VALUES
(12345678, 'REF2601', '2201000000000001', 1, 'S',
 decode('Qk0+AAAAAAAAADYAAAAoAAAAAgAAAAEAAAABABgAAAAAAAgAAAATCwAAEwsAAAAAAAAAAAAAAAD/AP8AAAA=', 'base64'), 'Y');

-- A date as the screen sends it (dd/MM/yyyy, a time after it; the empty mask "  /  /    " is none).
CREATE FUNCTION zensatro.poa_date(p text) RETURNS date LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN btrim(p) ~ '^\d{1,2}/\d{1,2}/\d{4}' THEN to_date(split_part(btrim(p), ' ', 1), 'DD/MM/YYYY') END
$$;

-- Save: the client's POA header and POA id as the screen's fields give them, and its holders' master POAs as the
-- screen's file (sent into the import folder) lists them: holder, master POA, POA id, operate flag, G/B, setup date,
-- effective from and to, POA status (D when ticked for deletion), remarks, N, upload status (S, M or D). The file
-- is the grid, so it takes the place of the client's rows that are not yet deleted.
CREATE SCHEMA IF NOT EXISTS pk_modificationmaster;
GRANT USAGE ON SCHEMA pk_modificationmaster TO dba;
CREATE PROCEDURE pk_modificationmaster.sp_cdslpoadetails(OUT oresult varchar, icuact varchar,
    incommonclientnumber numeric, idpoasetupdate varchar, icclpoaid varchar, icpoatooperateaccount varchar,
    ideffectivefromdate varchar, ideffectiveenddate varchar, icgpabpaflag varchar, icremarks varchar,
    icfilename1 varchar, icfiledirectory varchar, icpoadelflag varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  IF NOT EXISTS (SELECT 1 FROM zensatro.tblcdslcldetails WHERE ncommonclientnumber = incommonclientnumber) THEN
    oresult := '98CDSL details not found for the client';
    RETURN;
  END IF;
  DELETE FROM zensatro.tblcdslbopoaholder WHERE ncommonclientnumber = incommonclientnumber AND cdeleteflag <> 'Y';
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icfilename1) LOOP
    r := array_cat(r, ARRAY['', '', '', '', '', '', '', '', '', '', '', '']);
    CONTINUE WHEN btrim(r[1]) = '' OR btrim(r[2]) = '';
    INSERT INTO zensatro.tblcdslbopoaholder (ncommonclientnumber, nholder, cmasterpoaid, cpoaid, cpoatooperateaccount,
        cgpabpaflag, dpoasetupdate, deffectivefromdate, deffectiveenddate, cpoastatus, cremarks, ccdslstatus)
    VALUES (incommonclientnumber, btrim(r[1])::numeric, btrim(r[2]), btrim(r[3]), btrim(r[4]), btrim(r[5]),
        zensatro.poa_date(r[6]), zensatro.poa_date(r[7]), zensatro.poa_date(r[8]), btrim(r[9]), btrim(r[10]),
        nullif(upper(btrim(r[12])), ''));
  END LOOP;
  DELETE FROM zensatro.tblcdslclientpoa WHERE ncommonclientnumber = incommonclientnumber;
  INSERT INTO zensatro.tblcdslclientpoa VALUES (incommonclientnumber, btrim(icclpoaid), btrim(icremarks),
      zensatro.poa_date(idpoasetupdate), zensatro.poa_date(ideffectivefromdate), zensatro.poa_date(ideffectiveenddate),
      btrim(icpoatooperateaccount), btrim(icgpabpaflag));
  UPDATE zensatro.tblcdslcldetails SET cpoaid = nullif(btrim(icclpoaid), '') WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99Record Updated Successfully';
END $$;

-- Transmit: the client's saved POA changes go to CDSL; a master POA saved as ticked for deletion (POA status D) is
-- then deleted. A client without a CDSL BO id can't be transmitted.
CREATE SCHEMA IF NOT EXISTS pk_cdslmodifytransmit;
GRANT USAGE ON SCHEMA pk_cdslmodifytransmit TO dba;
CREATE PROCEDURE pk_cdslmodifytransmit.sp_poatransmit(OUT oresult varchar, incommonclientnumber numeric,
    idpoasetupdate varchar, icclpoaid varchar, icpoatooperateaccount varchar, ideffectivefromdate varchar,
    ideffectiveenddate varchar, icgpabpaflag varchar, icremarks varchar, icfilename varchar, icfiledirectory varchar,
    icpoadelflag varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  IF coalesce((SELECT btrim(cclientboid) FROM zensatro.tblcdslcldetails WHERE ncommonclientnumber = incommonclientnumber), '') = '' THEN
    oresult := '98CDSL BO ID not found for the client';
    RETURN;
  END IF;
  UPDATE zensatro.tblcdslbopoaholder SET cdeleteflag = 'Y'
  WHERE ncommonclientnumber = incommonclientnumber AND cpoastatus = 'D' AND cdeleteflag <> 'Y';
  oresult := '99';
END $$;
