-- Branch and terminal screens: the tables their SQL reads and the save
-- procedures they call through LD_ExecProcedure (OUT oresult first, "99" + message on success, as the
-- screens read it). The L&D screens name the tables over @cmldlink, which the Oracle stand-in drops.

-- CTCL IP master (FrmLdIPMaster): one row per firm and CTCL server address.
CREATE TABLE zensatro.tblctclserver (
  cfirmnumber varchar(10),
  cctclipaddress varchar(50),
  PRIMARY KEY (cfirmnumber, cctclipaddress));

CREATE PROCEDURE zensatro.sp_ctclipserver(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icipaddress varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblctclserver WHERE cfirmnumber = icfirmnumber AND cctclipaddress = icipaddress) THEN
      oresult := '98IP Address ' || icipaddress || ' already exists for firm ' || icfirmnumber; RETURN;
    END IF;
    INSERT INTO zensatro.tblctclserver (cfirmnumber, cctclipaddress) VALUES (icfirmnumber, icipaddress);
    oresult := '99Record Saved Successfully';
  ELSIF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblctclserver WHERE cfirmnumber = icfirmnumber AND cctclipaddress = icipaddress;
    oresult := '99Record Deleted Successfully';
  ELSE
    oresult := '98Error: unknown mode ' || coalesce(icuact, '');
  END IF;
END $$;

-- CTCL branch group master (FrmLdCtclBranch): one row per firm and group code.
CREATE TABLE zensatro.tblctclgroupmaster (
  cfirmnumber varchar(10),
  cctclbranchcode varchar(20),
  PRIMARY KEY (cfirmnumber, cctclbranchcode));

CREATE PROCEDURE zensatro.sp_ctclbranchmaster(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icbranchcode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblctclgroupmaster WHERE cfirmnumber = icfirmnumber AND cctclbranchcode = icbranchcode) THEN
      oresult := '98Branch Code ' || icbranchcode || ' already exists for firm ' || icfirmnumber; RETURN;
    END IF;
    INSERT INTO zensatro.tblctclgroupmaster (cfirmnumber, cctclbranchcode) VALUES (icfirmnumber, icbranchcode);
    oresult := '99Record Saved Successfully';
  ELSIF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblctclgroupmaster WHERE cfirmnumber = icfirmnumber AND cctclbranchcode = icbranchcode;
    oresult := '99Record Deleted Successfully';
  ELSE
    oresult := '98Error: unknown mode ' || coalesce(icuact, '');
  END IF;
END $$;

-- NEAT terminal master (FrmNeatTerminalRegistration): a machine registered for each firm, with its
-- segment and terminal user id. The screen sends the firms as one list, each followed by a comma.
CREATE TABLE zensatro.tblneatterminal (
  ccomputer varchar(50),
  cfirmnumber varchar(10),
  ccashderivatives varchar(30),
  cuserid varchar(30),
  PRIMARY KEY (ccomputer, cfirmnumber));

