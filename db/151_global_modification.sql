-- Global modification (frmLDGlobalmodification): the look-ups its fields list, the
-- columns its modifications keep, the procedures its save runs (the L&D one, then the CDSL and NSDL ones of
-- pk_cdslmodifytransmit and pk_nsdlmodifytransmit) and two L&D clients of firm 1, a CDSL and an NSDL client to modify.

-- Look-ups of the CDSL billing frequency and CAS mode fields, the L&D sub groups and the CDSL and NSDL groups (F2).
CREATE TABLE IF NOT EXISTS dpcdsl.tblbillingfrequencylookup (nbillingfrequency numeric, cbillingdescription varchar(100));
INSERT INTO dpcdsl.tblbillingfrequencylookup (nbillingfrequency, cbillingdescription) VALUES (1, 'Monthly'), (2, 'Quarterly'), (3, 'Yearly');
CREATE TABLE IF NOT EXISTS dpcdsl.tblcustcasmodelookup (ccasmode varchar(10), ccasdesc varchar(100));
INSERT INTO dpcdsl.tblcustcasmodelookup (ccasmode, ccasdesc) VALUES ('1', 'Physical CAS'), ('2', 'Electronic CAS');
CREATE TABLE IF NOT EXISTS ldbo.subfamaccts (firmnumber varchar(10), oowncode varchar(20), fibsacct varchar(100), brcode varchar(20));
CREATE TABLE IF NOT EXISTS dpnsdl.tblgroupmaster (cgroupcode varchar(20), cgroupname varchar(100));
GRANT SELECT ON dpcdsl.tblbillingfrequencylookup, dpcdsl.tblcustcasmodelookup, ldbo.subfamaccts, dpnsdl.tblgroupmaster TO dba;

-- What the modifications keep: the L&D details' flags and codes, the CDSL and NSDL details' settings, the mother's
-- name; the import results' further columns (the screen's result lists name cdata1 to cdata8).
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cecnflag varchar(1), ADD COLUMN IF NOT EXISTS cdematpayoutstatus varchar(2),
    ADD COLUMN IF NOT EXISTS cinternettrading varchar(1), ADD COLUMN IF NOT EXISTS cinternetswprovider varchar(10),
    ADD COLUMN IF NOT EXISTS chrtclient varchar(1), ADD COLUMN IF NOT EXISTS cprintbranchcontract varchar(1),
    ADD COLUMN IF NOT EXISTS cprintbranchbill varchar(1), ADD COLUMN IF NOT EXISTS cgraceperiod varchar(10),
    ADD COLUMN IF NOT EXISTS cbsdaflag varchar(1), ADD COLUMN IF NOT EXISTS cprofilecode varchar(100),
    ADD COLUMN IF NOT EXISTS cstcioption varchar(100), ADD COLUMN IF NOT EXISTS cclientpaycategory varchar(10),
    ADD COLUMN IF NOT EXISTS criskcategory varchar(1), ADD COLUMN IF NOT EXISTS cannualincome varchar(10),
    ADD COLUMN IF NOT EXISTS cactiveclient varchar(1), ADD COLUMN IF NOT EXISTS cclientstatusdesc varchar(20),
    ADD COLUMN IF NOT EXISTS cteamleader varchar(20), ADD COLUMN IF NOT EXISTS cintroducercode varchar(20),
    ADD COLUMN IF NOT EXISTS crelationshipcode varchar(20);
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS cbsdaflag varchar(1), ADD COLUMN IF NOT EXISTS nbillingfrequency numeric,
    ADD COLUMN IF NOT EXISTS criskcategory varchar(1), ADD COLUMN IF NOT EXISTS nstatementfrequency numeric,
    ADD COLUMN IF NOT EXISTS cannualincome varchar(10), ADD COLUMN IF NOT EXISTS ccasmode varchar(10),
    ADD COLUMN IF NOT EXISTS cgroupcode varchar(20);
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cbsdaflag varchar(1), ADD COLUMN IF NOT EXISTS cgroupcode varchar(20);
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cmothername varchar(100);
ALTER TABLE zensatro.tbltemprgrimpdata ADD COLUMN IF NOT EXISTS cdata5 varchar(4000), ADD COLUMN IF NOT EXISTS cdata6 varchar(4000),
    ADD COLUMN IF NOT EXISTS cdata7 varchar(4000), ADD COLUMN IF NOT EXISTS cdata8 varchar(4000);

INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus) VALUES
(1511, 'GM1511', 'ANAND JOSHI', 1, 'T'), (1512, 'GM1512', 'BHAVNA SHAH', 1, 'T'), (1513, 'GM1513', 'CHETAN RAO', 2, 'T'),
(1514, 'GM1514', 'DEEPA IYER', 4, 'T');
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber) VALUES (1511, 'AAAPJ1511A'), (1512, 'AAAPS1512B'), (1513, 'AAAPR1513C'), (1514, 'AAAPI1514D');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber, cowncode, cterminalid) VALUES
(1511, 'HO', '1', 'GM1511', 'T1511'), (1512, 'HO', '1', 'GM1512', 'T1512');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) VALUES (1511, '1', 'HO'), (1512, '1', 'HO');
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cbranchcode, cclientboid) VALUES (1513, 'HO', '1201090000001513');
INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cbranchcode, cclientboid) VALUES (1514, 'HO', 'IN30000110001514');
INSERT INTO ldbo.famaccts (firmnumber, oowncode, fibsacct, brcode) VALUES ('1', 'FAM15', 'JOSHI FAMILY', 'HO');
INSERT INTO zensatro.tblldclcommodityitems (ncommonclientnumber, cexchange, ccommodityitem, cflag) VALUES (1511, 'MCX', 'GOLDM', 'Y');
-- The sub category and commodity category masters that the code fields' master link lists.
CREATE TABLE IF NOT EXISTS zensatro.tbllduccsubcategory (csubcatcode varchar(10), csubcatdesc varchar(100));
INSERT INTO zensatro.tbllduccsubcategory (csubcatcode, csubcatdesc) VALUES ('SC1', 'Individual Resident');
CREATE TABLE IF NOT EXISTS zensatro.tblldcommcategory (ccategorycode varchar(10), ccategorydesc varchar(100));
INSERT INTO zensatro.tblldcommcategory (ccategorycode, ccategorydesc) VALUES ('HE', 'Hedger');

-- The common numbers of the clients the screen ticked: its list file, sent into the import folder (utl_file_dir).
CREATE FUNCTION zensatro.global_modification_clients(icclientlist varchar) RETURNS SETOF numeric
LANGUAGE sql SECURITY DEFINER AS $$
  SELECT btrim(r[1])::numeric FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), icclientlist) AS r
  WHERE btrim(r[1]) ~ '^[0-9]+$'
$$;

