-- NORBENO (IDBI) masters: the tables the
-- screens read and the procedures their Save and Delete call (ZENSATRO.SP_IDBI...). Each procedure takes
-- the screen's arguments in the screen's order: the result text first (OUT: "99" and a message when done,
-- "98Error..." with the reason otherwise), then the mode ("I" add, "U" edit, "D" delete) and the fields.
-- The region and the profile stand under two names in the screens' SQL (tblidbiregion and tblNORBENORegion,
-- tblidbiprofile and tblNorbenoProfile): one table each, the other name a view of it.

CREATE TABLE zensatro.tblnorbenoagentcatg (
  cagentcatgcode varchar(10) PRIMARY KEY,
  cagentcatgname varchar(100) NOT NULL,
  cagentcatgremark varchar(100));

CREATE VIEW zensatro.tblidbiagentcatg AS SELECT cagentcatgcode, cagentcatgname, cagentcatgremark FROM zensatro.tblnorbenoagentcatg;

CREATE TABLE zensatro.tblidbibank (
  cbankcode varchar(10) PRIMARY KEY,
  cbankname varchar(50) NOT NULL);

CREATE TABLE zensatro.tblidbiregion (
  cregioncode varchar(10) PRIMARY KEY,
  cregionname varchar(50) NOT NULL);
CREATE VIEW zensatro.tblnorbenoregion AS SELECT cregioncode, cregionname FROM zensatro.tblidbiregion;

CREATE TABLE zensatro.tblnorbenocity (
  ccitycode varchar(5) PRIMARY KEY,
  ccityname varchar(20) NOT NULL,
  cregioncode varchar(10) NOT NULL REFERENCES zensatro.tblidbiregion);

CREATE TABLE zensatro.tblidbiprofile (
  cprofileid varchar(10) PRIMARY KEY,
  cprofilename varchar(50) NOT NULL,
  cremarks varchar(100));
CREATE VIEW zensatro.tblnorbenoprofile AS SELECT cprofileid, cprofilename, cremarks FROM zensatro.tblidbiprofile;

CREATE TABLE zensatro.tblnorbenostate (
  cstatecode varchar(5) PRIMARY KEY,
  cstatename varchar(50) NOT NULL);
-- The source branch master's look-ups name the city and the state tblidbicity and tblidbistate.
CREATE VIEW zensatro.tblidbicity AS SELECT ccitycode, ccityname, cregioncode FROM zensatro.tblnorbenocity;
CREATE VIEW zensatro.tblidbistate AS SELECT cstatecode, cstatename FROM zensatro.tblnorbenostate;

CREATE TABLE zensatro.tblidbisourcebr (
  csbrcode varchar(10) PRIMARY KEY,
  csbrname varchar(50) NOT NULL,
  cregioncode varchar(10), ccitycode varchar(5),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), ccontactperson varchar(50));

-- Add, change or delete the row of p_table whose key p_keycol is p_key; p_cols and p_vals are the other columns.
CREATE FUNCTION zensatro.save_idbi_master(p_table text, p_keycol text, p_uact varchar, p_key varchar,
                                          p_cols text[], p_vals text[]) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  IF coalesce(p_key, '') = '' THEN RETURN '98Error: the code is empty'; END IF;
  EXECUTE format('SELECT count(*) FROM zensatro.%I WHERE %I = $1', p_table, p_keycol) INTO n USING p_key;
  IF upper(p_uact) = 'I' THEN
    IF n > 0 THEN RETURN '98Error: the code ' || p_key || ' already exists'; END IF;
    EXECUTE format('INSERT INTO zensatro.%I (%I, %s) SELECT $1, %s', p_table, p_keycol,
                   (SELECT string_agg(quote_ident(c), ', ') FROM unnest(p_cols) c),
                   (SELECT string_agg(format('$2[%s]', i), ', ') FROM generate_subscripts(p_cols, 1) i))
      USING p_key, p_vals;
    RETURN '99Record Saved Successfully';
  END IF;
  IF n = 0 THEN RETURN '98Error: the code ' || p_key || ' does not exist'; END IF;
  IF upper(p_uact) = 'U' THEN
    EXECUTE format('UPDATE zensatro.%I SET %s WHERE %I = $1', p_table,
                   (SELECT string_agg(format('%I = $2[%s]', p_cols[i], i), ', ') FROM generate_subscripts(p_cols, 1) i),
                   p_keycol) USING p_key, p_vals;
    RETURN '99Record Updated Successfully';
  ELSIF upper(p_uact) = 'D' THEN
    EXECUTE format('DELETE FROM zensatro.%I WHERE %I = $1', p_table, p_keycol) USING p_key;
    RETURN '99Record Deleted Successfully';
  END IF;
  RETURN '98Error: unknown mode ' || coalesce(p_uact, '');