CREATE PROCEDURE zensatro.sp_ldneatterminalmaster(OUT oresult varchar, IN icfirmnumber varchar, IN iccomputer varchar,
                                                  IN iccashderivatives varchar, IN icuserid varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
DECLARE f varchar;
BEGIN
  FOREACH f IN ARRAY string_to_array(rtrim(icfirmnumber, ','), ',') LOOP
    f := trim(f);
    IF upper(icuact) = 'I' THEN
      IF EXISTS (SELECT 1 FROM zensatro.tblneatterminal WHERE ccomputer = iccomputer AND cfirmnumber = f) THEN
        oresult := '98Machine ' || iccomputer || ' is already registered for firm ' || f; RETURN;
      END IF;
      INSERT INTO zensatro.tblneatterminal VALUES (iccomputer, f, iccashderivatives, icuserid);
    ELSIF upper(icuact) = 'U' THEN
      UPDATE zensatro.tblneatterminal SET ccashderivatives = iccashderivatives, cuserid = icuserid
       WHERE ccomputer = iccomputer AND cfirmnumber = f;
    ELSIF upper(icuact) = 'D' THEN
      DELETE FROM zensatro.tblneatterminal WHERE ccomputer = iccomputer AND cfirmnumber = f;
    ELSE
      oresult := '98Error: unknown mode ' || coalesce(icuact, ''); RETURN;
    END IF;
  END LOOP;
  oresult := CASE upper(icuact) WHEN 'I' THEN '99Record Saved Successfully'
                                WHEN 'U' THEN '99Record Updated Successfully'
                                ELSE '99Record Deleted Successfully' END;
END $$;


-- One address and one group for the seeded firm, so each screen opens on a record and lists the firms.
INSERT INTO zensatro.tblctclserver VALUES ('1', '10.0.0.1');
INSERT INTO zensatro.tblctclgroupmaster VALUES ('1', 'HOGROUP');

-- Lookups the branch and terminal screens fill their city and state boxes from.

-- The back office's terminals (FrmLdBackOfficeTerminal) and the exchanges each firm trades on.
CREATE TABLE zensatro.termin (
  firmnumber varchar(10), exchange varchar(10), termin varchar(20), nproductcode numeric(10),
  clientocode varchar(20), inccode varchar(20), delocode varchar(20), blankocode varchar(20),
  charincode varchar(10), charwhere varchar(10), leftchars numeric(5), rightchars numeric(5),
  cinternetterminal varchar(1));
CREATE TABLE zensatro.compcomb (firmnumber varchar(10), exchcode varchar(10));
INSERT INTO zensatro.compcomb VALUES ('1', 'NSE'), ('1', 'BSE');

-- CTCL terminal activations (FrmLDCTCLTerminal).
CREATE TABLE zensatro.tblctclactivation (
  cfirmnumber varchar(10), cctclidnoalloted varchar(30), cexchcode varchar(10), cmarketsegment varchar(1),
  cvsatleasedlineid varchar(30), cuserid varchar(30), cctcladdress1 varchar(100), cctcladdress2 varchar(100),
  cctcladdress3 varchar(100), cctclcity varchar(50), cstate varchar(50), nctclpincode numeric(10),
  ctelephoneno1 varchar(30), cfaxnumber varchar(30), cemailid varchar(100), ccontactperson varchar(100),
  cauthorisedpersonname varchar(100), capprovedpersonusingctcl varchar(100), cdesignation varchar(50),
  cfathername varchar(100), ddateofbirth date, cresidentialaddress1 varchar(100), cresidentialaddress2 varchar(100),
  cresidentialaddress3 varchar(100), cresidentialaddress4 varchar(100), nresidentialpincode numeric(10),
  cpermanentaddress1 varchar(100), cpermanentaddress2 varchar(100), cpermanentaddress3 varchar(100),
  cpermanentaddress4 varchar(100), npermanentpincode numeric(10), cconnectivitymode varchar(30),
  cctclidpurpose varchar(50), cctclidstatus varchar(10), dctclidallotementdate date, dctcliddisabledate date,
  cmapindetails varchar(100), cnameofsubbroker varchar(100), csubbrokersebiregno varchar(30),
  cnatureofpayment varchar(30), cncfmregistration varchar(30), dncfmvalidupto date,
  ctradingmemberrelation varchar(50), csuccessflag varchar(1));

-- The back office's own tables, which the L&D screens name under its schema LDBO.
CREATE OR REPLACE VIEW ldbo.tblfirmcreation AS SELECT * FROM zensatro.tblfirmcreation;
CREATE VIEW ldbo.tblneatterminal AS SELECT * FROM zensatro.tblneatterminal;
CREATE TABLE ldbo.branchho (
  firmnumber varchar(10), branchcode varchar(20), branchname varchar(100), defaultcode varchar(1),
  email varchar(100), ftpdir varchar(100), authsign1 varchar(100), authsign2 varchar(100),
  address1 varchar(100), address2 varchar(100), address3 varchar(100), ctclbranchcode varchar(20),
  ctcldealercode varchar(20), crocode varchar(20), chdfcprintlocation varchar(20), cutiprintlocation varchar(20),
  ccitiprintlocation varchar(20), ciciciprintlocation varchar(20), cscbprintlocation varchar(20), cidbiprintlocation varchar(20), cyesbankprintlocation varchar(20),
  ckotakprintlocation varchar(20), active varchar(1), tel1 varchar(30), branchtype varchar(20),
  csubbranchtype varchar(20), contactperson varchar(100), opendate date, closedate date, cmobileno varchar(30),
  cctclipaddress varchar(50), cservicebranch varchar(20), cfofrontcode varchar(20), ccurfrontcode varchar(20),
  cprintbranch varchar(20), nnoofcopies numeric(5), ccity varchar(50), npincode numeric(10), cstate varchar(50),
  ccountry varchar(50), cpanno varchar(10), capregistrationno varchar(30));
INSERT INTO ldbo.branchho (firmnumber, branchcode, branchname, active, crocode, branchtype, csubbranchtype, opendate)
VALUES ('1', 'HO', 'HEAD OFFICE', 'Y', 'SELF', 'HO', 'NONE', DATE '2020-04-01');
CREATE TABLE ldbo.tblregionmaster (cfirmnumber varchar(10), crocode varchar(20));
INSERT INTO ldbo.tblregionmaster VALUES ('1', 'SELF');
CREATE TABLE ldbo.tblepaylookup (cbankcode varchar(20), clocationcode varchar(20), clocationname varchar(100));
CREATE TABLE ldbo.tblbranchclientlimit (
  cfirmnumber varchar(10), cbranchcode varchar(20), nproductcode numeric(10), ndebitupto numeric(18,2),
  ndrnetavailablemargin numeric(18,2), ncreditupto numeric(18,2), ncrnetavailablemargin numeric(18,2));

-- The messages the error manager shows for a broken constraint, by constraint name; SP_ODBCMESSAGE answers
-- "null" for a name it does not hold, and the error manager then shows the database's own message.
CREATE TABLE zensatro.tblodbcmessage (cconsname varchar(60) PRIMARY KEY, cconstrainttype varchar(1), cmessage varchar(200));
CREATE PROCEDURE zensatro.sp_odbcmessage(OUT oresult varchar, IN iconsname varchar, IN iconstrainttype varchar)
LANGUAGE plpgsql AS $$
BEGIN
  SELECT cmessage INTO oresult FROM zensatro.tblodbcmessage WHERE upper(cconsname) = upper(iconsname);
  oresult := coalesce(oresult, 'null');
END $$;

-- One CTCL activation and one back-office terminal, so both terminal screens open on a record.
INSERT INTO zensatro.tblctclactivation (cfirmnumber, cctclidnoalloted, cexchcode, cmarketsegment, cuserid, cctclcity, cstate, cctclidstatus)
VALUES ('1', '100000000000001', 'NSE', 'C', 'CTCLUSER1', 'MUMBAI', 'MAHARASHTRA', 'A');
INSERT INTO zensatro.termin (firmnumber, exchange, termin, nproductcode, clientocode, blankocode)
VALUES ('1', 'NSE', 'T0001', 1, 'C0001', 'PRO01');

-- Country lookup of the branch screen (the KRA country list).
CREATE TABLE IF NOT EXISTS zensatro.tblccmkracountry (ccountrycode varchar(10), ccountrydesc varchar(100));
INSERT INTO zensatro.tblccmkracountry (ccountrycode, ccountrydesc) VALUES ('IN', 'India');

-- CIP score branch master (frmcipscorebranchmaster): for an age criterion and a branch, which CIP scores
-- move the client to the destination branch. This screen reads an answer starting "99" as its error and any other
-- as done, so the procedure answers its errors with 99 and its work with 97 (which the client commits too).
CREATE TABLE zensatro.tblcipscorebranch (
  cagecriteria varchar(20), cbranchcode varchar(20), cscoreblank varchar(1), cscore0 varchar(1), cscore1 varchar(1),
  cscore2 varchar(1), cscore3 varchar(1), cscore4 varchar(1), cscore5 varchar(1), cscore6 varchar(1),
  cdestbranchcode varchar(20),
  PRIMARY KEY (cagecriteria, cbranchcode));

CREATE PROCEDURE zensatro.sp_cipscorebranch(OUT oresult varchar, IN icuact varchar, IN icagecriteria varchar, IN icbranchcode varchar,
  IN icscoreblank varchar, IN icscore0 varchar, IN icscore1 varchar, IN icscore2 varchar, IN icscore3 varchar,
  IN icscore4 varchar, IN icscore5 varchar, IN icscore6 varchar, IN icdestbranchcode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM zensatro.tblcipscorebranch WHERE cagecriteria = icagecriteria AND cbranchcode = icbranchcode) THEN
      oresult := '99Branch ' || icbranchcode || ' already has scores for ' || icagecriteria; RETURN;
    END IF;
    INSERT INTO zensatro.tblcipscorebranch VALUES (icagecriteria, icbranchcode, icscoreblank, icscore0, icscore1, icscore2,
      icscore3, icscore4, icscore5, icscore6, icdestbranchcode);
    oresult := '97Record Saved Successfully';
  ELSIF upper(icuact) = 'U' THEN
    UPDATE zensatro.tblcipscorebranch SET cscoreblank = icscoreblank, cscore0 = icscore0, cscore1 = icscore1, cscore2 = icscore2,
      cscore3 = icscore3, cscore4 = icscore4, cscore5 = icscore5, cscore6 = icscore6, cdestbranchcode = icdestbranchcode
     WHERE cagecriteria = icagecriteria AND cbranchcode = icbranchcode;
    oresult := '97Record Updated Successfully';
  ELSIF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblcipscorebranch WHERE cagecriteria = icagecriteria AND cbranchcode = icbranchcode;
    oresult := '97Record Deleted Successfully';
  ELSE
    oresult := '99Error: unknown mode ' || coalesce(icuact, '');
  END IF;
END $$;

-- Branch CTCL limit master (FrmldBranchCtclLimit): debit and credit limits of a branch for a product.
INSERT INTO ldbo.tblbranchclientlimit VALUES ('1', 'HO', 1, 100000, 50000, 100000, 50000);

CREATE PROCEDURE zensatro.sp_ldbranchctcl(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icbranchcode varchar,
  IN inproductcode numeric, IN indebitupto numeric, IN indrnetavailmargin numeric, IN increditupto numeric, IN incrnetavailmargin numeric)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM ldbo.tblbranchclientlimit WHERE cfirmnumber = icfirmnumber AND cbranchcode = icbranchcode AND nproductcode = inproductcode) THEN
      oresult := '98Limit already exists for branch ' || icbranchcode || ' and product ' || inproductcode; RETURN;
    END IF;
    INSERT INTO ldbo.tblbranchclientlimit VALUES (icfirmnumber, icbranchcode, inproductcode, indebitupto, indrnetavailmargin, increditupto, incrnetavailmargin);
    oresult := '99Record Saved Successfully';
  ELSIF upper(icuact) = 'U' THEN
    UPDATE ldbo.tblbranchclientlimit SET ndebitupto = indebitupto, ndrnetavailablemargin = indrnetavailmargin,
           ncreditupto = increditupto, ncrnetavailablemargin = incrnetavailmargin
     WHERE cfirmnumber = icfirmnumber AND cbranchcode = icbranchcode AND nproductcode = inproductcode;
    oresult := '99Record Updated Successfully';
  ELSIF upper(icuact) = 'D' THEN
    DELETE FROM ldbo.tblbranchclientlimit WHERE cfirmnumber = icfirmnumber AND cbranchcode = icbranchcode AND nproductcode = inproductcode;
    oresult := '99Record Deleted Successfully';
  ELSE
    oresult := '98Error: unknown mode ' || coalesce(icuact, '');
  END IF;
