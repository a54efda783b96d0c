-- Other masters (client screen group B-other-masters): the tables the screens read and the procedures
-- their Save and Delete call (ZENSATRO.sp_...). Each procedure takes the screen's arguments in the
-- screen's order: the result text first (OUT: "99" and a message when done, "98Error..." with the
-- reason otherwise), then the mode ("I" add, "U" edit, "D" delete) and the record's fields.
-- The linked databases that some SQL names (table@cmldlink) are this database (OracleSql drops the link).

CREATE TABLE zensatro.tblreason (
  nreasoncode numeric(4) PRIMARY KEY,
  creason varchar(60) NOT NULL);

CREATE TABLE zensatro.tblclriskreasonmast (
  criskreasoncode varchar(10) PRIMARY KEY,
  criskreasondesc varchar(100) NOT NULL);

CREATE TABLE zensatro.tblcourier (
  ccouriercode varchar(10) PRIMARY KEY,
  ccouriername varchar(30) NOT NULL);

CREATE TABLE zensatro.tblclportfoliomast (
  cportfoliocode varchar(10) PRIMARY KEY,
  cportfoliodesc varchar(100) NOT NULL);

CREATE TABLE zensatro.tblclbillcategory (
  cbillcode varchar(10) PRIMARY KEY,
  cbillcategory varchar(100) NOT NULL);

CREATE TABLE zensatro.tblccmclisicmast (
  clocalisiccode varchar(10) PRIMARY KEY,
  clocalisicdesc varchar(100),
  cglobalisiccode varchar(10),
  cglobalisicdes varchar(100));

CREATE TABLE zensatro.tblvelnedexscheme (
  cscheme varchar(25) PRIMARY KEY,
  nschemecharges numeric(5));

-- One code-and-description master: add, change or delete the row whose code is p_code.
CREATE FUNCTION zensatro.save_code_master(p_table text, p_codecol text, p_desccol text, p_uact varchar,
                                          p_code anyelement, p_desc varchar) RETURNS varchar
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  IF p_code IS NULL THEN RETURN '98Error: the code is empty'; END IF;
  IF upper(p_uact) = 'I' THEN
    EXECUTE format('SELECT count(*) FROM zensatro.%I WHERE %I = $1', p_table, p_codecol) INTO n USING p_code;
    IF n > 0 THEN RETURN '98Error: the code ' || p_code || ' already exists'; END IF;
    EXECUTE format('INSERT INTO zensatro.%I (%I, %I) VALUES ($1, $2)', p_table, p_codecol, p_desccol) USING p_code, p_desc;
    RETURN '99Record Saved Successfully';
  ELSIF upper(p_uact) = 'U' THEN
    EXECUTE format('UPDATE zensatro.%I SET %I = $2 WHERE %I = $1', p_table, p_desccol, p_codecol) USING p_code, p_desc;
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN RETURN '98Error: the code ' || p_code || ' does not exist'; END IF;
    RETURN '99Record Updated Successfully';
  ELSIF upper(p_uact) = 'D' THEN
    EXECUTE format('DELETE FROM zensatro.%I WHERE %I = $1', p_table, p_codecol) USING p_code;
    GET DIAGNOSTICS n = ROW_COUNT;
    IF n = 0 THEN RETURN '98Error: the code ' || p_code || ' does not exist'; END IF;
    RETURN '99Record Deleted Successfully';
  END IF;
  RETURN '98Error: unknown mode ' || coalesce(p_uact, '');
END $$;

