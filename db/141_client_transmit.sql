-- Client transmit, retransmit, batch re-initialisation, client code change and franking: the roles
-- their menu items check, the account types their lookups list, the columns and
-- procedures their SQL names, and a verified client waiting for transmission and one re-verified for retransmission.

-- Roles the menu items check (Checkrole), each on its menu row; the seeded user holds them through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1411, 'CLIENTTRANSMIT', 'Client Transmit', 116, 'ADD'),
(1412, 'REINITBATCH', 'Re-Initialize Batch', 457, 'ADD'),
(1413, 'EDITCLIENTCODE', 'Edit Client Code', 458, 'EDIT'),
(1414, 'SENDFRANKING', 'Send for Franking', 140, 'ADD'),
(1415, 'RECEIVEFRANKING', 'Received from Franking', 141, 'ADD');

-- The account types the transmit screens route on by their descriptions (the retransmit's Case labels): db/129's
-- type 1 takes the name they give it.
UPDATE zensatro.tblaccounttype SET caccountdesc = 'Trading Client' WHERE naccounttype = 1;
INSERT INTO zensatro.tblaccounttype (naccounttype, caccountdesc)
SELECT n, d FROM (VALUES (2, 'CDSL Client'), (3, 'CDSL and Trading Client'), (4, 'NSDL Client'),
    (5, 'NSDL and Trading Client'), (6, 'CDSL and NSDL Client'), (7, 'Trading,CDSL,NSDL Client')) AS t(n, d)
WHERE NOT EXISTS (SELECT 1 FROM zensatro.tblaccounttype a WHERE a.naccounttype = t.n);

ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS crestricttransmit varchar(1) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS cmodifyuser varchar(4000);
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS daccountopeningdate date;
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cclientboid varchar(4000),
    ADD COLUMN IF NOT EXISTS daccountopeningdate date;
CREATE TABLE IF NOT EXISTS zensatro.tblfranking (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblfranking ADD COLUMN IF NOT EXISTS dreceiveddate date, ADD COLUMN IF NOT EXISTS dsenddate date,
    ADD COLUMN IF NOT EXISTS dagrementdate date, ADD COLUMN IF NOT EXISTS cuser varchar(4000);

-- A client verified through the client master and waiting for transmission (form status V), and one unverified,
-- modified and verified again (form status U) for retransmission (two), and an active client whose code is changed.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, cformstatus,
    crestricttransmit, cmaker, cchecker, dverifydate, dmodifieddate) VALUES
(1411, 'TR1411', 'MEERA KULKARNI', 1, 'V', 'V', 'N', 'CCMADMIN', 'CCMADMIN', current_date, current_date),
(1412, 'TR1412', 'ROHAN PATIL', 1, 'V', 'U', 'N', 'CCMADMIN', 'CCMADMIN', current_date, current_date),
(1417, 'TR1417', 'ASHA NAIK', 1, 'V', 'U', 'N', 'CCMADMIN', 'CCMADMIN', current_date, current_date),
(1413, 'EC1413', 'SUNIL MORE', 1, 'A', 'V', 'N', 'CCMADMIN', 'CCMADMIN', current_date, current_date);
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode, cterminalid) VALUES
(1411, 'HO', '', 'TR1411', 'T1'), (1412, 'HO', '', 'TR1412', 'T1'), (1413, 'HO', '', 'EC1413', 'T1'),
(1417, 'HO', '', 'TR1417', 'T1');