END $$;

-- Back office terminal master (FrmLdBackOfficeTerminal): a terminal's codes for each firm given (a list, each
-- firm followed by a comma). The screen reads the message after "99~".
INSERT INTO zensatro.tblproduct (cfirmnumber, nproductcode, cproductdescription) SELECT '1', 1, 'EQUITY' WHERE NOT EXISTS (SELECT 1 FROM zensatro.tblproduct WHERE cfirmnumber = '1' AND nproductcode = 1);

CREATE PROCEDURE zensatro.sp_ldterminalparameters(OUT oresult varchar, IN mcuact varchar, IN icfirmnumber varchar, IN icexchcode varchar,
  IN icterminalnumber varchar, IN icinternetterminal varchar, IN icincludeexclude varchar, IN icincexclcode varchar,
  IN icclientocode varchar, IN icdelcharincode varchar, IN icdelcharappearance varchar, IN icdelcode varchar,
  IN icparticularproduct varchar, IN inproductcode varchar, IN inleftcharacters varchar, IN inrightcharacters varchar,
  IN icblankocode varchar)
LANGUAGE plpgsql AS $$
DECLARE f varchar;
BEGIN
  FOREACH f IN ARRAY string_to_array(trim(BOTH ',' FROM icfirmnumber), ',') LOOP
    f := trim(f);
    CONTINUE WHEN f = '';
    IF upper(mcuact) IN ('I', 'U') THEN
      IF upper(mcuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.termin WHERE firmnumber = f AND termin = icterminalnumber) THEN
        oresult := '98~Terminal ' || icterminalnumber || ' already exists for firm ' || f; RETURN;
      END IF;
      DELETE FROM zensatro.termin WHERE firmnumber = f AND termin = icterminalnumber;
      INSERT INTO zensatro.termin (firmnumber, exchange, termin, nproductcode, clientocode, inccode, delocode, blankocode,
                                   charincode, charwhere, leftchars, rightchars, cinternetterminal)
      VALUES (f, icexchcode, icterminalnumber, nullif(trim(inproductcode), '')::numeric, nullif(trim(icclientocode), ''),
              icincexclcode, icdelcode, nullif(trim(icblankocode), ''), icdelcharincode, icdelcharappearance,
              nullif(trim(inleftcharacters), '')::numeric, nullif(trim(inrightcharacters), '')::numeric, icinternetterminal);
    ELSIF upper(mcuact) = 'D' THEN
      DELETE FROM zensatro.termin WHERE firmnumber = f AND termin = icterminalnumber;
    ELSE
      oresult := '98~Error: unknown mode ' || coalesce(mcuact, ''); RETURN;
    END IF;
  END LOOP;
  oresult := CASE upper(mcuact) WHEN 'I' THEN '99~Record Saved Successfully'
                                WHEN 'U' THEN '99~Record Updated Successfully'
                                ELSE '99~Record Deleted Successfully' END;
