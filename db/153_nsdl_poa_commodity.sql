-- NSDL POA modification (frmNSDLPOAModification) and commodity details modification (frmCommodityDetMod):
-- the tables their SQL reads, the procedures their Save and Transmit call, and one client each.

-- NSDL POA modification: an NSDL client's contact details, its holders' POA rows (holder F/S/T, add A or delete D,
-- POA type I or C) and the POA master's signatory (the screen lists the POA's own row, signatory 00000000).
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cdpid varchar(20), ADD COLUMN IF NOT EXISTS cclientboid varchar(20),
    ADD COLUMN IF NOT EXISTS cmobilenumber varchar(20), ADD COLUMN IF NOT EXISTS cemailaddress varchar(100),
    ADD COLUMN IF NOT EXISTS csmsflag varchar(1), ADD COLUMN IF NOT EXISTS cemailidfamilyflag varchar(1),
    ADD COLUMN IF NOT EXISTS cmobilenumberfamilyflag varchar(1), ADD COLUMN IF NOT EXISTS cpoamodified varchar(1);
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlclpoa (ncommonclientnumber numeric, cdpid varchar(20), cholderflag varchar(1),
    cadddelflag varchar(1), cpoatype varchar(1), cpoaid varchar(20), dcreationdate date, ddeactivationdate date);
ALTER TABLE zensatro.tblnsdlpoa ADD COLUMN IF NOT EXISTS csignatoryid varchar(10) DEFAULT '00000000';
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlpoasign (cdpid varchar(10), cpoaid varchar(20), csignatoryid varchar(10),
    csignimported varchar(1), pscannedimage bytea);
ALTER TABLE zensatro.tblaccounttype ADD COLUMN IF NOT EXISTS caccountdesc varchar(4000);
INSERT INTO zensatro.tblaccounttype (naccounttype, caccountdesc)
SELECT 5, 'NSDL ACCOUNT' WHERE NOT EXISTS (SELECT 1 FROM zensatro.tblaccounttype WHERE naccounttype = 5);

INSERT INTO zensatro.tblnsdlpoa (cdpid, cpoaid, cpoastatus, cpoaname, cpoashortname, dactivationdate, cpoaidtype) VALUES
('IN300000', 'POAIND01', 'A', 'RAVI KUMAR POA', 'RAVI', DATE '2025-04-01', 'I'),
('IN300000', 'POACOR01', 'A', 'ALPHA BROKING LTD', 'ALPHA', DATE '2025-04-01', 'C'),
('IN300000', 'POACOR02', 'A', 'BETA SECURITIES LTD', 'BETA', DATE '2025-04-01', 'C');
INSERT INTO zensatro.tblnsdlpoasign VALUES ('IN300000', 'POACOR01', '00000000', 'Y', decode('89504e470d0a1a0a0000000d49484452000000010000000108000000003a7e9b550000000a49444154789c636000000002000148afa4710000000049454e44ae426082', 'hex'));

-- Client NSDLPOA1 (common number 15301): an NSDL account with a second holder and one corporate POA of its first holder.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus) VALUES
(15301, 'NSDLPOA1', 'NSDL POA CLIENT', 5, 'T');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode, cterminalid) VALUES (15301, 'F01', 'LDPOA1', 'T153');
INSERT INTO zensatro.tblcdslclstholder (ncommonclientnumber, cshfirstname) VALUES (15301, 'SECOND HOLDER');
INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cdpid, cclientboid, cmobilenumber, cemailaddress, csmsflag,
    cemailidfamilyflag, cmobilenumberfamilyflag) VALUES (15301, 'IN300000', '10000153', '9800015301', 'nsdlpoa1@example.com', 'Y', 'N', 'N');
INSERT INTO zensatro.tblnsdlclpoa VALUES (15301, 'IN300000', 'F', 'A', 'C', 'POACOR01', DATE '2025-05-01', NULL);