END $$;

CREATE PROCEDURE zensatro.sp_idbiagcatmast(OUT oresult varchar, IN iuact varchar, IN icagentcatgcode varchar,
  IN icagentcatgname varchar, IN icagentcatgremark varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblnorbenoagentcatg', 'cagentcatgcode', iuact, trim(icagentcatgcode),
    ARRAY['cagentcatgname', 'cagentcatgremark'], ARRAY[trim(icagentcatgname), trim(icagentcatgremark)]);
END $$;

CREATE PROCEDURE zensatro.sp_idbibankmast(OUT oresult varchar, IN iuact varchar, IN icbankcode varchar, IN icbankname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbibank', 'cbankcode', iuact, trim(icbankcode),
    ARRAY['cbankname'], ARRAY[trim(icbankname)]);
END $$;

CREATE PROCEDURE zensatro.sp_idbicitymast(OUT oresult varchar, IN iuact varchar, IN iccitycode varchar,
  IN iccityname varchar, IN icregioncode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(iuact) IN ('I', 'U') AND NOT EXISTS (SELECT 1 FROM zensatro.tblidbiregion WHERE cregioncode = trim(icregioncode)) THEN
    oresult := '98Error: the region ' || coalesce(icregioncode, '') || ' does not exist';
    RETURN;
  END IF;
  oresult := zensatro.save_idbi_master('tblnorbenocity', 'ccitycode', iuact, trim(iccitycode),
    ARRAY['ccityname', 'cregioncode'], ARRAY[trim(iccityname), trim(icregioncode)]);
END $$;

CREATE PROCEDURE zensatro.sp_idbiprofilemast(OUT oresult varchar, IN iuact varchar, IN icprofileid varchar,
  IN icprofilename varchar, IN icremarks varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbiprofile', 'cprofileid', iuact, trim(icprofileid),
    ARRAY['cprofilename', 'cremarks'], ARRAY[trim(icprofilename), trim(icremarks)]);
END $$;

CREATE PROCEDURE zensatro.sp_idbistatemast(OUT oresult varchar, IN iuact varchar, IN icstatecode varchar, IN icstatename varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblnorbenostate', 'cstatecode', iuact, trim(icstatecode),
    ARRAY['cstatename'], ARRAY[trim(icstatename)]);
END $$;

CREATE PROCEDURE zensatro.sp_idbisourcebrmast(OUT oresult varchar, IN iuact varchar, IN icsbrcode varchar, IN icsbrname varchar,
  IN icregioncode varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar,
  IN icstate varchar, IN icpin varchar, IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar,
  IN iccontactperson varchar, IN iccitycode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbisourcebr', 'csbrcode', iuact, trim(icsbrcode),
    ARRAY['csbrname', 'cregioncode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate', 'cpin', 'ccountry',
          'cphonenumber', 'cfaxnumber', 'ccontactperson', 'ccitycode'],
    ARRAY[trim(icsbrname), trim(icregioncode), trim(icaddress1), trim(icaddress2), trim(icaddress3), trim(iccity),
          trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber), trim(icfaxnumber), trim(iccontactperson),
          trim(iccitycode)]);
END $$;

CREATE TABLE zensatro.tblidbidst (
  cdstcode varchar(10) PRIMARY KEY,
  cdstname varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10), ccitycode varchar(5),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50));