END $$;

-- The back office's client accounts (own code and account name) and product list, which the back office
-- terminal screen checks its client codes and products against.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct) VALUES ('1', 'Inhouse', 'C0001', 'JOBBING ACCOUNT'), ('1', 'Inhouse', 'D0001', 'DELIVERY ACCOUNT'),
                                   ('1', 'Inhouse', 'PRO01', 'PRO ACCOUNT');
CREATE TABLE ldbo.tblproductinformation (cfirmnumber varchar(10), nproductcode numeric, cproductdescription varchar(100));
INSERT INTO ldbo.tblproductinformation VALUES ('1', 1, 'EQUITY');

-- CTCL terminal activation (FrmLDCTCLTerminal): one CTCL id's details for each firm given (a list, each firm
-- followed by a comma); dates come as dd-Mon-yyyy text.
CREATE PROCEDURE zensatro.sp_ldctclterminal(OUT oresult varchar, IN icfirmnumber varchar, IN icuseraction varchar, IN icexchcode varchar,
  IN icmarketsegment varchar, IN icvsatleasedlineid varchar, IN icuserid varchar, IN icctcladdress1 varchar, IN icctcladdress2 varchar,
  IN icctcladdress3 varchar, IN icctclcity varchar, IN inctclpincode varchar, IN icstate varchar, IN ictelephoneno1 varchar,
  IN icfaxnumber varchar, IN icemailid varchar, IN iccontactperson varchar, IN icdesignation varchar, IN icconnectivitymode varchar,
  IN icapprovedpersonusingctcl varchar, IN icfathername varchar, IN iddateofbirth varchar, IN icresidentialaddress1 varchar,
  IN icresidentialaddress2 varchar, IN icresidentialaddress3 varchar, IN icresidentialaddress4 varchar, IN inresidentialpincode varchar,
  IN icpermanentaddress1 varchar, IN icpermanentaddress2 varchar, IN icpermanentaddress3 varchar, IN icpermanentaddress4 varchar,
  IN inpermanentpincode varchar, IN ictradingmemberrelation varchar, IN icctclidnoalloted varchar, IN idctclidallotementdate varchar,
  IN idctcliddisabledate varchar, IN icnatureofpayment varchar, IN icctclidstatus varchar, IN icncfmregistration varchar,
  IN idncfmvalidupto varchar, IN icctclidpurpose varchar, IN icnameofsubbroker varchar, IN icsubbrokersebiregno varchar,
  IN icauthorisedpersonname varchar, IN icmapindetails varchar)
