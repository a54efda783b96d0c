-- The Beneficiary Master's save and Client Brokerage Updation's save.

-- Beneficiary Master (FrmLdBeneficiaryMaster, GetProcedure): add ("I": a row for each firm of the comma-ended list),
-- change ("U": the rows of the code in the firms ticked take the fields given) or delete ("D") a beneficiary account of
-- ldbo.tblbeneficiarymaster (db/154). The reply is 99, a separator and the message, or another code and the reason.
CREATE PROCEDURE zensatro.sp_ldbeneficiarymaster(OUT oresult varchar, IN icuseraction varchar, IN icfirmnumber varchar,
    IN icfinancialyear varchar, IN icbendpcode varchar, IN icbendpid varchar, IN icdescription varchar,
    IN icmarginaccount varchar, IN icsegment varchar, IN inproductcode numeric, IN innbfcapprovedscrips numeric,
    IN icmarginexchangecode varchar, IN inpledgeaccountt numeric, IN incmaccountt numeric)
LANGUAGE plpgsql AS $$
DECLARE
  firms varchar[] := ARRAY(SELECT zensatro.ld_firmlist(icfirmnumber));
  code varchar := trim(coalesce(icbendpcode, ''));
  n integer;
BEGIN
  IF cardinality(firms) = 0 THEN oresult := '01~Select a firm.'; RETURN; END IF;
  IF icuseraction = 'I' AND EXISTS (SELECT 1 FROM ldbo.tblbeneficiarymaster WHERE cbendpcode = code AND cfirmnumber = ANY (firms)) THEN
    oresult := '01~Beneficiary Code ' || code || ' already exists.';
    RETURN;
  END IF;
  DELETE FROM ldbo.tblbeneficiarymaster WHERE cbendpcode = code AND cfirmnumber = ANY (firms);
  GET DIAGNOSTICS n = ROW_COUNT;
  IF icuseraction = 'D' THEN
    oresult := CASE WHEN n = 0 THEN '01~No record found to Delete.' ELSE '99~Deleted Successfully.' END;
    RETURN;
  END IF;
  INSERT INTO ldbo.tblbeneficiarymaster (cfirmnumber, cbendpid, cbendpcode, cdescription, cmarginaccount, csegment,
      nproductcode, nnbfcapprovedscrips, cmarginexchange, npledgeaccount, ncmaccount)
    SELECT f, trim(icbendpid), code, trim(icdescription), icmarginaccount, trim(icsegment), inproductcode,
           innbfcapprovedscrips, trim(icmarginexchangecode), inpledgeaccountt, incmaccountt
    FROM unnest(firms) f;
  oresult := CASE WHEN icuseraction = 'I' THEN '99~Saved Successfully.' ELSE '99~Updated Successfully.' END;
END $$;

-- Client Brokerage Updation's save (frmClientBrokUpdation_frmSave, PK_MODIFICATIONMASTER.sp_updateBrokDetails, the
-- package a schema): the client's products file (description, flag, status quo, code, debit, credit, firm; comma
-- separated) replaces its products in the firm, and each brokerage file (exchange|book type|code|valid upto|product
-- description|group|product code|firm|row id, db/124's tables) changes the rows it names by row id and adds those with
-- row id 0 whose code is not NIL. The files are in the import folder (icfiledirectory), where the screen's FTP puts
-- them. The reply is 99 and the message.
CREATE SCHEMA IF NOT EXISTS pk_modificationmaster;
GRANT USAGE ON SCHEMA pk_modificationmaster TO dba;
CREATE PROCEDURE pk_modificationmaster.sp_updatebrokdetails(OUT oresult varchar, icuact varchar,
    incommonclientnumber numeric, icfileproduct varchar, icfilejobbing varchar, icfiledelivery varchar,
    icfileturnover varchar, icfileextra varchar, icfiledirectory varchar, icfirmnumber varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  r text[];
  f text[];
  t record;
BEGIN
  DELETE FROM zensatro.tblldclproduct WHERE ncommonclientnumber = incommonclientnumber AND cfirmnumber = icfirmnumber;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icfileproduct) LOOP
    INSERT INTO zensatro.tblldclproduct VALUES (incommonclientnumber, btrim(r[7]), nullif(btrim(r[4]), '')::numeric,
      btrim(r[1]), btrim(r[2]), btrim(r[3]), nullif(btrim(r[5]), '')::numeric, nullif(btrim(r[6]), '')::numeric);
  END LOOP;
  FOR t IN SELECT * FROM (VALUES (icfilejobbing, 'tblldcljobbingbrok', 'cjobbingbrokcode'),
      (icfiledelivery, 'tblldcldeliverybrok', 'cdeliverybrokcode'), (icfileturnover, 'tblldclturnover', 'cturnoverbrokcode'),
      (icfileextra, 'tblldclextracharges', 'cextrachargescode')) v(cfile, ctable, ccolumn) LOOP
    FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, t.cfile) LOOP
      f := string_to_array(array_to_string(r, ','), '|');
      CONTINUE WHEN coalesce(btrim(f[1]), '') = '';
      IF coalesce(btrim(f[9]), '0') <> '0' THEN
        EXECUTE format('UPDATE zensatro.%I SET %I = $1, dvalidupto = $2 WHERE rowid = $3 AND ncommonclientnumber = $4',
            t.ctable, t.ccolumn)
          USING btrim(f[3]), to_date(split_part(btrim(f[4]), ' ', 1), 'DD/MM/YYYY'), btrim(f[9])::integer, incommonclientnumber;
      ELSIF btrim(f[3]) <> 'NIL' THEN
        EXECUTE format('INSERT INTO zensatro.%I (ncommonclientnumber, %I, cfirmnumber, cexchcode, cbooktype, dvalidupto,'
            ' cgroupcode, nprouctcode) VALUES ($1, $2, $3, $4, $5, $6, $7, $8)', t.ctable, t.ccolumn)
          USING incommonclientnumber, btrim(f[3]), btrim(f[8]), btrim(f[1]), btrim(f[2]),
                to_date(split_part(btrim(f[4]), ' ', 1), 'DD/MM/YYYY'), btrim(f[6]), nullif(btrim(f[7]), '')::numeric;
      END IF;
    END LOOP;
  END LOOP;
  oresult := '99Brokerage Details Updated Successfully';
END $$;