-- Save: the grid's rows come in the file sent by FTP (holder 01/02/03, ADD/DELETE, INDIVIDUAL/CORPORATE, POA id, name,
-- activation, deactivation, add/delete and type again, DEL Y/N; ",,,," ends it); a row is kept for its holder and POA id,
-- one ticked DEL is removed. With the contact fields unlocked (icallowedit N) the mobile, e-mail and flags are kept too.
CREATE SCHEMA IF NOT EXISTS pk_modificationmaster;
CREATE FUNCTION zensatro.nsdlpoa_date(p varchar) RETURNS date LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN btrim(coalesce(p, '')) = '' THEN NULL
              WHEN btrim(p) ~ '^\d{1,2}/\d{1,2}/\d{4}' THEN to_date(substring(btrim(p) FROM '^\d{1,2}/\d{1,2}/\d{4}'), 'DD/MM/YYYY')
              ELSE btrim(p)::timestamp::date END
$$;
CREATE PROCEDURE pk_modificationmaster.sp_nsdlpoadetails(OUT oresult varchar, icuact varchar, icfilename varchar, icfiledir varchar,
    icallowedit varchar, incommonclientnumber numeric, icdpid varchar, icmobile numeric, icemailid varchar, icsmsflag varchar,
    icshemailidfamilyflag varchar, icshmobilenumberfamilyflag varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; lcholder varchar;
BEGIN
  IF NOT EXISTS (SELECT 1 FROM zensatro.tblnsdlcldetails WHERE ncommonclientnumber = incommonclientnumber) THEN
    oresult := '98'; RETURN;
  END IF;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, ltrim(icfilename, '\/')) LOOP
    CONTINUE WHEN btrim(coalesce(r[1], '')) = '' OR btrim(coalesce(r[4], '')) = '';
    lcholder := CASE btrim(r[1]) WHEN '01' THEN 'F' WHEN '02' THEN 'S' WHEN '03' THEN 'T' END;
    IF lcholder IS NULL THEN oresult := '98'; RETURN; END IF;
    DELETE FROM zensatro.tblnsdlclpoa WHERE ncommonclientnumber = incommonclientnumber AND cholderflag = lcholder
       AND cpoaid = btrim(r[4]);
    IF upper(btrim(coalesce(r[10], 'N'))) <> 'Y' THEN
      INSERT INTO zensatro.tblnsdlclpoa VALUES (incommonclientnumber, icdpid, lcholder, left(upper(btrim(r[2])), 1),
        left(upper(btrim(r[3])), 1), btrim(r[4]), zensatro.nsdlpoa_date(r[6]), zensatro.nsdlpoa_date(r[7]));
    END IF;
  END LOOP;
  IF upper(icallowedit) = 'N' THEN
    UPDATE zensatro.tblnsdlcldetails SET cmobilenumber = icmobile::varchar, cemailaddress = icemailid, csmsflag = icsmsflag,
           cemailidfamilyflag = icshemailidfamilyflag, cmobilenumberfamilyflag = icshmobilenumberfamilyflag
     WHERE ncommonclientnumber = incommonclientnumber;
  END IF;
  UPDATE zensatro.tblnsdlcldetails SET cpoamodified = 'Y' WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99';
END $$;