LANGUAGE plpgsql AS $$
DECLARE f varchar;
BEGIN
  FOREACH f IN ARRAY string_to_array(trim(BOTH ',' FROM icfirmnumber), ',') LOOP
    f := trim(f);
    CONTINUE WHEN f = '';
    IF upper(icuseraction) = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblctclactivation WHERE cfirmnumber = f AND cctclidnoalloted = icctclidnoalloted) THEN
      oresult := '98CTCL Id ' || icctclidnoalloted || ' already exists for firm ' || f; RETURN;
    END IF;
    DELETE FROM zensatro.tblctclactivation WHERE cfirmnumber = f AND cctclidnoalloted = icctclidnoalloted;
    IF upper(icuseraction) IN ('I', 'U') THEN
      INSERT INTO zensatro.tblctclactivation (cfirmnumber, cctclidnoalloted, cexchcode, cmarketsegment, cvsatleasedlineid, cuserid,
        cctcladdress1, cctcladdress2, cctcladdress3, cctclcity, nctclpincode, cstate, ctelephoneno1, cfaxnumber, cemailid,
        ccontactperson, cdesignation, cconnectivitymode, capprovedpersonusingctcl, cfathername, ddateofbirth,
        cresidentialaddress1, cresidentialaddress2, cresidentialaddress3, cresidentialaddress4, nresidentialpincode,
        cpermanentaddress1, cpermanentaddress2, cpermanentaddress3, cpermanentaddress4, npermanentpincode,
        ctradingmemberrelation, dctclidallotementdate, dctcliddisabledate, cnatureofpayment, cctclidstatus, cncfmregistration,
        dncfmvalidupto, cctclidpurpose, cnameofsubbroker, csubbrokersebiregno, cauthorisedpersonname, cmapindetails, csuccessflag)
      VALUES (f, icctclidnoalloted, icexchcode, icmarketsegment, icvsatleasedlineid, icuserid,
        icctcladdress1, icctcladdress2, icctcladdress3, icctclcity, nullif(inctclpincode, '')::numeric, icstate, ictelephoneno1,
        icfaxnumber, icemailid, iccontactperson, icdesignation, icconnectivitymode, icapprovedpersonusingctcl, icfathername,
        to_date(nullif(iddateofbirth, ''), 'DD-Mon-YYYY'), icresidentialaddress1, icresidentialaddress2, icresidentialaddress3,
        icresidentialaddress4, nullif(inresidentialpincode, '')::numeric, icpermanentaddress1, icpermanentaddress2,
        icpermanentaddress3, icpermanentaddress4, nullif(inpermanentpincode, '')::numeric, ictradingmemberrelation,
        to_date(nullif(idctclidallotementdate, ''), 'DD-Mon-YYYY'), to_date(nullif(idctcliddisabledate, ''), 'DD-Mon-YYYY'),
        icnatureofpayment, icctclidstatus, icncfmregistration, to_date(nullif(idncfmvalidupto, ''), 'DD-Mon-YYYY'),
        icctclidpurpose, icnameofsubbroker, icsubbrokersebiregno, icauthorisedpersonname, icmapindetails, 'Y');
    ELSIF upper(icuseraction) <> 'D' THEN
      oresult := '98Error: unknown mode ' || coalesce(icuseraction, ''); RETURN;
    END IF;
  END LOOP;
  oresult := CASE upper(icuseraction) WHEN 'I' THEN '99Record Saved Successfully'
                                      WHEN 'U' THEN '99Record Updated Successfully'
                                      ELSE '99Record Deleted Successfully' END;
END $$;

