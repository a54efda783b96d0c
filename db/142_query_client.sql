-- Client Query (frmQueryClient): its firm look-up reads another program's firm master,
-- MFIRM (firmcode, firmname); here it is the L&D firms of ldprdmast (db/118) that are active.
CREATE VIEW zensatro.mfirm AS SELECT acprcode AS firmcode, acprname AS firmname FROM zensatro.ldprdmast WHERE active = 'Y';

-- Form Tracker for H.O. Dispatched (frmFormTrackerDispatched): the documents couriered in (I) and out (O), one row a
-- client's form in a transaction; the courier look-up reads tblcouriermaster, the courier master (tblcourier) under
-- the name the screen gives it; its remark browse lists tblreasonmaster. The client list is the branch's active
-- clients by the date they were entered (dinsertdate).
CREATE TABLE zensatro.tblinoutdocs (
  ntransaction numeric, nsubtransaction numeric, ncommonclientnumber numeric, ddocumentdate date, drecgivdate date,
  cbranchcode varchar(20), cremarks varchar(500), coperator varchar(30), ccouriercode varchar(10),
  creference varchar(30), cinoutflag varchar(1), nnumberofdocs numeric, cdocumentsource varchar(20));
CREATE VIEW zensatro.tblcouriermaster AS SELECT ccouriercode, ccouriername FROM zensatro.tblcourier;
CREATE TABLE zensatro.tblreasonmaster (creason varchar(200));
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS dinsertdate date;
GRANT ALL ON zensatro.tblinoutdocs, zensatro.tblcouriermaster, zensatro.tblreasonmaster TO dba;
INSERT INTO zensatro.tblcourier (ccouriercode, ccouriername) VALUES ('1401', 'CITY COURIER');
INSERT INTO zensatro.tblreasonmaster VALUES ('FORM INCOMPLETE'), ('SIGNATURE MISSING');
-- Two active clients of the CDSL branch CDSLHO (db/119) whose forms go out.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus, ccommonbranchcode, dinsertdate) VALUES
(1401, 'FT1401', 'MEERA NAIR', current_date, 1, 'A', 'CDSLHO', current_date - 2),
(1402, 'FT1402', 'RAHUL MEHTA', current_date, 1, 'A', 'CDSLHO', current_date - 1);

-- PK_INOUTDOCS: SP_INOUTDOCUMENTDETAILS keeps the rows of the screen's file (flag I adds, U changes, D deletes a
-- form of a transaction; then transaction, sub-transaction, client, document and dispatch dates, branch, remarks,
-- operator, courier, reference, in/out, quantity, source); SP_GENQUANTITY sets a transaction's number of documents.
CREATE SCHEMA pk_inoutdocs;
GRANT USAGE ON SCHEMA pk_inoutdocs TO dba;
CREATE FUNCTION pk_inoutdocs.file_date(v text) RETURNS date LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN trim(v) = '' THEN NULL
              WHEN trim(v) ~ '^\d{1,2}/\d{1,2}/\d{4}$' THEN to_date(trim(v), 'DD/MM/YYYY')
              ELSE trim(v)::timestamp::date END
$$;
CREATE PROCEDURE pk_inoutdocs.sp_inoutdocumentdetails(OUT oresult varchar, icuact varchar, icfilename varchar,
    icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icfilename) LOOP
    IF upper(trim(r[1])) = 'I' THEN
      INSERT INTO zensatro.tblinoutdocs VALUES (trim(r[2])::numeric, trim(r[3])::numeric, nullif(trim(r[4]), '')::numeric,
        pk_inoutdocs.file_date(r[5]), pk_inoutdocs.file_date(r[6]), trim(r[7]), nullif(trim(r[8]), ''), trim(r[9]),
        trim(r[10]), trim(r[11]), trim(r[12]), nullif(trim(r[13]), '')::numeric, trim(r[14]));
    ELSIF upper(trim(r[1])) = 'U' THEN
      UPDATE zensatro.tblinoutdocs SET ddocumentdate = pk_inoutdocs.file_date(r[5]), drecgivdate = pk_inoutdocs.file_date(r[6]),
        cremarks = nullif(trim(r[8]), ''), ccouriercode = trim(r[10]), creference = trim(r[11])
      WHERE ntransaction = trim(r[2])::numeric AND nsubtransaction = trim(r[3])::numeric;
    ELSIF upper(trim(r[1])) = 'D' THEN
      DELETE FROM zensatro.tblinoutdocs WHERE ntransaction = trim(r[2])::numeric AND nsubtransaction = trim(r[3])::numeric;
    END IF;
  END LOOP;
  oresult := CASE WHEN upper(icuact) = 'D' THEN '99Record Deleted Successfully' ELSE '99Record Saved Successfully' END;
END $$;
CREATE PROCEDURE pk_inoutdocs.sp_genquantity(OUT oresult varchar, icuact varchar, intransaction numeric)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  UPDATE zensatro.tblinoutdocs SET nnumberofdocs = (SELECT count(*) FROM zensatro.tblinoutdocs WHERE ntransaction = intransaction)
  WHERE ntransaction = intransaction;
  oresult := '99';
END $$;
-- The roles its Add, Edit and Delete check (Checkrole), on its menu row; the seeded user holds them through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1421, 'FORMTRACKERDISPATCHEDADD', 'Form Tracker Dispatched Add', 144, 'ADD'),
(1422, 'FORMTRACKERDISPATCHEDEDIT', 'Form Tracker Dispatched Edit', 144, 'EDIT'),
(1423, 'FORMTRACKERDISPATCHEDDEL', 'Form Tracker Dispatched Delete', 144, 'DELETE');