CREATE PROCEDURE zensatro.sp_idbidst(OUT oresult varchar, IN iuact varchar, IN icdstcode varchar, IN icdstname varchar,
  IN icbranchcode varchar, IN icregioncode varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar,
  IN iccity varchar, IN icstate varchar, IN icpin varchar, IN iccountry varchar, IN icphonenumber varchar,
  IN icfaxnumber varchar, IN icmobilenumber varchar, IN icsendsms varchar, IN icemailaddress varchar,
  IN iccontactperson varchar, IN iccitycode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbidst', 'cdstcode', iuact, trim(icdstcode),
    ARRAY['cdstname', 'cbranchcode', 'cregioncode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate', 'cpin',
          'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms', 'cemailaddress', 'ccontactperson', 'ccitycode'],
    ARRAY[trim(icdstname), trim(icbranchcode), trim(icregioncode), trim(icaddress1), trim(icaddress2), trim(icaddress3),
          trim(iccity), trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber), trim(icfaxnumber),
          trim(icmobilenumber), trim(icsendsms), trim(icemailaddress), trim(iccontactperson), trim(iccitycode)]);
END $$;

CREATE TABLE zensatro.tblidbiteamleaderdst (
  cteamleaderdstcode varchar(10) PRIMARY KEY,
  cteamleaderdstname varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10), ccitycode varchar(5),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50), cagentcatg varchar(10), cpan varchar(10),
  cbankname varchar(50), cbankbranchname varchar(50), cbankaccountno varchar(30), cbankmicrcode varchar(15),
  cemployee varchar(1));

CREATE PROCEDURE zensatro.sp_idbiteamleaderdstmast(OUT oresult varchar, IN iuact varchar, IN icteamleaderagentcode varchar,
  IN icteamleaderagentname varchar, IN icbranchcode varchar, IN icregioncode varchar, IN icaddress1 varchar,
  IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar, IN icstate varchar, IN icpin varchar,
  IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar, IN icmobilenumber varchar,
  IN icsendsms varchar, IN icemailaddress varchar, IN iccontactperson varchar, IN iccitycode varchar,
  IN icagentcatg varchar, IN icpan varchar, IN icbankname varchar, IN icbankbranchname varchar,
  IN icbankaccountno varchar, IN icbankmicrcode varchar, IN icemployee varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbiteamleaderdst', 'cteamleaderdstcode', iuact, trim(icteamleaderagentcode),
    ARRAY['cteamleaderdstname', 'cbranchcode', 'cregioncode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate',
          'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms', 'cemailaddress',
          'ccontactperson', 'ccitycode', 'cagentcatg', 'cpan', 'cbankname', 'cbankbranchname', 'cbankaccountno',
          'cbankmicrcode', 'cemployee'],
    ARRAY[trim(icteamleaderagentname), trim(icbranchcode), trim(icregioncode), trim(icaddress1), trim(icaddress2),
          trim(icaddress3), trim(iccity), trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber),
          trim(icfaxnumber), trim(icmobilenumber), trim(icsendsms), trim(icemailaddress), trim(iccontactperson),
          trim(iccitycode), trim(icagentcatg), trim(icpan), trim(icbankname), trim(icbankbranchname),
          trim(icbankaccountno), trim(icbankmicrcode), trim(icemployee)]);
END $$;

CREATE TABLE zensatro.tblidbiicmsdst (
  cicmsdstcode varchar(10) PRIMARY KEY,
  cicmsdstname varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10), cteamleaderdstcode varchar(10), ccitycode varchar(5),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50), cagentcatg varchar(10), cpan varchar(10),
  cbankname varchar(50), cbankbranchname varchar(50), cbankaccountno varchar(30), cbankmicrcode varchar(15),
  cemployee varchar(1));