-- L&D branch master (frmLDBranchmaster): the branch of a firm in the back office's BRANCHHO; dates come as
-- dd/mm/yyyy text, an empty one as NULL.
CREATE PROCEDURE zensatro.sp_ldbranch(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar, IN icbranchcode varchar,
  IN icbranchname varchar, IN icbranchaddress1 varchar, IN icbranchaddress2 varchar, IN icbranchaddress3 varchar,
  IN icdefaultcode varchar, IN icemail varchar, IN icftpdir varchar, IN icauthsign1 varchar, IN icauthsign2 varchar,
  IN icctclbranch varchar, IN icctcldealer varchar, IN icrocode varchar, IN ichdfcprintlocation varchar,
  IN icutiprintlocation varchar, IN icscbprintlocation varchar, IN iccitiprintlocation varchar, IN iciciciprintlocation varchar,
  IN icidbiprintlocation varchar, IN icbranchactive varchar, IN ictelephone varchar, IN icbranchtype varchar,
  IN iccontactperson varchar, IN idopendate varchar, IN idclosedate varchar, IN icmobile varchar, IN icipaddress varchar,
  IN icsavetocdsl varchar, IN icdpid varchar, IN icsavetonsdl varchar, IN icyesprintlocation varchar, IN icbranchsubtype varchar,
  IN icservicebranch varchar, IN icfofrontcode varchar, IN iccurfrontcode varchar, IN icprintbranch varchar,
  IN iccommonbranch varchar, IN innoofcopies numeric, IN inbranchpincode numeric, IN icbranchcity varchar,
  IN icbranchstate varchar, IN icbranchcountry varchar, IN icpanno varchar, IN icapregistrationno varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM ldbo.branchho WHERE firmnumber = icfirmnumber AND branchcode = icbranchcode;
  IF upper(icuact) = 'D' THEN
    oresult := '99Record Deleted Successfully'; RETURN;
  ELSIF upper(icuact) NOT IN ('I', 'U') THEN
    oresult := '98Error: unknown mode ' || coalesce(icuact, ''); RETURN;
  END IF;
  INSERT INTO ldbo.branchho (firmnumber, branchcode, branchname, address1, address2, address3, defaultcode, email, ftpdir,
    authsign1, authsign2, ctclbranchcode, ctcldealercode, crocode, chdfcprintlocation, cutiprintlocation, cscbprintlocation,
    ccitiprintlocation, ciciciprintlocation, cidbiprintlocation, active, tel1, branchtype, contactperson, opendate, closedate,
    cmobileno, cctclipaddress, cyesbankprintlocation, csubbranchtype, cservicebranch, cfofrontcode, ccurfrontcode, cprintbranch,
    nnoofcopies, npincode, ccity, cstate, ccountry, cpanno, capregistrationno)
  VALUES (icfirmnumber, icbranchcode, icbranchname, icbranchaddress1, icbranchaddress2, icbranchaddress3, icdefaultcode, icemail,
    icftpdir, icauthsign1, icauthsign2, icctclbranch, icctcldealer, icrocode, ichdfcprintlocation, icutiprintlocation,
    icscbprintlocation, iccitiprintlocation, iciciciprintlocation, icidbiprintlocation, icbranchactive, ictelephone, icbranchtype,
    iccontactperson, to_date(nullif(trim(idopendate), ''), 'DD/MM/YYYY'), to_date(nullif(trim(idclosedate), ''), 'DD/MM/YYYY'),
    icmobile, icipaddress, icyesprintlocation, icbranchsubtype, icservicebranch, icfofrontcode, iccurfrontcode, icprintbranch,
    innoofcopies, inbranchpincode, icbranchcity, icbranchstate, icbranchcountry, icpanno, icapregistrationno);
  oresult := CASE upper(icuact) WHEN 'I' THEN '99Record Saved Successfully' ELSE '99Record Updated Successfully' END;
END $$;

-- CTCL terminal master (FrmLDGCTCLTerminalMast): a CTCL terminal of each firm given (a list, each firm followed by
-- a comma), the client codes it replaces and its product. The screen reads the message after "99~".
CREATE TABLE zensatro.tblctclterminal (
  cfirmnumber varchar(10), cfinancialyear varchar(4), cexchange varchar(10), cterminal varchar(20), cclientcode varchar(20),
  creplacecode varchar(20), nproductcode numeric, cctclterminalid varchar(30),
  PRIMARY KEY (cfirmnumber, cterminal));

CREATE PROCEDURE zensatro.sp_genctclterminal(OUT oresult varchar, IN icfirmnumber varchar, IN icmuact varchar, IN icfinancialyear varchar,
  IN icexchange varchar, IN icterminal varchar, IN icclientcode varchar, IN icreplacecode varchar, IN inproductcode numeric,
  IN icctclterminalid varchar)
LANGUAGE plpgsql AS $$
DECLARE f varchar;
BEGIN
  FOREACH f IN ARRAY string_to_array(trim(BOTH ',' FROM icfirmnumber), ',') LOOP
    f := trim(f);
    CONTINUE WHEN f = '';
    IF upper(icmuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblctclterminal WHERE cfirmnumber = f AND cterminal = icterminal) THEN
      oresult := '98~Terminal ' || icterminal || ' already exists for firm ' || f; RETURN;
    END IF;
    DELETE FROM zensatro.tblctclterminal WHERE cfirmnumber = f AND cterminal = icterminal;
    IF upper(icmuact) IN ('I', 'U') THEN
      INSERT INTO zensatro.tblctclterminal VALUES (f, icfinancialyear, icexchange, icterminal, icclientcode, icreplacecode,
                                                   inproductcode, icctclterminalid);
    ELSIF upper(icmuact) <> 'D' THEN
      oresult := '98~Error: unknown mode ' || coalesce(icmuact, ''); RETURN;
    END IF;
  END LOOP;
  oresult := CASE upper(icmuact) WHEN 'I' THEN '99~Record Saved Successfully'
                                 WHEN 'U' THEN '99~Record Updated Successfully'
                                 ELSE '99~Record Deleted Successfully' END;
END $$;

-- Branch activation (frmBranchActivation): an operator's login through the internet client (its branch, Y/N, sub-HO,
-- login type), and what the operator may see: the branches, the brokerage codes and the dummy clients (profiles) of
-- the three files the screen writes, or for the code-mapping login types (introducer, dealer, ...) their own codes.
CREATE TABLE zensatro.tblccminternetuser (
  coperator varchar(100) PRIMARY KEY, cbranchcode varchar(20), callowccmlogin varchar(1), nsubsho numeric(1),
  clogintype varchar(20), cpassword varchar(100));