-- The L&D modification: a value field (inoption, the screen's field index) is set in the L&D details of each ticked
-- client of the firm (icdata1, and icdata2 where the field takes two); a file field (icdata2, the file sent into
-- folder icdata1) names each client by back-office code and firm, '|'-separated as its sample file, with the new
-- value, and the lines whose client is not there go to the import results (the screen's failure rows). A value field
-- changes them only on an L&D update; a field with no column here changes nothing.
CREATE PROCEDURE zensatro.sp_ldglobalmodification(OUT oresult varchar, icfirmnumber varchar, icclientlist varchar,
    inoption numeric, icoptiondesc varchar, icdata1 varchar, icdata2 varchar, icdata3 varchar, icdata4 varchar,
    icdata5 varchar, icupdatetype varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lccol varchar := CASE inoption WHEN 1 THEN 'cecnflag' WHEN 2 THEN 'cdematpayoutstatus' WHEN 3 THEN 'cfamilycode'
    WHEN 4 THEN 'csubcode' WHEN 6 THEN 'cinternettrading' WHEN 8 THEN 'chrtclient' WHEN 9 THEN 'cprintbranchcontract'
    WHEN 10 THEN 'cprintbranchbill' WHEN 11 THEN 'cgraceperiod' WHEN 12 THEN 'cbsdaflag' WHEN 14 THEN 'cprofilecode'
    WHEN 15 THEN 'cstcioption' WHEN 16 THEN 'cclientpaycategory' WHEN 44 THEN 'criskcategory' WHEN 47 THEN 'cannualincome'
    WHEN 64 THEN 'cactiveclient' END;
  lccol2 varchar := CASE inoption WHEN 6 THEN 'cinternetswprovider' WHEN 64 THEN 'cclientstatusdesc' END;
  r text[];
  n numeric;
  k integer;
  lncount integer := 0;
BEGIN
  IF inoption IN (36, 37, 61, 62, 63) THEN
    DELETE FROM zensatro.tbltemprgrimpdata;
    FOR r IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(icdata1, icdata2) AS l LOOP
      CONTINUE WHEN upper(btrim(r[1])) = 'BACKOFFICECODE';
      SELECT ncommonclientnumber INTO n FROM zensatro.tblldcldetails WHERE cowncode = btrim(r[1]) AND cfirmnumber = btrim(r[2]);
      IF NOT FOUND THEN
        INSERT INTO zensatro.tbltemprgrimpdata (cstatus, cdata1, cdata2, cdata3) VALUES ('Client Not Found', btrim(r[1]), btrim(r[2]), btrim(r[3]));
        CONTINUE;
      END IF;
      CASE inoption
        WHEN 36 THEN UPDATE zensatro.tblclmast SET cmothersmaidenname = btrim(r[3]) WHERE ncommonclientnumber = n;
        WHEN 37 THEN UPDATE zensatro.tblcldetails SET cmothername = btrim(r[3]) WHERE ncommonclientnumber = n;
        ELSE EXECUTE format('UPDATE zensatro.tblldcldetails SET %I = $1 WHERE ncommonclientnumber = $2 AND cfirmnumber = $3',
               CASE inoption WHEN 61 THEN 'cteamleader' WHEN 62 THEN 'cintroducercode' ELSE 'crelationshipcode' END)
             USING btrim(r[3]), n, btrim(r[2]);
      END CASE;
      lncount := lncount + 1;
    END LOOP;
    oresult := '99' || lncount || ' Record(s) Modified Successfully';
    RETURN;
  END IF;
  FOR n IN SELECT * FROM zensatro.global_modification_clients(icclientlist) WHERE lccol IS NOT NULL AND icupdatetype = 'LD' LOOP
    EXECUTE format('UPDATE zensatro.tblldcldetails SET %I = $1 WHERE ncommonclientnumber = $2 AND cfirmnumber = $3', lccol)
      USING icdata1, n, icfirmnumber;
    GET DIAGNOSTICS k = ROW_COUNT;
    IF lccol2 IS NOT NULL THEN
      EXECUTE format('UPDATE zensatro.tblldcldetails SET %I = $1 WHERE ncommonclientnumber = $2 AND cfirmnumber = $3', lccol2)
        USING icdata2, n, icfirmnumber;
    END IF;
    lncount := lncount + k;
  END LOOP;
  oresult := '99' || lncount || ' Record(s) Modified Successfully';
END $$;

-- The CDSL and NSDL modifications: a value field is set in the depository details of each ticked client that has
-- them (the CDSL BSDA flag is the letter its look-up shows, icdata2); a file field, which the screen sends them as well,
-- changes nothing there and gives no results of theirs, nor does a field with no column here.
CREATE SCHEMA IF NOT EXISTS pk_cdslmodifytransmit;
GRANT USAGE ON SCHEMA pk_cdslmodifytransmit TO dba;
CREATE PROCEDURE pk_cdslmodifytransmit.sp_globalmodification(OUT oresult varchar, icfirmnumber varchar, icclientlist varchar,
    inoption numeric, icoptiondesc varchar, icdata1 varchar, icdata2 varchar, icdata3 varchar, icdata4 varchar,
    icdata5 varchar, icupdatetype varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lccol varchar := CASE inoption WHEN 3 THEN 'cfamilycode' WHEN 12 THEN 'cbsdaflag' WHEN 39 THEN 'nbillingfrequency'
    WHEN 44 THEN 'criskcategory' WHEN 45 THEN 'cgroupcode' WHEN 46 THEN 'nstatementfrequency' WHEN 47 THEN 'cannualincome'
    WHEN 58 THEN 'ccasmode' END;
  n numeric;
  k integer;
  lncount integer := 0;
BEGIN
  IF inoption IN (7, 13, 17, 18, 36, 37, 38, 43, 48, 49, 51, 52, 53, 54, 5, 55, 56, 59, 60, 61, 62, 63, 65, 66, 67, 68, 69, 70,
                  71, 72, 73, 74, 75, 76, 77) THEN
    DELETE FROM zensatro.tbltemprgrimpdata;
  END IF;
  FOR n IN SELECT * FROM zensatro.global_modification_clients(icclientlist) WHERE lccol IS NOT NULL LOOP
    EXECUTE format('UPDATE zensatro.tblcdslcldetails SET %I = $1 WHERE ncommonclientnumber = $2', lccol)
      USING CASE WHEN inoption = 12 THEN icdata2 ELSE icdata1 END, n;
    GET DIAGNOSTICS k = ROW_COUNT;
    lncount := lncount + k;
  END LOOP;
  oresult := '99' || lncount || ' Record(s) Modified Successfully';
END $$;

CREATE SCHEMA IF NOT EXISTS pk_nsdlmodifytransmit;
GRANT USAGE ON SCHEMA pk_nsdlmodifytransmit TO dba;
CREATE PROCEDURE pk_nsdlmodifytransmit.sp_globalmodification(OUT oresult varchar, icfirmnumber varchar, icclientlist varchar,
    inoption numeric, icoptiondesc varchar, icdata1 varchar, icdata2 varchar, icdata3 varchar, icdata4 varchar,
    icdata5 varchar, icupdatetype varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lccol varchar := CASE inoption WHEN 12 THEN 'cbsdaflag' WHEN 45 THEN 'cgroupcode' END;
  n numeric;
  k integer;
  lncount integer := 0;
BEGIN
  IF inoption IN (13, 51, 52) THEN
    DELETE FROM zensatro.tbltemprgrimpdata;
  END IF;
  FOR n IN SELECT * FROM zensatro.global_modification_clients(icclientlist) WHERE lccol IS NOT NULL LOOP
    EXECUTE format('UPDATE zensatro.tblnsdlcldetails SET %I = $1 WHERE ncommonclientnumber = $2', lccol) USING icdata1, n;
    GET DIAGNOSTICS k = ROW_COUNT;
    lncount := lncount + k;
  END LOOP;
  oresult := '99' || lncount || ' Record(s) Modified Successfully';
END $$;