CREATE PROCEDURE zensatro.sp_idbiicmsdstmast(OUT oresult varchar, IN iuact varchar, IN icicmsdstcode varchar,
  IN icicmsdstname varchar, IN icbranchcode varchar, IN icregioncode varchar, IN icteamleaderdstcode varchar,
  IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar, IN icstate varchar,
  IN icpin varchar, IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar, IN icmobilenumber varchar,
  IN icsendsms varchar, IN icemailaddress varchar, IN iccontactperson varchar, IN iccitycode varchar,
  IN icagentcatg varchar, IN icpan varchar, IN icbankname varchar, IN icbankbranchname varchar,
  IN icbankaccountno varchar, IN icbankmicrcode varchar, IN icemployee varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbiicmsdst', 'cicmsdstcode', iuact, trim(icicmsdstcode),
    ARRAY['cicmsdstname', 'cbranchcode', 'cregioncode', 'cteamleaderdstcode', 'caddress1', 'caddress2', 'caddress3',
          'ccity', 'cstate', 'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms',
          'cemailaddress', 'ccontactperson', 'ccitycode', 'cagentcatg', 'cpan', 'cbankname', 'cbankbranchname',
          'cbankaccountno', 'cbankmicrcode', 'cemployee'],
    ARRAY[trim(icicmsdstname), trim(icbranchcode), trim(icregioncode), trim(icteamleaderdstcode), trim(icaddress1),
          trim(icaddress2), trim(icaddress3), trim(iccity), trim(icstate), trim(icpin), trim(iccountry),
          trim(icphonenumber), trim(icfaxnumber), trim(icmobilenumber), trim(icsendsms), trim(icemailaddress),
          trim(iccontactperson), trim(iccitycode), trim(icagentcatg), trim(icpan), trim(icbankname),
          trim(icbankbranchname), trim(icbankaccountno), trim(icbankmicrcode), trim(icemployee)]);
END $$;

-- The regions the city master's region look-up offers.
INSERT INTO zensatro.tblidbiregion (cregioncode, cregionname) VALUES ('NR', 'NORTH REGION'), ('WR', 'WEST REGION');
-- A city and a state for the source branch master's look-ups.
INSERT INTO zensatro.tblnorbenocity (ccitycode, ccityname, cregioncode) VALUES ('PNJ', 'PANAJI', 'WR');
INSERT INTO zensatro.tblnorbenostate (cstatecode, cstatename) VALUES ('GA', 'GOA');
-- A source branch and an agent category for the DST and team leader masters' look-ups.
INSERT INTO zensatro.tblnorbenoagentcatg (cagentcatgcode, cagentcatgname) VALUES ('RET', 'RETAIL');
INSERT INTO zensatro.tblidbisourcebr (csbrcode, csbrname, cregioncode, ccitycode) VALUES ('SBR', 'PANAJI', 'WR', 'PNJ');
-- A team leader DST for the ICMS DST master's look-up.
INSERT INTO zensatro.tblidbiteamleaderdst (cteamleaderdstcode, cteamleaderdstname, cbranchcode, cregioncode, ccitycode)
VALUES ('TLS', 'SEQUEIRA', 'SBR', 'WR', 'PNJ');

-- The franchisee, team leader agent and dealer masters; the dealer's look-ups read the first two.
CREATE TABLE zensatro.tblidbifranchisee (
  cfranchiseecode varchar(10) PRIMARY KEY,
  cfranchiseename varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50));

CREATE PROCEDURE zensatro.sp_idbifranchiseemast(OUT oresult varchar, IN iuact varchar, IN icfranchiseecode varchar,
  IN icfranchiseename varchar, IN icbranchcode varchar, IN icregioncode varchar, IN icaddress1 varchar,
  IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar, IN icstate varchar, IN icpin varchar,
  IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar, IN icmobilenumber varchar,
  IN icsendsms varchar, IN icemailaddress varchar, IN iccontactperson varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbifranchisee', 'cfranchiseecode', iuact, trim(icfranchiseecode),
    ARRAY['cfranchiseename', 'cbranchcode', 'cregioncode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate',
          'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms', 'cemailaddress', 'ccontactperson'],
    ARRAY[trim(icfranchiseename), trim(icbranchcode), trim(icregioncode), trim(icaddress1), trim(icaddress2),
          trim(icaddress3), trim(iccity), trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber),
          trim(icfaxnumber), trim(icmobilenumber), trim(icsendsms), trim(icemailaddress), trim(iccontactperson)]);