CREATE TABLE zensatro.tblccmieuserprofile (coperator varchar(100), cclientcode varchar(20), naccounttype numeric, callowprofile varchar(1));
ALTER TABLE zensatro.tblccmieother ADD COLUMN clogintype varchar(20);

-- The back office's brokerage masters, whose codes branch activation lists for the ticked firms.
CREATE TABLE ldbo.jobmast (firmnumber varchar(10), brokcode varchar(20), ncontractbrok numeric, cminbothside varchar(1));
CREATE TABLE ldbo.delmast (firmnumber varchar(10), brokcode varchar(20));
CREATE TABLE ldbo.turnoverbrokmast (firmnumber varchar(10), brokcode varchar(20));
CREATE TABLE ldbo.tblcarryforwardbrokmaster (cfirmnumber varchar(10), cbrokcode varchar(20));
CREATE TABLE ldbo.tblclientchargesmaster (cfirmnumber varchar(10), cchargecode varchar(20));
INSERT INTO ldbo.jobmast (firmnumber, brokcode) VALUES ('1', 'JOB01');
INSERT INTO ldbo.delmast (firmnumber, brokcode) VALUES ('1', 'DEL01');

-- A branch user whose logins branch activation sets.
INSERT INTO zensatro.tbluserlevel (coperator, cuserlevel) VALUES ('BRANCHUSER', 'U');

