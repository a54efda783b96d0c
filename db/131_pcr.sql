-- The PCR screens: the PCR group master pairs a form type of
-- tblpcrformtypelookup with a request type of tblclrequestdesc (db/129), whose form number it sets; the PCR request
-- master ticks which request types are confirmed (cconfirm). The form numbers are compared trimmed, so both are text.
ALTER TABLE zensatro.tblclrequestdesc ADD COLUMN IF NOT EXISTS nformno varchar(10);
CREATE TABLE zensatro.tblpcrformtypelookup (nformno varchar(10), cformtype varchar(100));
INSERT INTO zensatro.tblpcrformtypelookup (nformno, cformtype) VALUES
('1', 'ADDRESS CHANGE FORM'),
('2', 'BANK CHANGE FORM');
INSERT INTO zensatro.tblclrequestdesc (nrequestno, crequestdesc, cconfirm) VALUES
(131, 'PCR Group Request', 'N'),
(132, 'PCR Confirm Request', 'N');
-- The Dalvezo bulk search looks a client up by PAN or name in the CCM client master and in the back office
-- (@cmldlink, ldbo), with Oracle's UTL_MATCH.EDIT_DISTANCE_SIMILARITY giving how near each name is to the one typed:
-- 100 less the edit distance as a percentage of the longer name.
CREATE SCHEMA utl_match;
GRANT USAGE ON SCHEMA utl_match TO dba;
CREATE FUNCTION utl_match.edit_distance_similarity(s1 text, s2 text) RETURNS integer LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE
    a text := coalesce(s1, ''); b text := coalesce(s2, '');
    prev integer[]; cur integer[]; i integer; j integer;
BEGIN
    IF greatest(length(a), length(b)) = 0 THEN RETURN 100; END IF;
    prev := array(SELECT generate_series(0, length(b)));
    FOR i IN 1 .. length(a) LOOP
        cur := array[i];
        FOR j IN 1 .. length(b) LOOP
            cur := cur || least(prev[j + 1] + 1, cur[j] + 1, prev[j] + CASE WHEN substr(a, i, 1) = substr(b, j, 1) THEN 0 ELSE 1 END);
        END LOOP;
        prev := cur;
    END LOOP;
    RETURN 100 - (prev[length(b) + 1] * 100 / greatest(length(a), length(b)));
END $$;
CREATE TABLE zensatro.tblldcldocuments (ncommonclientnumber numeric, cpassportno varchar(20), cccemailaddress varchar(100),
    cmasterpancode varchar(20), cmasterpanrelationship varchar(50), cuccservicerequired varchar(1));
CREATE TABLE ldbo.accountemaildetail (firmnumber varchar(10), code varchar(20), oowncode varchar(20), email varchar(100), cemailcc varchar(100));
ALTER TABLE ldbo.accountgensplit ADD COLUMN IF NOT EXISTS code varchar(20), ADD COLUMN IF NOT EXISTS cstatus varchar(1);
ALTER TABLE ldbo.tblclientuccdetail ADD COLUMN IF NOT EXISTS cpassportno varchar(20);
-- The Dalvezo series block (frmDalvezoBlockSeries): a code's blocked number range for an option; sp_RGRBlockSeries
-- adds ("I") a range, changes ("U") the option of the range inid or deletes ("D") it, answering "99" and its message.
CREATE SEQUENCE zensatro.seq_rgrblockseries;
CREATE TABLE zensatro.tblrgrblockseries (nid numeric DEFAULT nextval('zensatro.seq_rgrblockseries'), coption varchar(50),
    cseriescode varchar(20), nstartrange numeric, nendrange numeric);
CREATE PROCEDURE zensatro.sp_rgrblockseries(OUT oresult varchar, IN icuact varchar, IN icseriescode varchar, IN icoption varchar,
  IN instartrange numeric, IN inendrange numeric, IN inid numeric)
LANGUAGE plpgsql AS $$
BEGIN
  IF icuact = 'I' THEN
    INSERT INTO zensatro.tblrgrblockseries (coption, cseriescode, nstartrange, nendrange) VALUES (icoption, icseriescode, instartrange, inendrange);
    oresult := '99 Record Saved Successfully.';
  ELSIF icuact = 'U' THEN
    UPDATE zensatro.tblrgrblockseries SET coption = icoption WHERE nid = inid;
    oresult := '99 Record Updated Successfully.';
  ELSIF icuact = 'D' THEN
    DELETE FROM zensatro.tblrgrblockseries WHERE nid = inid;
    oresult := '99 Record Deleted Successfully.';
  ELSE
    oresult := 'ORA-20001: Unknown action ' || coalesce(icuact, '') || '.';
  END IF;
END $$;

-- PCR Direct Transfer (frmPcrDirectTransfer) and the profile change request screen (FrmDalvezoPCR): the columns their
-- queries name that db/129's request tables lack, and the direct transfer's save (PK_PROFILEUPDATE.sp_DirectScanUpdated,
-- the package a schema), which moves a request and its request types to the status chosen. The reply is 99~message.
ALTER TABLE zensatro.tblclupdate ADD COLUMN IF NOT EXISTS dtrandate timestamp DEFAULT now(),
    ADD COLUMN IF NOT EXISTS nformtype numeric, ADD COLUMN IF NOT EXISTS cannualincomeflag varchar(1),
    ADD COLUMN IF NOT EXISTS cdelinkingflag varchar(1), ADD COLUMN IF NOT EXISTS ccommodityupdateflag varchar(1),
    ADD COLUMN IF NOT EXISTS cphysicalrejectstatus varchar(1);
ALTER TABLE zensatro.tblclupdaterequest ADD COLUMN IF NOT EXISTS cfirmnumber varchar(20),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(20), ADD COLUMN IF NOT EXISTS cstatusflag varchar(1),
    ADD COLUMN IF NOT EXISTS dtrandate timestamp DEFAULT now(), ADD COLUMN IF NOT EXISTS cusername varchar(100);