END $$;

CREATE TABLE zensatro.tblidbiteamleaderagent (
  cteamleaderagentcode varchar(10) PRIMARY KEY,
  cteamleaderagentname varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10), ccitycode varchar(5),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50), cagentcatg varchar(10), cpan varchar(10),
  cbankname varchar(50), cbankbranchname varchar(50), cbankaccountno varchar(30), cbankmicrcode varchar(15),
  cemployee varchar(1));

CREATE PROCEDURE zensatro.sp_idbiteamleaderagentmast(OUT oresult varchar, IN iuact varchar, IN icteamleaderagentcode varchar,
  IN icteamleaderagentname varchar, IN icbranchcode varchar, IN icregioncode varchar, IN icaddress1 varchar,
  IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar, IN icstate varchar, IN icpin varchar,
  IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar, IN icmobilenumber varchar,
  IN icsendsms varchar, IN icemailaddress varchar, IN iccontactperson varchar, IN iccitycode varchar,
  IN icagentcatg varchar, IN icpan varchar, IN icbankname varchar, IN icbankbranchname varchar,
  IN icbankaccountno varchar, IN icbankmicrcode varchar, IN icemployee varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbiteamleaderagent', 'cteamleaderagentcode', iuact, trim(icteamleaderagentcode),
    ARRAY['cteamleaderagentname', 'cbranchcode', 'cregioncode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate',
          'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms', 'cemailaddress',
          'ccontactperson', 'ccitycode', 'cagentcatg', 'cpan', 'cbankname', 'cbankbranchname', 'cbankaccountno',
          'cbankmicrcode', 'cemployee'],
    ARRAY[trim(icteamleaderagentname), trim(icbranchcode), trim(icregioncode), trim(icaddress1), trim(icaddress2),
          trim(icaddress3), trim(iccity), trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber),
          trim(icfaxnumber), trim(icmobilenumber), trim(icsendsms), trim(icemailaddress), trim(iccontactperson),
          trim(iccitycode), trim(icagentcatg), trim(icpan), trim(icbankname), trim(icbankbranchname),
          trim(icbankaccountno), trim(icbankmicrcode), trim(icemployee)]);
END $$;

CREATE TABLE zensatro.tblidbidealer (
  cdealercode varchar(10) PRIMARY KEY,
  cdealername varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10), cterminalid varchar(10), cfranchiseeid varchar(10),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50), cagentcatg varchar(10), cpan varchar(10),
  cbankname varchar(50), cbankbranchname varchar(50), cbankaccountno varchar(30), cbankmicrcode varchar(15),
  cemployee varchar(1));

-- The dealer screen names its city argument iiccity.
CREATE PROCEDURE zensatro.sp_idbidealermast(OUT oresult varchar, IN iuact varchar, IN icdealercode varchar,
  IN icdealername varchar, IN icbranchcode varchar, IN icregioncode varchar, IN icterminalid varchar,
  IN icfranchiseeid varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iiccity varchar,
  IN icstate varchar, IN icpin varchar, IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar,
  IN icmobilenumber varchar, IN icsendsms varchar, IN icemailaddress varchar, IN iccontactperson varchar,
  IN icagentcatg varchar, IN icpan varchar, IN icbankname varchar, IN icbankbranchname varchar,
  IN icbankaccountno varchar, IN icbankmicrcode varchar, IN icemployee varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbidealer', 'cdealercode', iuact, trim(icdealercode),
    ARRAY['cdealername', 'cbranchcode', 'cregioncode', 'cterminalid', 'cfranchiseeid', 'caddress1', 'caddress2',
          'caddress3', 'ccity', 'cstate', 'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms',
          'cemailaddress', 'ccontactperson', 'cagentcatg', 'cpan', 'cbankname', 'cbankbranchname', 'cbankaccountno',
          'cbankmicrcode', 'cemployee'],
    ARRAY[trim(icdealername), trim(icbranchcode), trim(icregioncode), trim(icterminalid), trim(icfranchiseeid),
          trim(icaddress1), trim(icaddress2), trim(icaddress3), trim(iiccity), trim(icstate), trim(icpin),
          trim(iccountry), trim(icphonenumber), trim(icfaxnumber), trim(icmobilenumber), trim(icsendsms),
          trim(icemailaddress), trim(iccontactperson), trim(icagentcatg), trim(icpan), trim(icbankname),
          trim(icbankbranchname), trim(icbankaccountno), trim(icbankmicrcode), trim(icemployee)]);
