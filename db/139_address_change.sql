-- Client Address Modification's save (frmAddressChangeMaster): a client's
-- L&D address and contact, which the client master keeps in tblcldetails, and its CDSL and NSDL tabs' address fields,
-- which it keeps in tblclmasttabfields (db/122_client_master_tabs.sql) under the same field names as this screen's.

-- The other program's client list the save reads (wms_BseClientCodeCreation): each client of the client master by
-- its common client number (RTAFormId), with its PAN (Clientcode: the save compares it with a GST number's PAN part)
-- and its SBU type, the sum of the parts it has (L&D 1, CDSL 2, NSDL 4), as the save's checks read P_SBUTYPE.
CREATE VIEW zensatro.wms_bseclientcodecreation AS
  SELECT m.ncommonclientnumber AS rtaformid, d.cpannumber AS clientcode, m.cclientcode,
    CASE WHEN coalesce(l.cbranchcode, '') <> '' THEN 1 ELSE 0 END + CASE WHEN coalesce(c.cbranchcode, '') <> '' THEN 2 ELSE 0 END
      + CASE WHEN coalesce(n.cbranchcode, '') <> '' THEN 4 ELSE 0 END AS sbutype
  FROM zensatro.tblclmast m
  LEFT JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblcdslcldetails c ON c.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblnsdlcldetails n ON n.ncommonclientnumber = m.ncommonclientnumber;

-- The client's L&D address and contact under the screen's field names, its status first (OK).
CREATE PROCEDURE zensatro.sp_addresschangerecord(OUT oresult varchar, inclient numeric, OUT ocuraddress refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocuraddress FOR
    SELECT cclientaddress1 AS "ctxtGenpermline1", cclientaddress2 AS "ctxtGenpermline2", cclientaddress3 AS "ctxtGenpermline3",
           cclientcity AS "ctxtGenpermcity", cclientstate AS "leGenpermstate", cclientcountry AS "ctxtGenpermcountry",
           cclientpin AS "ctxtGenpermpin", ccorrosaddress1 AS "ctxtGencorreline1", ccorrosaddress2 AS "ctxtGencorreline2",
           ccorrosaddress3 AS "ctxtGencorreline3", ccorroscity AS "ctxtGencorrecity", ccorrosstate AS "leGencorrestate",
           ccorroscountry AS "ctxtGencorrecountry", ccorrospin AS "ctxtGencorrepin", cresnumber AS "ctxtGenResno",
           cofficenumber AS "ctxtGenOfficeno", cfaxnumber AS "ctxtGenFax", cstdisdcode AS "ctxtGenisdstdno"
    FROM zensatro.tblcldetails WHERE ncommonclientnumber = inclient;
  oresult := 'OK';
END $$;

-- savecode's save of one client: its L&D fields ("name=value" lines of the screen's LD tab) into tblcldetails, and its
-- CDSL and NSDL tabs' fields into the client master's tab fields, each field replaced, the others kept. A part sent
-- empty is not the client's (its SBU type) and stays as it is. Replies 99 and a message, else the reason.
CREATE PROCEDURE zensatro.sp_addresschange(OUT oresult varchar, inclient numeric, icldfields varchar,
    iccdslfields varchar, icnsdlfields varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lccode varchar;
  t record;
BEGIN
  SELECT cclientcode INTO lccode FROM zensatro.tblclmast WHERE ncommonclientnumber = inclient;
  IF lccode IS NULL THEN oresult := 'NONo client ' || coalesce(inclient::varchar, ''); RETURN; END IF;
  IF coalesce(icldfields, '') <> '' THEN
    CREATE TEMP TABLE IF NOT EXISTS tt_addressfields (cfield varchar, cvalue varchar) ON COMMIT DROP;
    DELETE FROM tt_addressfields;
    INSERT INTO tt_addressfields SELECT split_part(f, '=', 1), substr(f, strpos(f, '=') + 1)
      FROM regexp_split_to_table(icldfields, E'\n') AS f WHERE strpos(f, '=') > 1;
    UPDATE zensatro.tblcldetails SET
      cclientaddress1 = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenpermline1'),
      cclientaddress2 = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenpermline2'),
      cclientaddress3 = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenpermline3'),
      cclientcity = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenpermcity'),
      cclientstate = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'leGenpermstate'),
      cclientcountry = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenpermcountry'),
      cclientpin = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenpermpin'),
      ccorrosaddress1 = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorreline1'),
      ccorrosaddress2 = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorreline2'),
      ccorrosaddress3 = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorreline3'),
      ccorroscity = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorrecity'),
      ccorrosstate = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'leGencorrestate'),
      ccorroscountry = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorrecountry'),
      ccorrospin = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorrepin'),
      cresnumber = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenResno'),
      cofficenumber = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenOfficeno'),
      cfaxnumber = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenFax'),
      cstdisdcode = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenisdstdno'),
      cmobilenumber = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGenMobileNo'),
      cemailid = (SELECT cvalue FROM tt_addressfields WHERE cfield = 'ctxtGencorreemail')
    WHERE ncommonclientnumber = inclient;
  END IF;
  FOR t IN SELECT 'UsrCDSLDetails' AS ctab, iccdslfields AS cfields UNION ALL SELECT 'UsrNSDLDetails', icnsdlfields LOOP
    CONTINUE WHEN coalesce(t.cfields, '') = '';
    DELETE FROM zensatro.tblclmasttabfields f USING regexp_split_to_table(t.cfields, E'\n') AS l
      WHERE upper(f.cclientcode) = upper(lccode) AND f.ctab = t.ctab AND f.cfield = split_part(l, '=', 1);
    INSERT INTO zensatro.tblclmasttabfields (cclientcode, ctab, cfield, cvalue)
      SELECT lccode, t.ctab, split_part(l, '=', 1), substr(l, strpos(l, '=') + 1)
      FROM regexp_split_to_table(t.cfields, E'\n') AS l WHERE strpos(l, '=') > 1 AND substr(l, strpos(l, '=') + 1) <> '';
  END LOOP;
  oresult := '99' || lccode || ' Saved';
END $$;

-- The tests' client, entered through the client master's save (L&D only, at branch HO: SBU type 1).
CALL zensatro.sp_saveclientmaster(NULL, 'New', 'ADDRMOD1', '1', 'MEERA', '', 'KULKARNI', 'ABCPK1391M', '9800001391',
    'meera.k@localhost', '', '', '', '', '1', 'HO', '', 'ADDRMOD1', '', '', '', '', 'CCMADMIN', '', '', '', '', '', '', '',
    '', '', '', '', '');
