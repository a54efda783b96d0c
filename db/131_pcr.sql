-- The PCR screens (group A2-clmast-modification-PCR, issue 26): the PCR group master pairs a form type of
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
CREATE TABLE zensatro.tblldcldocuments (ncommonclientnumber numeric, cpassportno varchar(20), cccemailaddress varchar(100));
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