END $$;

-- A franchisee and a team leader agent for the dealer master's look-ups (the agent of an agent category, on which the team
-- leader agent master's export joins).
INSERT INTO zensatro.tblidbifranchisee (cfranchiseecode, cfranchiseename, cbranchcode, cregioncode)
VALUES ('FRS', 'SARDESAI', 'SBR', 'WR');
INSERT INTO zensatro.tblidbiteamleaderagent (cteamleaderagentcode, cteamleaderagentname, cbranchcode, cregioncode, ccitycode,
    cagentcatg)
VALUES ('TLA', 'ALMEIDA', 'SBR', 'WR', 'PNJ', 'RET');

CREATE TABLE zensatro.tblidbidsa (
  cdsacode varchar(10) PRIMARY KEY,
  cdsaname varchar(50) NOT NULL,
  cbranchcode varchar(10), cregioncode varchar(10),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50));

-- The DSA screen names its e-mail argument iicemailaddress.
CREATE PROCEDURE zensatro.sp_idbidsa(OUT oresult varchar, IN iuact varchar, IN icdsacode varchar, IN icdsaname varchar,
  IN icbranchcode varchar, IN icregioncode varchar, IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar,
  IN iccity varchar, IN icstate varchar, IN icpin varchar, IN iccountry varchar, IN icphonenumber varchar,
  IN icfaxnumber varchar, IN icmobilenumber varchar, IN icsendsms varchar, IN iicemailaddress varchar,
  IN iccontactperson varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbidsa', 'cdsacode', iuact, trim(icdsacode),
    ARRAY['cdsaname', 'cbranchcode', 'cregioncode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate', 'cpin',
          'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms', 'cemailaddress', 'ccontactperson'],
    ARRAY[trim(icdsaname), trim(icbranchcode), trim(icregioncode), trim(icaddress1), trim(icaddress2), trim(icaddress3),
          trim(iccity), trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber), trim(icfaxnumber),
          trim(icmobilenumber), trim(icsendsms), trim(iicemailaddress), trim(iccontactperson)]);
END $$;

-- The agent master: its Find names the table tblNORBENOAgent, a view of it.
CREATE TABLE zensatro.tblidbiagent (
  cagentcode varchar(10) PRIMARY KEY,
  cagentname varchar(50) NOT NULL,
  cregioncode varchar(10), ccitycode varchar(5), cbranchcode varchar(10), cteamleaderid varchar(10),
  cagentcatg varchar(10), cpan varchar(10),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), cmobilenumber varchar(30), csendsms varchar(1),
  cemailaddress varchar(100), ccontactperson varchar(50),
  cbankname varchar(50), cbankbranchname varchar(50), cbankaccountno varchar(30), cbankmicrcode varchar(15),
  cemployee varchar(1));
CREATE VIEW zensatro.tblnorbenoagent AS SELECT * FROM zensatro.tblidbiagent;