-- The screen sends the operator, branch and flags, and the names of its files (each line's fields end in "|", a
-- "||||" line ends each file) that it put into the import folder icfiledirectory; read as the other procedures
-- read theirs (read_import_file, db/121), each line's fields split at "|". The operator's rows are replaced by
-- the files' rows; check boxes come as 1/0 and are kept as Y/N, as the screen reads them back.
CREATE PROCEDURE zensatro.sp_branchactivation(OUT oresult varchar, IN icuact varchar, IN icoperator varchar, IN icbranchcode varchar,
  IN icallowlogin varchar, IN icsubbranch varchar, IN icpassword varchar, IN icfilename varchar, IN icusrbrokfile varchar,
  IN icusrdummyprofile varchar, IN icfiledirectory varchar, IN iclogintype varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lcop varchar := upper(trim(icoperator));
  lctype varchar := upper(trim(iclogintype));
  f text[];
BEGIN
  IF coalesce(lcop, '') = '' THEN oresult := '98Operator Name cannot be Empty'; RETURN; END IF;
  IF upper(icuact) <> 'I' THEN oresult := '98Error: unknown mode ' || coalesce(icuact, ''); RETURN; END IF;
  DELETE FROM zensatro.tblccminternetuser WHERE upper(coperator) = lcop;
  INSERT INTO zensatro.tblccminternetuser (coperator, cbranchcode, callowccmlogin, nsubsho, clogintype, cpassword)
  VALUES (lcop, trim(icbranchcode), icallowlogin, CASE WHEN icsubbranch = 'Y' THEN 1 ELSE 0 END, lctype, nullif(trim(icpassword), ''));
  IF lctype IN ('INTRODUCER', 'TEAMLEADER', 'DEALER', 'FAMILY', 'SUB-FAMILY', 'RM') THEN
    DELETE FROM zensatro.tblccmieother WHERE upper(coperator) = lcop AND clogintype = lctype;
    FOR f IN SELECT string_to_array(array_to_string(r, ','), '|') FROM zensatro.read_import_file(icfiledirectory, icfilename) r LOOP
      CONTINUE WHEN trim(f[1]) = '';
      INSERT INTO zensatro.tblccmieother (coperator, cowncode, callowlogin, clogintype) VALUES (lcop, trim(f[1]), trim(f[3]), lctype);
    END LOOP;
  ELSE
    DELETE FROM zensatro.tblccmiesubbranch WHERE upper(coperator) = lcop;
    FOR f IN SELECT string_to_array(array_to_string(r, ','), '|') FROM zensatro.read_import_file(icfiledirectory, icfilename) r LOOP
      CONTINUE WHEN trim(f[1]) = '';
      INSERT INTO zensatro.tblccmiesubbranch (coperator, cbranchcode, callowdplogin) VALUES (lcop, trim(f[1]), trim(f[3]));
    END LOOP;
    DELETE FROM zensatro.tblccmieuserbrok WHERE upper(coperator) = lcop;
    FOR f IN SELECT string_to_array(array_to_string(r, ','), '|') FROM zensatro.read_import_file(icfiledirectory, icusrbrokfile) r LOOP
      CONTINUE WHEN trim(f[1]) = '';
      INSERT INTO zensatro.tblccmieuserbrok (coperator, cfirmnumber, cbrokstring, cbrokcode, callowbrok)
      VALUES (lcop, trim(f[1]), trim(f[2]), trim(f[3]), CASE WHEN trim(f[4]) = '1' THEN 'Y' ELSE 'N' END);
    END LOOP;
    DELETE FROM zensatro.tblccmieuserprofile WHERE upper(coperator) = lcop;
    FOR f IN SELECT string_to_array(array_to_string(r, ','), '|') FROM zensatro.read_import_file(icfiledirectory, icusrdummyprofile) r LOOP
      CONTINUE WHEN trim(f[1]) = '';
      INSERT INTO zensatro.tblccmieuserprofile (coperator, cclientcode, naccounttype, callowprofile)
      VALUES (lcop, trim(f[1]), nullif(trim(f[2]), '')::numeric, CASE WHEN trim(f[3]) = '1' THEN 'Y' ELSE 'N' END);
    END LOOP;
  END IF;
  oresult := '99Branch Activation Saved Successfully';
END $$;

-- Common branch master (frmCommonBranchmaster): the depositories' companies (DP ids) and branches its look-ups and
-- checks read over their links; the CDSL company row is the one db/120 (other masters) gives Profile Setting.
CREATE TABLE dpcdsl.tblbranchmaster (nfirmnumber numeric, cbranchcode varchar(20), cbranchname varchar(100));
INSERT INTO dpcdsl.tblbranchmaster VALUES (1, 'CDSLHO', 'CDSL HEAD OFFICE');
CREATE TABLE dpnsdl.tblcompanymaster (cdpid varchar(10), nfirmnumber numeric);
INSERT INTO dpnsdl.tblcompanymaster VALUES ('IN300001', 1);
CREATE TABLE dpnsdl.tblbranchmaster (nfirmnumber numeric, cbranchcode varchar(20), cbranchname varchar(100));
INSERT INTO dpnsdl.tblbranchmaster VALUES (1, 'NSDLHO', 'NSDL HEAD OFFICE');

-- Adds (I), changes (U) or deletes (D) a common branch: its LD firm and branch and its CDSL and NSDL DP ids and
-- branches. A back office whose connection flag is Y must hold the branch code given for it.
CREATE PROCEDURE zensatro.sp_commonbrmast(OUT oresult varchar, IN infirmnumber numeric, IN icuact varchar, IN iccommonbrcode varchar,
  IN icldbrcode varchar, IN iccdslbrcode varchar, IN icnsdlbrcode varchar, IN icldfirmcode varchar, IN incdsldpid numeric,
  IN innsdlfirmnumber numeric, IN icnsdldpid varchar, IN icldconnection varchar, IN iccdslconnection varchar, IN icnsdlconnection varchar)
LANGUAGE plpgsql AS $$
DECLARE lccode varchar := trim(iccommonbrcode);
BEGIN
  IF coalesce(lccode, '') = '' THEN oresult := '98Code Cannot be Left Blank'; RETURN; END IF;
  IF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblcommonbrmast WHERE ccommonbranchcode = lccode;
    oresult := '99Record Deleted Successfully'; RETURN;
  ELSIF upper(icuact) NOT IN ('I', 'U') THEN
    oresult := '98Error: unknown mode ' || coalesce(icuact, ''); RETURN;
  END IF;
  IF upper(icuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblcommonbrmast WHERE ccommonbranchcode = lccode) THEN
    oresult := '98Common Branch Code ' || lccode || ' already exists'; RETURN;
  END IF;
  IF icldconnection = 'Y' AND trim(icldbrcode) <> ''
     AND NOT EXISTS (SELECT 1 FROM ldbo.branchho WHERE firmnumber = icldfirmcode AND branchcode = trim(icldbrcode)) THEN
    oresult := '98LD Branch ' || trim(icldbrcode) || ' does not exist'; RETURN;
  END IF;
  IF iccdslconnection = 'Y' AND trim(iccdslbrcode) <> ''
     AND NOT EXISTS (SELECT 1 FROM dpcdsl.tblbranchmaster WHERE cbranchcode = trim(iccdslbrcode)) THEN
    oresult := '98CDSL Branch ' || trim(iccdslbrcode) || ' does not exist'; RETURN;
  END IF;
  IF icnsdlconnection = 'Y' AND trim(icnsdlbrcode) <> ''
     AND NOT EXISTS (SELECT 1 FROM dpnsdl.tblbranchmaster WHERE cbranchcode = trim(icnsdlbrcode)) THEN
    oresult := '98NSDL Branch ' || trim(icnsdlbrcode) || ' does not exist'; RETURN;
  END IF;
  DELETE FROM zensatro.tblcommonbrmast WHERE ccommonbranchcode = lccode;
  INSERT INTO zensatro.tblcommonbrmast (ccommonbranchcode, cfirmname, cldfirmcode, cldbranchcode, ncdsldpid, ccdslbranchcode,
                                        cnsdldpid, cnsdlbranchcode)
  VALUES (lccode, (SELECT cfirmname FROM ldbo.tblfirmcreation WHERE cuserfirmcode = icldfirmcode LIMIT 1), icldfirmcode,
          trim(icldbrcode), incdsldpid, trim(iccdslbrcode), trim(icnsdldpid), trim(icnsdlbrcode));
  oresult := CASE upper(icuact) WHEN 'I' THEN '99Record Saved Successfully' ELSE '99Record Updated Successfully' END;
END $$;
