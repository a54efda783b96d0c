-- Company masters: the L&D tables that the CTCL IP
-- branch master and the direct client master read over @CMLDLINK (ldbo.X, which db/990 makes a view of zensatro's)
-- and the procedures their Save and Delete call. Each procedure answers "99" and its message when done, "98" and the
-- reason otherwise; the direct client master reads its message from the fourth character on ("99~...").

-- CTCL IP Branch Master: the CTCL IP address of a firm's CTCL branch. The screen opens on the first row.
CREATE TABLE zensatro.tblctclgrpserver (cfirmnumber varchar(10), cctclipaddress varchar(40), cctclbranchcode varchar(20));
INSERT INTO zensatro.tblctclgrpserver (cfirmnumber, cctclipaddress, cctclbranchcode) VALUES ('1', '10.0.0.1', 'CB01');

CREATE OR REPLACE PROCEDURE zensatro.sp_ctclgrpserver(OUT oresult varchar, IN icuact varchar, IN icfirmnumber varchar,
    IN icipaddress varchar, IN icbranchcode varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'D' THEN
    DELETE FROM zensatro.tblctclgrpserver
     WHERE cfirmnumber = icfirmnumber AND cctclipaddress = icipaddress AND cctclbranchcode = icbranchcode;
    oresult := '99Record Deleted Successfully';
  ELSIF icuact = 'U' THEN
    -- An edit changes the IP address of the branch; the branch code stays.
    UPDATE zensatro.tblctclgrpserver SET cctclipaddress = icipaddress
     WHERE cfirmnumber = icfirmnumber AND cctclbranchcode = icbranchcode;
    IF NOT FOUND THEN
      INSERT INTO zensatro.tblctclgrpserver VALUES (icfirmnumber, icipaddress, icbranchcode);
    END IF;
    oresult := '99Record Updated Successfully';
  ELSIF EXISTS (SELECT 1 FROM zensatro.tblctclgrpserver WHERE cfirmnumber = icfirmnumber AND cctclbranchcode = icbranchcode) THEN
    oresult := '98CTCL branch ' || icbranchcode || ' of firm ' || icfirmnumber || ' already has an IP address';
  ELSE
    INSERT INTO zensatro.tblctclgrpserver VALUES (icfirmnumber, icipaddress, icbranchcode);
    oresult := '99Record Saved Successfully';
  END IF;
END $$;

-- Direct Client Master: each firm's direct clients (directclientsinfo) with their main client, DP code and DP id;
-- DIRECTCLIENT is the list of direct client codes its duplicate check reads. The DP ids come from the L&D DP master.
-- The screen opens on the first direct client.
CREATE TABLE zensatro.directclientsinfo (firmnumber varchar(10), oowncode varchar(20), fibsacct varchar(100),
    subcode varchar(20), dpcode varchar(16), dpid varchar(16));
CREATE VIEW zensatro.directclient AS SELECT DISTINCT oowncode FROM zensatro.directclientsinfo;
CREATE TABLE zensatro.tbldpmaster (cfirmnumber varchar(10), cdpcode varchar(16), cdepositoryname varchar(100));
INSERT INTO zensatro.tbldpmaster (cfirmnumber, cdpcode, cdepositoryname) VALUES
    ('1', 'IN300001', 'CCM SECURITIES NSDL DP'), ('1', '12000000', 'CCM SECURITIES CDSL DP'),
    ('2', 'IN300001', 'CCM SECURITIES NSDL DP');
INSERT INTO zensatro.directclientsinfo (firmnumber, oowncode, fibsacct, subcode, dpcode, dpid) VALUES
    ('1', 'DC0001', 'FIRST DIRECT CLIENT', 'HDFC01', '10000001', 'IN300001');

-- The firms come as the screen sends them ("1,2,"); a delete with no firm takes the client out of every firm.
CREATE OR REPLACE PROCEDURE zensatro.sp_directclientmaster(OUT oresult varchar, IN icfirmnumber varchar,
    IN icclientcode varchar, IN icclientname varchar, IN icdpcode varchar, IN icdpid varchar,
    IN icmainclientcode varchar, IN icuact varchar)
LANGUAGE plpgsql AS $$
DECLARE
  f varchar;
BEGIN
  IF coalesce(trim(icclientcode), '') = '' THEN
    oresult := '98~Client code can not be left blank';
    RETURN;
  END IF;
  IF icuact = 'D' THEN
    DELETE FROM zensatro.directclientsinfo
     WHERE oowncode = icclientcode
       AND (coalesce(trim(icfirmnumber), '') = '' OR firmnumber IN (SELECT zensatro.ld_firmlist(icfirmnumber)));
    oresult := '99~Record Deleted Successfully';
    RETURN;
  END IF;
  IF coalesce(trim(icfirmnumber), '') = '' THEN
    oresult := '98~Select the firm';
    RETURN;
  END IF;
  FOR f IN SELECT zensatro.ld_firmlist(icfirmnumber) LOOP
    IF icuact = 'I' AND EXISTS (SELECT 1 FROM zensatro.directclientsinfo WHERE oowncode = icclientcode AND firmnumber = f) THEN
      oresult := '98~Direct client ' || icclientcode || ' is there already for firm ' || f;
      RETURN;
    END IF;
    UPDATE zensatro.directclientsinfo
       SET fibsacct = icclientname, subcode = icmainclientcode, dpcode = icdpcode, dpid = icdpid
     WHERE oowncode = icclientcode AND firmnumber = f;
    IF NOT FOUND THEN
      INSERT INTO zensatro.directclientsinfo VALUES (f, icclientcode, icclientname, icmainclientcode, icdpcode, icdpid);
    END IF;
  END LOOP;
  oresult := CASE WHEN icuact = 'I' THEN '99~Record Saved Successfully' ELSE '99~Record Updated Successfully' END;
END $$;

-- CDSL Company Master: the CDSL DP's company record (dpcdsl.cdsl_company over @cmcdsllink), which its Save writes
-- column by column (the columns are the names its fields carry) through sp_insertcommand; its list and record
-- queries are TORVEDOR's builders over the hidden string table (getCDSLCompany), so its list stays empty.
CREATE TABLE zensatro.cdsl_company (dp_id varchar(8), company_name varchar(100), add1 varchar(100), add2 varchar(100),
    add3 varchar(100), city varchar(50), state varchar(50), zip_code varchar(10), phone varchar(30), fax varchar(30),
    e_mail varchar(100), sebi_no varchar(30), pan_no varchar(10), reg_no varchar(30), reg_date varchar(20),
    web_site varchar(100), state_control_no numeric);

-- Its save (the other program's insert command): the fields one a line, the first the key column's name, each other
-- one a column's name followed by its value, "[level]_cucat[mode]" the mode (I add, U edit, D delete).
CREATE OR REPLACE PROCEDURE zensatro.sp_insertcommand(OUT oresult varchar, IN ictable varchar, IN icfields varchar)
LANGUAGE plpgsql AS $$
DECLARE
  f text;
  c text;
  keycol text;
  keyval text;
  mode text := 'I';
  n int;
  cols text[] := '{}';
  vals text[] := '{}';
BEGIN
  FOREACH f IN ARRAY string_to_array(icfields, E'\n') LOOP
    IF keycol IS NULL THEN
      keycol := lower(f);
    ELSIF f ~* '^[a-z]+_cucat' THEN
      mode := regexp_replace(f, '^[A-Za-z]+_cucat', '');
    ELSE
      SELECT column_name INTO c FROM information_schema.columns
       WHERE table_schema = 'zensatro' AND table_name = lower(ictable) AND left(lower(f), length(column_name)) = column_name
       ORDER BY length(column_name) DESC LIMIT 1;
      IF c IS NOT NULL THEN
        cols := cols || c;
        vals := vals || nullif(trim(substr(f, length(c) + 1)), '');
      END IF;
    END IF;
  END LOOP;
  keyval := vals[array_position(cols, keycol)];
  IF keyval IS NULL THEN
    oresult := '98' || keycol || ' can not be left blank';
  ELSIF mode = 'D' THEN
    EXECUTE format('DELETE FROM zensatro.%I WHERE %I = %L', lower(ictable), keycol, keyval);
    oresult := '99Record Deleted Successfully';
  ELSIF mode = 'I' THEN
    EXECUTE format('SELECT count(*) FROM zensatro.%I WHERE %I = %L', lower(ictable), keycol, keyval) INTO n;
    IF n > 0 THEN
      oresult := '98' || keyval || ' exists already';
      RETURN;
    END IF;
    EXECUTE format('INSERT INTO zensatro.%I (%s) VALUES (%s)', lower(ictable),
      (SELECT string_agg(quote_ident(x), ', ') FROM unnest(cols) AS x),
      (SELECT string_agg(quote_nullable(v), ', ') FROM unnest(vals) AS v));
    oresult := '99Record Saved Successfully';
  ELSE
    EXECUTE format('UPDATE zensatro.%I SET %s WHERE %I = %L', lower(ictable),
      (SELECT string_agg(format('%I = %L', x, v), ', ') FROM unnest(cols, vals) AS t(x, v)), keycol, keyval);
    oresult := '99Record Updated Successfully';
  END IF;
END $$;

-- NSDL Company Master: the NSDL DP's companies and the cities they name; its code check reads the DP ids as
-- NSDLDP_[link].
CREATE TABLE zensatro.company_nsdl (compcode varchar(8), comp_name varchar(100), compadd1 varchar(100),
    compadd2 varchar(100), city_code varchar(10), state_code varchar(10), pincode varchar(10), compstateid varchar(10),
    pan_no varchar(10), registrationno varchar(30), registrationdate varchar(20), compid varchar(10),
    vf_bhavcopy char(1), creditauto char(1), debitauto char(1), clearing_corpo char(1), demat_rec_corpo char(1),
    generate_demat_id char(1), print_dpid1 char(1), margin_corpo char(1), vf_auto char(1), eds_allw_flg char(1));
CREATE TABLE zensatro.citymast_nsdl (city_code varchar(10), state_code varchar(10), state_descr varchar(50));
CREATE VIEW zensatro.nsdldp_cmnsdllink AS SELECT compcode AS dpid FROM zensatro.company_nsdl;