CREATE PROCEDURE zensatro.sp_idbiagentmast(OUT oresult varchar, IN iuact varchar, IN icagentcode varchar,
  IN icagentname varchar, IN icbranchcode varchar, IN icregioncode varchar, IN icteamleaderid varchar,
  IN icaddress1 varchar, IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar, IN icstate varchar,
  IN icpin varchar, IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar, IN icmobilenumber varchar,
  IN icsendsms varchar, IN icemailaddress varchar, IN iccontactperson varchar, IN iccitycode varchar,
  IN icagentcatg varchar, IN icpan varchar, IN icbankname varchar, IN icbankbranchname varchar,
  IN icbankaccountno varchar, IN icbankmicrcode varchar, IN icemployee varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbiagent', 'cagentcode', iuact, trim(icagentcode),
    ARRAY['cagentname', 'cbranchcode', 'cregioncode', 'cteamleaderid', 'caddress1', 'caddress2', 'caddress3', 'ccity',
          'cstate', 'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'cmobilenumber', 'csendsms', 'cemailaddress',
          'ccontactperson', 'ccitycode', 'cagentcatg', 'cpan', 'cbankname', 'cbankbranchname', 'cbankaccountno',
          'cbankmicrcode', 'cemployee'],
    ARRAY[trim(icagentname), trim(icbranchcode), trim(icregioncode), trim(icteamleaderid), trim(icaddress1),
          trim(icaddress2), trim(icaddress3), trim(iccity), trim(icstate), trim(icpin), trim(iccountry),
          trim(icphonenumber), trim(icfaxnumber), trim(icmobilenumber), trim(icsendsms), trim(icemailaddress),
          trim(iccontactperson), trim(iccitycode), trim(icagentcatg), trim(icpan), trim(icbankname),
          trim(icbankbranchname), trim(icbankaccountno), trim(icbankmicrcode), trim(icemployee)]);
END $$;

-- The source bank branch master: branches of the source banks (tblidbibank).
CREATE TABLE zensatro.tblidbisourcebkbr (
  csbkbrcode varchar(10) PRIMARY KEY,
  csbkbrname varchar(50) NOT NULL,
  cbankcode varchar(10), cregioncode varchar(10), ccitycode varchar(5),
  caddress1 varchar(100), caddress2 varchar(100), caddress3 varchar(100),
  ccity varchar(50), cstate varchar(50), cpin varchar(10), ccountry varchar(50),
  cphonenumber varchar(30), cfaxnumber varchar(30), ccontactperson varchar(50));

CREATE PROCEDURE zensatro.sp_idbisourcebkbrmast(OUT oresult varchar, IN iuact varchar, IN icsbkbrcode varchar,
  IN icsbkbrname varchar, IN icbankcode varchar, IN icregioncode varchar, IN iccitycode varchar, IN icaddress1 varchar,
  IN icaddress2 varchar, IN icaddress3 varchar, IN iccity varchar, IN icstate varchar, IN icpin varchar,
  IN iccountry varchar, IN icphonenumber varchar, IN icfaxnumber varchar, IN iccontactperson varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbisourcebkbr', 'csbkbrcode', iuact, trim(icsbkbrcode),
    ARRAY['csbkbrname', 'cbankcode', 'cregioncode', 'ccitycode', 'caddress1', 'caddress2', 'caddress3', 'ccity', 'cstate',
          'cpin', 'ccountry', 'cphonenumber', 'cfaxnumber', 'ccontactperson'],
    ARRAY[trim(icsbkbrname), trim(icbankcode), trim(icregioncode), trim(iccitycode), trim(icaddress1), trim(icaddress2),
          trim(icaddress3), trim(iccity), trim(icstate), trim(icpin), trim(iccountry), trim(icphonenumber),
          trim(icfaxnumber), trim(iccontactperson)]);
END $$;

-- A source bank for the source bank branch master's look-up.
INSERT INTO zensatro.tblidbibank (cbankcode, cbankname) VALUES ('SBK', 'SARASWAT');

CREATE PROCEDURE zensatro.sp_idbiregionmast(OUT oresult varchar, IN iuact varchar, IN icregioncode varchar, IN icregionname varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_idbi_master('tblidbiregion', 'cregioncode', iuact, trim(icregioncode),
    ARRAY['cregionname'], ARRAY[trim(icregionname)]);
END $$;
