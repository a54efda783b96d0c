-- Company masters (client screen group A2-brokerage-company, the company half): the L&D tables that the CTCL IP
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
