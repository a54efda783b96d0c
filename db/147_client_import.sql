-- The client imports whose server procedures no file held: Client Import (FrmDalvezoImporting,
-- PK_EKYCIMPORTFRONT), Client Import from View's Modified option (PK_CLIENTMODIFYVIEWIMPORT) and Dalvezo Bulk Import
-- (frmRgrBulkimpdata, sp_cmreadlines and PK_RELBULKIMPORT). Each screen sends its file by FTP into the import folder
-- (utl_file_dir of v$parameter, the directory the screens name DOCUMENT or gcOutputfolder); the procedures read it there.

-- The import log's columns that Client Import's statistics query names beside those of db/146.
ALTER TABLE zensatro.tblimportlog ADD COLUMN cpannumber varchar(20), ADD COLUMN cowncode varchar(20),
    ADD COLUMN cterminalid varchar(20);

-- Client Import (FrmDalvezoImporting, the company code of no company-specific branch): the front office's XML file of
-- CLIENT entries, each with CLIENTCODE (the form code), CLIENTNAME, HOLDER (1 when left out), PANNUMBER, MOBILENUMBER,
-- EMAIL, OWNCODE (back-office code) and TERMINALID. READXML makes each new client a client of the default firm and logs
-- each entry in the import log (S, or R with its reasons '~'-separated); the response file the screen names lists
-- each entry's outcome in the import folder, where the screen's Download Response fetches it.
CREATE SCHEMA pk_ekycimportfront;
GRANT USAGE ON SCHEMA pk_ekycimportfront TO dba;
CREATE PROCEDURE pk_ekycimportfront.readxml(OUT oresult varchar, icxmlfilename varchar, icxmldirectory varchar,
    icreponsefilename varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcdir varchar := rtrim((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), '/');
  doc xml := replace(pg_read_file(lcdir || '/' || icxmlfilename), U&'\FEFF', '')::xml;
  lcfirm varchar := (SELECT cdefaultfirm FROM zensatro.tblparameter LIMIT 1);
  lntran numeric;
  c xml;
  v text[];
  lcinfo varchar;
  n numeric;
  k integer := 0;
BEGIN
  SELECT coalesce(max(ntransactionid), 0) + 1 INTO lntran FROM zensatro.tblimportlog;
  FOR c IN SELECT unnest(xpath('//CLIENT', doc)) LOOP
    v := ARRAY(SELECT btrim(coalesce((xpath('/*/' || f || '/text()', c))[1]::text, ''))
               FROM unnest(ARRAY['CLIENTCODE', 'CLIENTNAME', 'HOLDER', 'PANNUMBER', 'MOBILENUMBER', 'EMAIL', 'OWNCODE',
                   'TERMINALID']) WITH ORDINALITY AS t (f, i) ORDER BY i);
    lcinfo := concat_ws('~', CASE WHEN v[1] = '' THEN 'Client Code is blank' END,
        CASE WHEN v[2] = '' THEN 'Client Name is blank' END,
        CASE WHEN EXISTS (SELECT 1 FROM zensatro.tblclmast WHERE cclientcode = v[1]) THEN 'Client already present' END);
    IF lcinfo = '' THEN
      SELECT coalesce(max(ncommonclientnumber), 0) + 1 INTO n FROM zensatro.tblclmast;
      INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype)
        VALUES (n, v[1], upper(v[2]), current_date, 1);
      INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber, cmobilenumber, cemailaddress)
        VALUES (n, v[4], v[5], v[6]);
      INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cbranchcode, cowncode, cterminalid)
        VALUES (n, lcfirm, 'HO', nullif(v[7], ''), nullif(v[8], ''));
      k := k + 1;
    END IF;
    INSERT INTO zensatro.tblimportlog (ntransactionid, cclientcode, cfirmnumber, nholder, cuser, ddate, cimportstatus,
        cfilename, cinfo, coption, cmessage_type)
      VALUES (lntran, v[1], lcfirm, coalesce(nullif(v[3], '')::integer, 1), upper(session_user), now(),
        CASE WHEN lcinfo = '' THEN 'S' ELSE 'R' END, icxmlfilename, lcinfo, 'CLIMP', 'Informational');
  END LOOP;
  EXECUTE format('COPY (SELECT cclientcode || ''|'' || CASE cimportstatus WHEN ''S'' THEN ''Success'' ELSE ''Rejected|''
      || replace(cinfo, ''~'', '', '') END FROM zensatro.tblimportlog WHERE ntransactionid = %s) TO %L', lntran,
      lcdir || '/' || icreponsefilename);
  oresult := '99~' || k || ' Client(s) Imported';