CREATE PROCEDURE zensatro.sp_rejectreason(OUT oresult varchar, IN icuact varchar, IN inreasoncode numeric, IN icreasondescription varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblreason', 'nreasoncode', 'creason', icuact, inreasoncode, icreasondescription);
END $$;

CREATE PROCEDURE zensatro.sp_riskreasonmaster(OUT oresult varchar, IN iuact varchar, IN icriskreasoncode varchar, IN icriskreasondesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclriskreasonmast', 'criskreasoncode', 'criskreasondesc', iuact, icriskreasoncode, icriskreasondesc);
END $$;

CREATE PROCEDURE zensatro.sp_courier(OUT oresult varchar, IN icuact varchar, IN iccouriercode varchar, IN iccouriername varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblcourier', 'ccouriercode', 'ccouriername', icuact, iccouriercode, iccouriername);
END $$;

CREATE PROCEDURE zensatro.sp_portfoliomaster(OUT oresult varchar, IN iuact varchar, IN icportfoliocode varchar, IN icportfoliodesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclportfoliomast', 'cportfoliocode', 'cportfoliodesc', iuact, icportfoliocode, icportfoliodesc);
END $$;

CREATE PROCEDURE zensatro.sp_billcategorymaster(OUT oresult varchar, IN iuact varchar, IN icbillcode varchar, IN icbillcatedesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblclbillcategory', 'cbillcode', 'cbillcategory', iuact, icbillcode, icbillcatedesc);
END $$;

CREATE PROCEDURE zensatro.sp_jrgscheme(OUT oresult varchar, IN iuact varchar, IN icscheme varchar, IN inschemecharges numeric)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(iuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblvelnedexscheme WHERE cscheme = icscheme) THEN
    oresult := '98Error: the scheme ' || icscheme || ' already exists';
  ELSIF upper(iuact) = 'I' THEN
    INSERT INTO zensatro.tblvelnedexscheme (cscheme, nschemecharges) VALUES (icscheme, inschemecharges);
    oresult := '99Record Saved Successfully';
  ELSIF upper(iuact) = 'U' THEN
    UPDATE zensatro.tblvelnedexscheme SET nschemecharges = inschemecharges WHERE cscheme = icscheme;
    oresult := '99Record Updated Successfully';
  ELSE
    DELETE FROM zensatro.tblvelnedexscheme WHERE cscheme = icscheme;
    oresult := '99Record Deleted Successfully';
  END IF;
END $$;

CREATE PROCEDURE zensatro.sp_isicmaster(OUT oresult varchar, IN iuact varchar, IN icisiclocalcode varchar, IN icisiclocaldesc varchar,
                                        IN icisicglobalcode varchar, IN icisicglobaldesc varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblccmclisicmast', 'clocalisiccode', 'clocalisicdesc', iuact, icisiclocalcode, icisiclocaldesc);
  IF oresult LIKE '99%' AND upper(iuact) <> 'D' THEN
    UPDATE zensatro.tblccmclisicmast SET cglobalisiccode = icisicglobalcode, cglobalisicdes = icisicglobaldesc
    WHERE clocalisiccode = icisiclocalcode;
  END IF;
END $$;

-- Derivatives Market (FrmBravaNixsMaster): the L&D scrip master "company" (company@cmldlink), its rows of
-- category FUTOPT being the derivatives, and the instrument types of the instrument master. ldbo names the
-- L&D owner whose firm list (ldbo.tblfirmcreation@cmldlink) is this database's.
CREATE TABLE zensatro.company (
  firmnumber varchar(10), code varchar(20), fibsacct varchar(20), oowncode varchar(20), facevalue numeric,
  marklot numeric, bookdate date, recorddate date, cut_date date, dividend numeric, right1 numeric, right2 numeric,
  bonus1 numeric, bonus2 numeric, rate numeric, premium numeric, corporateaction varchar(10), demat varchar(10),
  instrutyp varchar(10), category varchar(10), multiplier numeric, expirydate date, foperiod numeric,
  ccashsearchcode varchar(20), nhaircut numeric, nvalfactor numeric, nbaseunit numeric, cunitofmeasurement varchar(20),
  cunitoftrading varchar(20), nissuesize numeric, cbondscrip varchar(1), ntradeablelot numeric, npricenumerator numeric,
  npricedenominator numeric, ngeneralnumerator numeric, ngenerlorviliaminator numeric, cnbfceligible varchar(1),
  nnbfcratio numeric, cbloombergcode varchar(20), ccusipcode varchar(20), cseedolcode varchar(20), creuterscode varchar(20),
  nsectorcode numeric, canalystcode varchar(10), ninactive numeric, ncommodityt2t numeric, nmaxpositionlimit numeric,
  nrmsfee numeric, nagricommodity numeric, ccommoditygroup varchar(20), nphysical numeric, cshortname varchar(30),
  cexchangetoken varchar(20), cclearingcode varchar(20));
INSERT INTO zensatro.company (firmnumber, code, oowncode, category, demat) VALUES ('1', 'RELIANCE', 'RELIANCE', 'EQ        ', 'Y');

CREATE TABLE zensatro.instrument_master (instrument varchar(10), firm_code varchar(10), exp_day numeric);
INSERT INTO zensatro.instrument_master (instrument) VALUES ('FUTCUR'), ('FUTCOM'), ('FUTIDX'), ('FUTSTK'), ('OPTIDX'), ('OPTSTK');

CREATE SCHEMA ldbo;
GRANT USAGE ON SCHEMA ldbo TO dba;
CREATE VIEW ldbo.tblfirmcreation AS SELECT * FROM zensatro.tblfirmcreation;
GRANT SELECT ON ldbo.tblfirmcreation TO dba;

-- One derivative for one firm: add ("I"), change ("U") or delete ("D") the FUTOPT row of that own code.
CREATE PROCEDURE zensatro.sp_bravanixsmarket(OUT oresult varchar, IN iuact varchar, IN icfirmnumber varchar, IN icowncode varchar,
  IN inmultiplier numeric, IN icinstrutyp varchar, IN inbaseunit numeric, IN icunitofmeasurement varchar, IN icunitoftrading varchar,
  IN intradeablelot numeric, IN ingeneralnumerator numeric, IN ingeneraldenominator numeric, IN inpricenumerator numeric,
  IN inpricedenominator numeric, IN inperiod numeric, IN idexpirydate date, IN icdemat varchar, IN iccashsearchcode varchar,
  IN icbloombergcode varchar, IN iccusipcode varchar, IN icseedolcode varchar, IN icreuterscode varchar, IN icbondscrip varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(iuact) = 'I' AND EXISTS (SELECT 1 FROM zensatro.company
      WHERE firmnumber = icfirmnumber AND oowncode = icowncode AND category = 'FUTOPT    ') THEN
    oresult := '98Error: ' || icowncode || ' already exists for firm ' || icfirmnumber;
    RETURN;
  END IF;
  DELETE FROM zensatro.company WHERE firmnumber = icfirmnumber AND oowncode = icowncode AND category = 'FUTOPT    ';
  IF upper(iuact) = 'D' THEN
    oresult := '99Record Deleted Successfully';
    RETURN;
  END IF;
  INSERT INTO zensatro.company (firmnumber, code, oowncode, category, multiplier, instrutyp, nbaseunit, cunitofmeasurement,
    cunitoftrading, ntradeablelot, ngeneralnumerator, ngenerlorviliaminator, npricenumerator, npricedenominator, foperiod,
    expirydate, demat, ccashsearchcode, cbloombergcode, ccusipcode, cseedolcode, creuterscode, cbondscrip)
  VALUES (icfirmnumber, icowncode, icowncode, 'FUTOPT    ', inmultiplier, icinstrutyp, inbaseunit, icunitofmeasurement,
    icunitoftrading, intradeablelot, ingeneralnumerator, ingeneraldenominator, inpricenumerator, inpricedenominator, inperiod,
    idexpirydate, icdemat, iccashsearchcode, icbloombergcode, iccusipcode, icseedolcode, icreuterscode, icbondscrip);
  oresult := '99Record Saved Successfully';
END $$;