CREATE SCHEMA IF NOT EXISTS pk_profileupdate;
GRANT USAGE ON SCHEMA pk_profileupdate TO dba;
CREATE PROCEDURE pk_profileupdate.sp_directscanupdated(OUT oresult varchar, icstatus varchar, intrannumber numeric,
    incommonclientnumber numeric, icfirmnumber varchar, icbranchcode varchar, inrequesttype numeric, icrejectionreason varchar)
LANGUAGE plpgsql AS $$
BEGIN
  UPDATE zensatro.tblclupdate SET cstatusflag = icstatus
   WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber AND cfirmnumber = icfirmnumber;
  IF NOT FOUND THEN
    oresult := '01~No such request.';
    RETURN;
  END IF;
  UPDATE zensatro.tblclupdaterequest SET cstatusflag = icstatus
   WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber
     AND (coalesce(inrequesttype, 0) = 0 OR nreqtype = inrequesttype);
  oresult := '99~Record Updated Successfully';
END $$;

-- DECODE in the forms the PCR screens' queries use: a flag's Yes/No, two and three pairs
-- without a default (the call status), and the request status's eleven pairs with a default (db/130's, here with a
-- NULL matching a NULL or empty search, as Oracle's does).
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              ELSE otherwise END
$$;
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              END
$$;
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 OR (expr IS NULL AND s3::text = '') THEN r3
              END
$$;
CREATE OR REPLACE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text, s4 anyelement, r4 text, s5 anyelement, r5 text, s6 anyelement, r6 text, s7 anyelement, r7 text, s8 anyelement, r8 text, s9 anyelement, r9 text, s10 anyelement, r10 text, s11 anyelement, r11 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 OR (expr IS NULL AND s3::text = '') THEN r3
              WHEN expr IS NOT DISTINCT FROM s4 OR (expr IS NULL AND s4::text = '') THEN r4
              WHEN expr IS NOT DISTINCT FROM s5 OR (expr IS NULL AND s5::text = '') THEN r5
              WHEN expr IS NOT DISTINCT FROM s6 OR (expr IS NULL AND s6::text = '') THEN r6
              WHEN expr IS NOT DISTINCT FROM s7 OR (expr IS NULL AND s7::text = '') THEN r7
              WHEN expr IS NOT DISTINCT FROM s8 OR (expr IS NULL AND s8::text = '') THEN r8
              WHEN expr IS NOT DISTINCT FROM s9 OR (expr IS NULL AND s9::text = '') THEN r9
              WHEN expr IS NOT DISTINCT FROM s10 OR (expr IS NULL AND s10::text = '') THEN r10
              WHEN expr IS NOT DISTINCT FROM s11 OR (expr IS NULL AND s11::text = '') THEN r11
              ELSE otherwise END
$$;

-- The call confirmation of a profile change request (frmCallConfirmation, from FrmDalvezoPCR) and the screen's accept
-- or reject (PK_PROFILEUPDATE.sp_RequestAcceptReject): the call columns of the request's types, which db/129 lacks.
-- A call confirmation sends its call status (C, F or P) with its attempts and remarks as "Y,remark,N, ,...,final";
-- an accept or reject sends the request's new status.
ALTER TABLE zensatro.tblclupdaterequest ADD COLUMN IF NOT EXISTS nreqtranno numeric,
    ADD COLUMN IF NOT EXISTS cattempt1 varchar(1), ADD COLUMN IF NOT EXISTS cattempt2 varchar(1),
    ADD COLUMN IF NOT EXISTS cattempt3 varchar(1), ADD COLUMN IF NOT EXISTS cattempt4 varchar(1),
    ADD COLUMN IF NOT EXISTS cremark1 varchar(4000), ADD COLUMN IF NOT EXISTS cremark2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cremark3 varchar(4000);
CREATE PROCEDURE pk_profileupdate.sp_requestacceptreject(OUT oresult varchar, icstatus varchar, intrannumber numeric,
    incommonclientnumber numeric, icfirmnumber varchar, icbranchcode varchar, inrequesttype numeric,
    icrejectionreason varchar, iccallconfirm varchar, icusername varchar)
LANGUAGE plpgsql AS $$
DECLARE f text[] := string_to_array(coalesce(iccallconfirm, ''), ',');
BEGIN
  IF strpos(coalesce(iccallconfirm, ''), ',') > 0 THEN
    UPDATE zensatro.tblclupdaterequest SET ccallconfirm = icstatus, cattempt1 = f[1], cremark1 = btrim(f[2]),
        cattempt2 = f[3], cremark2 = btrim(f[4]), cattempt3 = f[5], cremark3 = btrim(f[6]), cattempt4 = f[7],
        cremark4 = btrim(f[8]), cfinalremark = btrim(f[9]), cusername = icusername
     WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber AND nreqtype = inrequesttype;
    UPDATE zensatro.tblclupdate SET ccallconfirm = icstatus
     WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber AND cfirmnumber = icfirmnumber;
  ELSE
    UPDATE zensatro.tblclupdaterequest SET cstatusflag = icstatus, cusername = icusername
     WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber
       AND (coalesce(inrequesttype, 0) = 0 OR nreqtype = inrequesttype);
    UPDATE zensatro.tblclupdate SET cstatusflag = icstatus
     WHERE ntrannumber = intrannumber AND ncommonclientnumber = incommonclientnumber AND cfirmnumber = icfirmnumber;
  END IF;
  IF NOT FOUND THEN
    oresult := '01~No such request.';
    RETURN;
  END IF;
  oresult := '99~Record Updated Successfully';
END $$;