END $$;
-- UpdateImportLog: the file's latest log rows get the PAN, back-office code and terminal id of the clients made.
CREATE PROCEDURE pk_ekycimportfront.updateimportlog(OUT oresult varchar, icxmlfilename varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  UPDATE zensatro.tblimportlog g SET cpannumber = d.cpannumber, cowncode = l.cowncode, cterminalid = l.cterminalid
  FROM zensatro.tblclmast m JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
    JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
  WHERE m.cclientcode = g.cclientcode AND g.cimportstatus = 'S' AND g.cfilename = icxmlfilename
    AND g.ntransactionid = (SELECT max(ntransactionid) FROM zensatro.tblimportlog WHERE cfilename = icxmlfilename);
  oresult := '99';
END $$;

-- Client Import from View (frmClientViewImport, Modified): the modification requests of the front office's view
-- (dbo.VW_MOD_PRIMARYINFO over EMODIFYLNK, a table of that name here): each names the client by its terminal id and
-- carries the new mobile number and e-mail; CSTATUS P or R is a request to take, M or X one to transmit (Transmit
-- ticked). READXML keeps the ticked requests' (a bare comma-separated list, or all listed ones) details for their
-- clients, logging each (option REKYC); sp_updateSqlData marks the kept ones verified, so they are listed no more.
CREATE TABLE dbo.vw_mod_primaryinfo (request_no numeric, cterminalid varchar(20), cstatus varchar(1),
    cverifyflag varchar(1), cmobilenumber varchar(40), cemailaddress varchar(200));
GRANT ALL ON dbo.vw_mod_primaryinfo TO dba;
INSERT INTO dbo.vw_mod_primaryinfo VALUES (1471, 'T1471', 'P', 'N', '9800001471', 'asha1471@localhost'),
  (1472, 'T1499', 'P', 'N', '9800001472', ''), (1473, 'T1471', 'M', 'N', '9800001473', '');
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(14771, 'MV1471', 'ASHA PATIL', current_date, 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cmobilenumber) VALUES (14771, '9800000000');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode, cterminalid) VALUES
(14771, 'HO', '1', 'MV1471', 'T1471');
CREATE SCHEMA pk_clientmodifyviewimport;
GRANT USAGE ON SCHEMA pk_clientmodifyviewimport TO dba;
CREATE PROCEDURE pk_clientmodifyviewimport.readxml(OUT oresult varchar, icfilename varchar, icfiledirectory varchar,
    icfirmnumber varchar, inselectall varchar, icformcode varchar, icuserid varchar, icreponsefilename varchar,
    ictransmitflag varchar, icshedularflag varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lntran numeric;
  r record;
  n numeric;
BEGIN
  SELECT coalesce(max(ntransactionid), 0) + 1 INTO lntran FROM zensatro.tblimportlog;
  FOR r IN SELECT a.* FROM dbo.vw_mod_primaryinfo a
           WHERE a.cverifyflag = 'N' AND a.cstatus = ANY (CASE WHEN ictransmitflag = 'Y' THEN ARRAY['M', 'X'] ELSE ARRAY['P', 'R'] END)
             AND (inselectall = '1' OR a.request_no::text = ANY (string_to_array(icformcode, ','))) LOOP
    n := (SELECT l.ncommonclientnumber FROM zensatro.tblldcldetails l WHERE l.cterminalid = r.cterminalid LIMIT 1);
    IF n IS NOT NULL THEN
      UPDATE zensatro.tblcldetails SET cmobilenumber = coalesce(nullif(r.cmobilenumber, ''), cmobilenumber),
          cemailaddress = coalesce(nullif(r.cemailaddress, ''), cemailaddress)
      WHERE ncommonclientnumber = n;
    END IF;
    INSERT INTO zensatro.tblimportlog (ntransactionid, cclientcode, cfirmnumber, nholder, cuser, ddate, cimportstatus,
        cfilename, cinfo, coption, cmessage_type, cterminalid)
      VALUES (lntran, r.request_no, icfirmnumber, 1, icuserid, now(), CASE WHEN n IS NULL THEN 'R' ELSE 'S' END, icfilename,
        CASE WHEN n IS NULL THEN 'Client not found for terminal id ' || r.cterminalid ELSE '' END, 'REKYC', 'Informational',
        r.cterminalid);
  END LOOP;
  oresult := '99';
END $$;
CREATE PROCEDURE pk_clientmodifyviewimport.sp_updatesqldata(OUT oresult varchar, icformcode varchar, inselectall varchar,
    ictransmitflag varchar, icshedularflag varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE k integer;
BEGIN
  UPDATE dbo.vw_mod_primaryinfo a SET cverifyflag = 'Y'
  WHERE a.cverifyflag = 'N' AND a.cstatus = ANY (CASE WHEN ictransmitflag = 'Y' THEN ARRAY['M', 'X'] ELSE ARRAY['P', 'R'] END)
    AND EXISTS (SELECT 1 FROM zensatro.tblldcldetails l WHERE l.cterminalid = a.cterminalid)
    AND (inselectall = '1' OR a.request_no::text = ANY (string_to_array(icformcode, ',')));
  GET DIAGNOSTICS k = ROW_COUNT;
  oresult := '99~' || k || ' Client(s) Modified';
END $$;

-- Dalvezo Bulk Import (frmRgrBulkimpdata): a comma-separated file, a header line (the sample file: back-office code,
-- then the option's value) then one client a line. sp_cmreadlines counts its lines and records ('99 lines$records$');
-- PK_RELBULKIMPORT.sp_BulkImport keeps each line's value for the client of that back-office code: the Email ID option
-- its e-mail; the other options name no column here, so their lines are listed as failures. Each line's outcome goes
-- to the bulk import's list (tbltemprgrimpdata), the answer gives the count kept after the message, '$'-separated.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype) VALUES
(14774, 'BK1474', 'GOPAL VERMA', current_date, 1);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (14774);
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode) VALUES (14774, 'HO', '1', 'BO1474');
CREATE PROCEDURE zensatro.sp_cmreadlines(OUT oresult varchar, icoption varchar, icimportfilename varchar,
    icmainoption varchar, icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE k integer;
BEGIN
  SELECT count(*) INTO k FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'),
      icimportfilename);
  oresult := '99 ' || k || '$' || greatest(k - 1, 0) || '$';
END $$;
CREATE SCHEMA pk_relbulkimport;
GRANT USAGE ON SCHEMA pk_relbulkimport TO dba;
CREATE PROCEDURE pk_relbulkimport.sp_returnsamplefilestring(OUT oresultfilestring varchar, icoption varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  oresultfilestring := 'Back Office Code,' || icoption;
END $$;
CREATE PROCEDURE pk_relbulkimport.sp_bulkimport(OUT oresult varchar, icfilename varchar, icfiledir varchar,
    icoption varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  r text[];
  l record;
  lnline integer := 0;
  lnkept integer := 0;
BEGIN
  DELETE FROM zensatro.tbltemprgrimpdata;
  FOR r IN SELECT * FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), icfilename) LOOP
    lnline := lnline + 1;
    CONTINUE WHEN lnline = 1;
    SELECT * INTO l FROM zensatro.tblldcldetails WHERE cowncode = btrim(r[1]) LIMIT 1;
    IF NOT FOUND OR icoption <> 'Email ID' OR coalesce(btrim(r[2]), '') = '' THEN
      INSERT INTO zensatro.tbltemprgrimpdata (cstatus, cdata1, cdata2, cdata3) VALUES ('Failure', btrim(r[1]),
        CASE WHEN l IS NULL THEN 'Client not found' WHEN icoption <> 'Email ID' THEN icoption || ' is not kept'
             ELSE icoption || ' is blank' END, l.cfirmnumber);
      CONTINUE;
    END IF;
    UPDATE zensatro.tblcldetails SET cemailaddress = btrim(r[2]) WHERE ncommonclientnumber = l.ncommonclientnumber;
    INSERT INTO zensatro.tbltemprgrimpdata (cstatus, cdata1, cdata2, cdata3)
      VALUES ('Success', btrim(r[1]), icoption || ' updated', l.cfirmnumber);
    lnkept := lnkept + 1;
  END LOOP;
  oresult := '99 Data Imported$' || lnkept;
END $$;
-- The look-up masters each bulk option lists (by its place in the option list); none are kept here.
CREATE TABLE zensatro.tblbulkmasters (nindex numeric, cmastername varchar(100));