-- Transmit in DP: marks the client's modified POA details as sent to the depository.
CREATE SCHEMA IF NOT EXISTS pk_nsdlmodifytransmit;
CREATE PROCEDURE pk_nsdlmodifytransmit.sp_nsdlmodification(OUT oresult varchar, incommonclientnumber numeric,
    icnsdlgstdetailflag varchar, icpoamodify varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  UPDATE zensatro.tblnsdlcldetails SET cpoamodified = 'T' WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99';
END $$;
GRANT USAGE ON SCHEMA pk_modificationmaster, pk_nsdlmodifytransmit TO dba;

-- Commodity details modification: a client's commodity category and UCC subcategory (on its L&D DP bank row) and which
-- commodity items of the L&D commodity master it deals in (tblldclcommodityitems, db/122), with the look-ups of the
-- L&D back office (over CMLDLINK: UCC subcategories, commodity categories).
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cuccclientcategory varchar(100),
    ADD COLUMN IF NOT EXISTS cuccclientsubcategory varchar(10), ADD COLUMN IF NOT EXISTS ccommoditycategory varchar(10),
    ADD COLUMN IF NOT EXISTS ccommoditytransmitted varchar(1);
CREATE TABLE IF NOT EXISTS zensatro.tbllduccsubcategory (csubcatcode varchar(10), csubcatdesc varchar(100));
INSERT INTO zensatro.tbllduccsubcategory VALUES ('0101', 'RESIDENT INDIVIDUAL'), ('0102', 'NRI');
CREATE TABLE IF NOT EXISTS zensatro.tblldcommcategory (ccategorycode varchar(10), ccategorydesc varchar(100));
INSERT INTO zensatro.tblldcommcategory VALUES ('HED', 'HEDGER'), ('SPC', 'SPECULATOR');

-- Client COMMOD1 (common number 15311), transmitted, of firm F01, a hedger dealing in copper (the L&D commodity
-- master, tblcommodityitem, is the commodity master screen's: db/118 leaves it empty).
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus) VALUES
(15311, 'COMMOD1', 'COMMODITY CLIENT', 1, 'T');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode, cterminalid) VALUES (15311, 'F01', 'LDCOM1', 'T154');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cuccclientcategory, cuccclientsubcategory, ccommoditycategory)
VALUES (15311, 'F01', 'INDIVIDUAL', '0101', 'HED');
INSERT INTO zensatro.tblldclcommodityitems VALUES (15311, 'MCX', 'COPPER', 'Y');

-- Save (the rows in the file sent by FTP, ITEM|FLAG|EXCHANGE a line, "||||" ending it) and Transmit in LD (the rows
-- inline, EXCHANGE~ITEM~FLAG~ each ended by "|"): the client's items and its two categories are replaced; transmit marks
-- them sent to the L&D back office.
CREATE PROCEDURE zensatro.sp_commoditydetupdate(OUT oresult varchar, incommonclientnumber numeric, icfilename varchar,
    icfiledir varchar, iccommcategory varchar, icuccclientsubcategory varchar, iccommodityitemdetails varchar, ictrasmit varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE f text[];
BEGIN
  IF NOT EXISTS (SELECT 1 FROM zensatro.tblldcldpbank WHERE ncommonclientnumber = incommonclientnumber) THEN
    oresult := '98'; RETURN;
  END IF;
  CREATE TEMP TABLE IF NOT EXISTS tmp_commodityitems (cexchange varchar, ccommodityitem varchar, cflag varchar) ON COMMIT DROP;
  DELETE FROM tmp_commodityitems;
  IF upper(ictrasmit) = 'Y' THEN
    FOR f IN SELECT string_to_array(s, '~') FROM regexp_split_to_table(coalesce(iccommodityitemdetails, ''), '\|') AS s LOOP
      CONTINUE WHEN btrim(coalesce(f[2], '')) = '';
      INSERT INTO tmp_commodityitems VALUES (btrim(f[1]), upper(btrim(f[2])), upper(btrim(f[3])));
    END LOOP;
  ELSE
    FOR f IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(icfiledir, ltrim(icfilename, '\/')) AS l LOOP
      CONTINUE WHEN btrim(coalesce(f[1], '')) = '';
      INSERT INTO tmp_commodityitems VALUES (btrim(f[3]), upper(btrim(f[1])), upper(btrim(f[2])));
    END LOOP;
  END IF;
  DELETE FROM zensatro.tblldclcommodityitems WHERE ncommonclientnumber = incommonclientnumber;
  INSERT INTO zensatro.tblldclcommodityitems SELECT incommonclientnumber, cexchange, ccommodityitem, cflag FROM tmp_commodityitems;
  UPDATE zensatro.tblldcldpbank SET ccommoditycategory = nullif(btrim(iccommcategory), ''),
         cuccclientsubcategory = nullif(btrim(icuccclientsubcategory), ''),
         ccommoditytransmitted = CASE WHEN upper(ictrasmit) = 'Y' THEN 'Y' ELSE 'N' END
   WHERE ncommonclientnumber = incommonclientnumber;
  oresult := '99';
END $$;
