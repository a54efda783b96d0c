-- Branch and terminal screens (group B-LD-branch-terminal): the tables their SQL reads and the save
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