-- Transmit (iuact A) and retransmit (U): the screen's file of clients (code, name, tick CCHK1, ...), sent into the
-- database's import folder, is read back line by line; each verified client it names ticked (1) is marked transmitted.
CREATE SCHEMA IF NOT EXISTS pk_transmitld;
GRANT USAGE ON SCHEMA pk_transmitld TO dba;
CREATE PROCEDURE pk_transmitld.sp_transmit(OUT oresult varchar, iuact varchar, icldconnection varchar,
    iccdslconnection varchar, icnsdlconnection varchar, icldthirdparty varchar, iccdslthirdparty varchar,
    icnsdlthirdparty varchar, icfilename varchar, ictransmittedby varchar, icfiledir varchar,
    icimportfilename1 varchar, icimportfilename2 varchar, icimportfilename3 varchar, icimportfilename4 varchar,
    icimportfilename5 varchar, icdirectcdsl varchar, icdirectnsdl varchar, icbackoffcdsl varchar, icbackoffnsdl varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0; k integer;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    UPDATE zensatro.tblclmast SET cclientstatus = 'T', ctransmittedby = upper(ictransmittedby),
        dtransmitdate = localtimestamp, dfirsttransmitdate = coalesce(dfirsttransmitdate, localtimestamp)
    WHERE cclientcode = btrim(r[1]) AND btrim(r[3]) = '1' AND cclientstatus = 'V';
    GET DIAGNOSTICS k = ROW_COUNT;
    n := n + k;
  END LOOP;
  oresult := '99' || n || CASE WHEN iuact = 'U' THEN ' Record(s) Retransmitted Successfully'
                               ELSE ' Record(s) Transmitted Successfully' END;
END $$;

-- Client code change: an active client's code becomes the new one, unless another client holds it.
CREATE PROCEDURE zensatro.sp_editclientcode(OUT oresult varchar, icoldclientcode varchar,
    incommonclientnumber numeric, icnewclientcode varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  IF EXISTS (SELECT 1 FROM zensatro.tblclmast WHERE cclientcode = icnewclientcode) THEN
    oresult := '01Client Code ' || icnewclientcode || ' already exists';
    RETURN;
  END IF;
  UPDATE zensatro.tblclmast SET cclientcode = icnewclientcode
  WHERE ncommonclientnumber = incommonclientnumber AND cclientcode = icoldclientcode;
  UPDATE zensatro.tblldcldetails SET cowncode = icnewclientcode
  WHERE ncommonclientnumber = incommonclientnumber AND cowncode = icoldclientcode;
  oresult := '99Client Code Changed Successfully';
END $$;

-- Franking: the screen's file of clients sent (code, name, send date, common number) or received back (code, name,
-- send date, received date, agreement date, common number), read back from the import folder.
CREATE PROCEDURE zensatro.sp_cmclientfranking(OUT oresult varchar, icmuact varchar, icuser varchar,
    icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    INSERT INTO zensatro.tblfranking (ncommonclientnumber, dsenddate, cuser)
    VALUES (btrim(r[4])::numeric, nullif(btrim(r[3]), '')::date, upper(icuser));
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Record(s) Sent for Franking';
END $$;
CREATE PROCEDURE zensatro.sp_cmreceivefranking(OUT oresult varchar, icmuact varchar, icuser varchar,
    icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    UPDATE zensatro.tblfranking SET dreceiveddate = nullif(btrim(r[4]), '')::date,
        dagrementdate = nullif(btrim(r[5]), '')::date, cuser = upper(icuser)
    WHERE ncommonclientnumber = btrim(r[6])::numeric;
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Record(s) Received from Franking';
END $$;

-- Re-Initialize Batch: a CDSL client exported in BO upload batch 7 of the company's DP, whose BO id never came back,
-- and the procedure that takes the batch's clients still without one out of it (batch 0), to be exported again.
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS ncdslbatchno numeric DEFAULT 0,
    ADD COLUMN IF NOT EXISTS nnsdlbatchno numeric DEFAULT 0, ADD COLUMN IF NOT EXISTS centryfromekyc varchar(1);
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS cinstaflag varchar(1),
    ADD COLUMN IF NOT EXISTS cdpinternalreferenceno varchar(4000);
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cdpid varchar(10),
    ADD COLUMN IF NOT EXISTS cdpinternalreferencenono varchar(4000);
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, cformstatus,
    ncdslbatchno) VALUES (1414, 'RB1414', 'NEHA SAWANT', 2, 'A', 'V', 7);
INSERT INTO zensatro.tblcldetails (ncommonclientnumber) VALUES (1414);
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cbranchcode, ndpid, cinstaflag, cclientboid,
    cdpinternalreferenceno) VALUES (1414, 'HO', 12000000, 'N', '                ', 'REF1414');

CREATE PROCEDURE zensatro.sp_initbatch(OUT oresult varchar, iuact varchar, icoption varchar, icdpid varchar,
    inbatchno numeric, icexportdate varchar, inimportflag numeric, icfilename varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE n integer := 0;
BEGIN
  IF icoption = 'CDSL Bo Upload' THEN
    UPDATE zensatro.tblclmast m SET ncdslbatchno = 0 FROM zensatro.tblcdslcldetails d
    WHERE d.ncommonclientnumber = m.ncommonclientnumber AND m.ncdslbatchno = inbatchno AND d.ndpid = icdpid::numeric
      AND ((d.cinstaflag = 'N' AND d.cclientboid = '                ') OR (d.cinstaflag = 'Y' AND d.cclientboid <> '                '));
  ELSIF icoption = 'NSDL Bo Upload' THEN
    UPDATE zensatro.tblclmast m SET nnsdlbatchno = 0 FROM zensatro.tblnsdlcldetails d
    WHERE d.ncommonclientnumber = m.ncommonclientnumber AND m.nnsdlbatchno = inbatchno AND d.cdpid = icdpid
      AND d.cclientboid = '        ';
  ELSE
    oresult := '01' || coalesce(icoption, '') || ' batches are not re-initialized here';
    RETURN;
  END IF;
  GET DIAGNOSTICS n = ROW_COUNT;
  oresult := '99' || n || ' Record(s) Re-Initialized Successfully';
END $$;

-- The transmit packages of the other account types, which the transmit and retransmit saves pick by the account type
-- and the depositories' third-party flags (same parameters as PK_TRANSMITLD's): each reads the screen's file back and
-- marks the ticked (1) verified clients it names transmitted, in the client master and in the details of each
-- depository its name holds.
CREATE FUNCTION zensatro.transmit_clients(iuact varchar, icfilename varchar, icfiledir varchar, ictransmittedby varchar,
    bcdsl boolean, bnsdl boolean) RETURNS varchar
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0; k numeric;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    UPDATE zensatro.tblclmast SET cclientstatus = 'T', ctransmittedby = upper(ictransmittedby),
        dtransmitdate = localtimestamp, dfirsttransmitdate = coalesce(dfirsttransmitdate, localtimestamp)
    WHERE cclientcode = btrim(r[1]) AND btrim(r[3]) = '1' AND cclientstatus = 'V' RETURNING ncommonclientnumber INTO k;
    CONTINUE WHEN k IS NULL;
    n := n + 1;
    IF bcdsl THEN UPDATE zensatro.tblcdslcldetails SET ccdslstatus = 'T' WHERE ncommonclientnumber = k; END IF;
    IF bnsdl THEN UPDATE zensatro.tblnsdlcldetails SET cnsdlclstatus = 'T' WHERE ncommonclientnumber = k; END IF;
  END LOOP;
  RETURN '99' || n || CASE WHEN iuact = 'U' THEN ' Record(s) Retransmitted Successfully'
                           ELSE ' Record(s) Transmitted Successfully' END;
END $$;
DO $$
DECLARE p record;
BEGIN
  FOR p IN SELECT * FROM (VALUES ('pk_transmitldcdsl', true, false), ('pk_transmitldnsdl', false, true),
      ('pk_transmitcdslnsdl', true, true), ('pk_transmitldcdslnsdl', true, true)) AS t(pkg, cdsl, nsdl) LOOP
    EXECUTE format('CREATE SCHEMA %1$I; GRANT USAGE ON SCHEMA %1$I TO dba;
      CREATE PROCEDURE %1$I.sp_transmit(OUT oresult varchar, iuact varchar, icldconnection varchar,
        iccdslconnection varchar, icnsdlconnection varchar, icldthirdparty varchar, iccdslthirdparty varchar,
        icnsdlthirdparty varchar, icfilename varchar, ictransmittedby varchar, icfiledir varchar,
        icimportfilename1 varchar, icimportfilename2 varchar, icimportfilename3 varchar, icimportfilename4 varchar,
        icimportfilename5 varchar, icdirectcdsl varchar, icdirectnsdl varchar, icbackoffcdsl varchar, icbackoffnsdl varchar)
      LANGUAGE plpgsql SECURITY DEFINER AS $b$ BEGIN
        oresult := zensatro.transmit_clients(iuact, icfilename, icfiledir, ictransmittedby, %2$L, %3$L);
      END $b$', p.pkg, p.cdsl, p.nsdl);
  END LOOP;
END $$;

-- NSDL's files of the clients in the screen's file, written beside it in the database's output folder, where the
-- screen fetches them by FTP: each its NSDL account (client code, name, DP id, client id) in its POA, SMS, remission
-- and fee file.
CREATE PROCEDURE zensatro.sp_cmcreatensdlfiles(OUT oresult varchar, icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; n integer := 0; f text;
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    FOREACH f IN ARRAY ARRAY['NSDLPOA', 'NSDLSMS', 'NSDLREMI', 'NSDLFees'] LOOP
      EXECUTE format('COPY (SELECT m.cclientcode, m.cclientname, d.cdpid, d.cclientboid FROM zensatro.tblclmast m
          LEFT JOIN zensatro.tblnsdlcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber WHERE m.cclientcode = %L)
          TO %L WITH (FORMAT csv)', btrim(r[1]), rtrim(icfiledir, '/') || '/' || f || btrim(r[1]) || '.csv');
    END LOOP;
    n := n + 1;
  END LOOP;
  oresult := '99' || n || ' Client(s) NSDL Files Created';
END $$;

-- A CDSL client verified through the client master (form status DP, its BO id given) waiting for transmission; the
-- transmit's list of a depository's clients reads that two-letter form status.
ALTER TABLE zensatro.tblclmast ALTER COLUMN cformstatus TYPE varchar(2);
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, cformstatus,
    crestricttransmit, cmaker, cchecker, dverifydate, dmodifieddate) VALUES
(1415, 'CD1415', 'ANIL JOSHI', 2, 'V', 'DP', 'N', 'CCMADMIN', 'CCMADMIN', current_date, current_date);
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cbranchcode, ndpid, cclientboid) VALUES
(1415, 'HO', 12000000, '1200000000001415');
-- An NSDL client unverified, modified and verified again (form status U), for the retransmit with its NSDL files.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, cformstatus,
    crestricttransmit, cmaker, cchecker, dverifydate, dmodifieddate) VALUES
(1416, 'NS1416', 'KAVITA DESAI', 4, 'V', 'U', 'N', 'CCMADMIN', 'CCMADMIN', current_date, current_date);
INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cbranchcode, cdpid, cclientboid) VALUES
(1416, 'HO', 'IN300001', '10001416');
