-- Data of the L&D brokerage masters. The screens name these tables over the database link
-- @CMLDLINK, which the Oracle stand-in drops (the link points back at this database).

-- Firms: the brokerage screens' firm list (FrmDpBase.GetFirmList) and firm check boxes.
CREATE TABLE IF NOT EXISTS zensatro.tblfirmcreation (
    cuserfirmcode varchar(10),
    cfirmname     varchar(100)
);
INSERT INTO zensatro.tblfirmcreation (cuserfirmcode, cfirmname) VALUES ('1', 'CCM SECURITIES LTD');

-- Product Scheme Master: the scheme and what it selects of DP schemes, trading platforms, charges, e-mail and SMS plans.
CREATE TABLE IF NOT EXISTS zensatro.tblproductscheme (
    cproductcode varchar(20), cproductname varchar(100), nvalidityperiod numeric, dfromdate date, denddate date,
    nsubscriptionamount numeric, caccounttype varchar(10), cfirmtype varchar(10), nreversalflag numeric, nsendtomarginschedular numeric
);
CREATE TABLE IF NOT EXISTS zensatro.tblplatform (cplatformcode varchar(20));
CREATE TABLE IF NOT EXISTS zensatro.tbldpscheme (cdpscheme varchar(20));
CREATE TABLE IF NOT EXISTS zensatro.tblchargesplan (cchargescode varchar(20), cchargesdescription varchar(100));
CREATE TABLE IF NOT EXISTS zensatro.tblemailsmsplan (cemailsmsscheme varchar(20), nduration numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductdp (cproductcode varchar(20), nselect numeric, caccounttype varchar(10), cdpscheme varchar(20), nchargeamount numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductplatform (cproductcode varchar(20), nselect numeric, caccounttype varchar(10), cplatformcode varchar(20), nchargeamount numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductcharge (cproductcode varchar(20), nselect numeric, caccounttype varchar(10), cchargescode varchar(20), cchargesdescription varchar(100), nchargeamount numeric, ninclusive numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductemail (cproductcode varchar(20), nselect numeric, cemailsmsscheme varchar(20), nduration numeric, nchargeamount numeric, ninclusive numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductsms (cproductcode varchar(20), nselect numeric, cemailsmsscheme varchar(20), nduration numeric, nchargeamount numeric, ninclusive numeric);
INSERT INTO zensatro.tblplatform VALUES ('NSE'), ('BSE');
INSERT INTO zensatro.tbldpscheme VALUES ('BASIC');
INSERT INTO zensatro.tblchargesplan VALUES ('AMC', 'Annual maintenance');
INSERT INTO zensatro.tblemailsmsplan VALUES ('MONTHLY', 30);

-- Carry Forward Brokerage: the brokerage code per firm, with its minimum and whether it is the firm's default.
CREATE TABLE IF NOT EXISTS zensatro.tblcarryfwdbrokmaster (
    cfirmnumber varchar(10), cbrokcode varchar(20), cbrokname varchar(100), nbrokmin numeric, cbrokdefault varchar(1)
);

-- Error log (shared; the client's error handler writes each error it shows here).
CREATE TABLE IF NOT EXISTS zensatro.tblccmerrors (
    dtrandate timestamp, coption varchar(200), cerrorprocedure varchar(200), cerrorlineno varchar(20), cerrormessage varchar(4000),
    cloginuser varchar(30), cdbstring varchar(100), cversionno varchar(30), cmachineip varchar(50), csource varchar(10), cisemailed varchar(1)
);
-- Oracle's SYS_CONTEXT('USERENV', ...) as the error log asks it: the client's address, the session user.
CREATE OR REPLACE FUNCTION zensatro.sys_context(namespace varchar, parameter varchar) RETURNS varchar
LANGUAGE sql STABLE AS $$
  SELECT CASE lower(parameter) WHEN 'ip_address' THEN host(inet_client_addr()) WHEN 'session_user' THEN upper(session_user) END
$$;

-- Sub-Broker master (frmUtisubbrokerMast): the code and name, saved by its procedure as db/120's code masters are.
CREATE TABLE IF NOT EXISTS zensatro.tblutisubbrokermast (nsubbrokercode numeric PRIMARY KEY, csubbrokername varchar(100));
CREATE PROCEDURE zensatro.sp_utisubbrokermast(OUT oresult varchar, IN iuact varchar, IN insubbrokercode numeric, IN icsubbrokername varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblutisubbrokermast', 'nsubbrokercode', 'csubbrokername', iuact, insubbrokercode, icsubbrokername);
END $$;

-- The saves the brokerage screens send through a service of their own run as procedures of the name they give
-- (ExecNamedProcedure, LdBrokerage.Members.vb): the result first, then the caller's fields in the order it sends
-- them. Each keeps the record it is sent, by firms and brokerage code; a mode D deletes it.
-- Normal brokerage (ExecuteSchema "ATG_CMBrokerage"): the reply is 99~message.
CREATE TABLE IF NOT EXISTS zensatro.tblldcmbrokerage (
    cfirms varchar(200), cyear varchar(10), cmode varchar(10), cbrokcode varchar(20), cbrokname varchar(100), nminbrok varchar(20),
    cisdefault varchar(10), nmintotalbrok varchar(20), cminapplicability varchar(20), cslabs text, csavedtime varchar(20),
    nmaxorderbrok varchar(20), ccurrency varchar(10), nfarmonthmini varchar(20), nminorderper varchar(20), nfomaxbrok varchar(20),
    nmintotalcashbrok varchar(20), nmaxorderbrokleg2 varchar(20), ntotalbrokleg2 varchar(20), nopenbrok varchar(20), nlotwisebrok varchar(20)
);
CREATE PROCEDURE zensatro.atg_cmbrokerage(OUT oresult varchar, i1 varchar, i2 varchar, i3 varchar, i4 varchar, i5 varchar, i6 varchar,
    i7 varchar, i8 varchar, i9 varchar, i10 varchar, i11 varchar, i12 varchar, i13 varchar, i14 varchar, i15 varchar, i16 varchar,
    i17 varchar, i18 varchar, i19 varchar, i20 varchar, i21 varchar, i22 varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tblldcmbrokerage WHERE cfirms = i2 AND cbrokcode = i5;
  IF i4 <> 'D' THEN
    INSERT INTO zensatro.tblldcmbrokerage VALUES (i2, i3, i4, i5, i6, i7, i8, i9, i10, i11, i12, i13, i14, i15, i16, i17, i18, i19, i20, i21, i22);
  END IF;
  oresult := '99~' || CASE WHEN i4 = 'D' THEN 'Record Deleted Successfully' ELSE 'Record Saved Successfully' END;
END $$;

-- Option writer brokerage (ExecTransaction "OPTIONBROKER_INSERT"): the reply is 99|brokerage code.
CREATE TABLE IF NOT EXISTS zensatro.tbloptionbroker (
    cconversationid varchar(50), cfirms varchar(200), cuserid varchar(30), ccucat varchar(10), cbrok varchar(20), cbrokdesc varchar(100),
    cisdefault varchar(10), nminbrok varchar(20), cslabs text, centityoperation varchar(10), csessionid varchar(50)
);
CREATE PROCEDURE zensatro.optionbroker_insert(OUT oresult varchar, i1 varchar, i2 varchar, i3 varchar, i4 varchar, i5 varchar, i6 varchar,
    i7 varchar, i8 varchar, i9 varchar, i10 varchar, i11 varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tbloptionbroker WHERE cfirms = i2 AND cbrok = i5;
  IF i4 <> 'D' THEN
    INSERT INTO zensatro.tbloptionbroker VALUES (i1, i2, i3, i4, i5, i6, i7, i8, i9, i10, i11);
  END IF;
  oresult := '99|' || coalesce(i5, '');
END $$;

-- Turnover brokerage (InitiateCommand "CALL SP_SET_CM_TURNOVERSLAB_TEMP(...)", whose list repeats the call first):
-- the reply is 99;brokerage code.
CREATE TABLE IF NOT EXISTS zensatro.tblcmturnoverslab (
    cfirms varchar(200), cterminalid varchar(30), cmode varchar(10), cbrokcode varchar(20), cbrokname varchar(100), nminbrok varchar(20),
    cisdefault varchar(10), nfreeintraday varchar(20), nfreedelivery varchar(20), nsubsccharge varchar(20), csubscinterval varchar(30),
    cturnschtype varchar(30), cturninterval varchar(30), cslabs text, clogmode varchar(10), cuser varchar(30), ncrossbrokapply varchar(20)
);
CREATE PROCEDURE zensatro.sp_set_cm_turnoverslab_temp(OUT oresult varchar, i1 varchar, i2 varchar, i3 varchar, i4 varchar, i5 varchar,
    i6 varchar, i7 varchar, i8 varchar, i9 varchar, i10 varchar, i11 varchar, i12 varchar, i13 varchar, i14 varchar, i15 varchar,
    i16 varchar, i17 varchar, i18 varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tblcmturnoverslab WHERE cfirms = i2 AND cbrokcode = i5;
  IF i4 <> 'D' THEN
    INSERT INTO zensatro.tblcmturnoverslab VALUES (i2, i3, i4, i5, i6, i7, i8, i9, i10, i11, i12, i13, i14, i15, i16, i17, i18);
  END IF;
  oresult := '99;' || coalesce(i5, '');
END $$;

-- Terminal brokerage (LdError "DisplayDesktopTerminalBrok", whose list names the command first; its default comes
-- as "Isdefault" followed by the screen's IsDefault, which holds "" when the box is ticked and "I" when not, and is
-- kept as Y or N): the reply is 99|message.
CREATE TABLE IF NOT EXISTS zensatro.tbldesktopterminalbrok (
    cfirms varchar(200), cmode varchar(10), ccucat varchar(10), cbrokcode varchar(20), cterminal varchar(30), cisdefault varchar(20),
    nminbrok varchar(20), ctermdetail text, cnarration varchar(100), cresdb varchar(50), cminapplicable varchar(20), nfarcontractbrok varchar(20)
);
CREATE PROCEDURE zensatro.displaydesktopterminalbrok(OUT oresult varchar, i1 varchar, i2 varchar, i3 varchar, i4 varchar, i5 varchar,
    i6 varchar, i7 varchar, i8 varchar, i9 varchar, i10 varchar, i11 varchar, i12 varchar, i13 varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tbldesktopterminalbrok WHERE cfirms = i2 AND cbrokcode = i5;
  IF i4 <> 'D' THEN
    INSERT INTO zensatro.tbldesktopterminalbrok VALUES (i2, i3, i4, i5, i6, CASE WHEN i7 = 'Isdefault' THEN 'Y' ELSE 'N' END, i8, i9, i10, i11, i12, i13);
  END IF;
  oresult := '99|' || CASE WHEN i4 = 'D' THEN 'Record Deleted Successfully' ELSE 'Record Saved Successfully' END;
END $$;

-- Normal device brokerage (SendParamtoGateService "DefineBroker"): the reply is 99|brokerage code.
CREATE TABLE IF NOT EXISTS zensatro.tbldefinebroker (
    csecurity varchar(10), cfirms varchar(200), cprovider varchar(10), cmode varchar(10), cbrokcode varchar(20), cdevice varchar(50),
    cbrokname varchar(100), nmintotalbrok varchar(20), cisdefault varchar(10), nminbrok varchar(20), cminapplicability varchar(20),
    cslabs text, cprofile varchar(20), caddress varchar(50), nmaxorderbrok varchar(20), nfarcontractbrok varchar(20),
    nminorderper varchar(20), nfomaxbrok varchar(20), nmintotalcashbrok varchar(20), nmaxorderbrokleg2 varchar(20),
    nmintotalbrokleg2 varchar(20), nmaxopenposbrok varchar(20), nopenposlotwisebrok varchar(20)
);
CREATE PROCEDURE zensatro.definebroker(OUT oresult varchar, i1 varchar, i2 varchar, i3 varchar, i4 varchar, i5 varchar, i6 varchar,
    i7 varchar, i8 varchar, i9 varchar, i10 varchar, i11 varchar, i12 varchar, i13 varchar, i14 varchar, i15 varchar, i16 varchar,
    i17 varchar, i18 varchar, i19 varchar, i20 varchar, i21 varchar, i22 varchar, i23 varchar)
LANGUAGE plpgsql AS $$
BEGIN
  DELETE FROM zensatro.tbldefinebroker WHERE cfirms = i2 AND cbrokcode = i5;
  IF i4 <> 'D' THEN
    INSERT INTO zensatro.tbldefinebroker VALUES (i1, i2, i3, i4, i5, i6, i7, i8, i9, i10, i11, i12, i13, i14, i15, i16, i17, i18, i19, i20, i21, i22, i23);
  END IF;
  oresult := '99|' || coalesce(i5, '');
END $$;
-- Its code check (CheckCodeExist) reads the code column of the table its period mapping names, both BrokCode, as
-- the normal brokerage's does (PartFrmJobBrok): the codes the two saves keep.
CREATE VIEW zensatro.brokcode AS SELECT cbrokcode AS brokcode FROM zensatro.tbldefinebroker
  UNION ALL SELECT cbrokcode FROM zensatro.tblldcmbrokerage;
-- Its list, slab grid and record queries (TORVEDOR's getNormalDeviceBrok) read the back office's brokerage lists.
CREATE SCHEMA IF NOT EXISTS files;
GRANT USAGE ON SCHEMA files TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA files GRANT ALL ON TABLES TO dba;
CREATE TABLE files.ld_masters_ (brokcode varchar(20), scripcode varchar(20), name varchar(50), grade numeric, dis varchar(1));
CREATE TABLE files.broklist_ (brokcode varchar(20), brokname varchar(100));
CREATE TABLE files.lduser_ (brokcode varchar(20), firm varchar(10), userlevel numeric);
CREATE TABLE files.lduserx__ (brokcode varchar(20));
CREATE TABLE files.ld_slabbrok_ (name varchar(50));

-- Product Scheme Master's save and delete (sp_Productschememasterccm, frmProductSchemeMaster): the scheme and its
-- selected platforms, DP schemes, charges, e-mail and SMS plans, each list as rows ending in "|" of fields ending
-- in "~" (fillgrvwdetails). The reply is 99 and the message, or 98Error and the message.
CREATE PROCEDURE zensatro.sp_productschememasterccm(OUT oresult varchar, icuseraction varchar, infinancialyear numeric,
    icproductcode varchar, icproductname varchar, invalidityperiod numeric, idfromdate varchar, idenddate varchar,
    insubscriptionamt numeric, icaccounttype varchar, icfirmtype varchar, inreversal numeric, insendtomargschedule numeric,
    icplatformfile varchar, icdpschemefile varchar, icchargesfile varchar, icemailfile varchar, icsmsfile varchar)
LANGUAGE plpgsql AS $$
DECLARE r text; f text[];
BEGIN
  IF icuseraction = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblproductscheme WHERE cproductcode = icproductcode) THEN
    oresult := '98Error' || 'Product Code ' || icproductcode || ' already exists';
    RETURN;
  END IF;
  DELETE FROM zensatro.tblproductscheme WHERE cproductcode = icproductcode;
  DELETE FROM zensatro.tblproductplatform WHERE cproductcode = icproductcode;
  DELETE FROM zensatro.tblproductdp WHERE cproductcode = icproductcode;
  DELETE FROM zensatro.tblproductcharge WHERE cproductcode = icproductcode;
  DELETE FROM zensatro.tblproductemail WHERE cproductcode = icproductcode;
  DELETE FROM zensatro.tblproductsms WHERE cproductcode = icproductcode;
  IF icuseraction = 'D' THEN
    oresult := '99Record Deleted Successfully';
    RETURN;
  END IF;
  INSERT INTO zensatro.tblproductscheme VALUES (icproductcode, icproductname, invalidityperiod, to_date(idfromdate, 'DD-Mon-YYYY'),
    to_date(idenddate, 'DD-Mon-YYYY'), insubscriptionamt, icaccounttype, icfirmtype, inreversal, insendtomargschedule);
  FOREACH r IN ARRAY string_to_array(coalesce(icplatformfile, ''), '|') LOOP
    CONTINUE WHEN r = '';
    f := string_to_array(r, '~');
    INSERT INTO zensatro.tblproductplatform VALUES (icproductcode, (f[1] IN ('1', 'True'))::int, f[2], f[3], nullif(f[4], '')::numeric);
  END LOOP;
  FOREACH r IN ARRAY string_to_array(coalesce(icdpschemefile, ''), '|') LOOP
    CONTINUE WHEN r = '';
    f := string_to_array(r, '~');
    INSERT INTO zensatro.tblproductdp VALUES (icproductcode, (f[1] IN ('1', 'True'))::int, f[2], f[3], nullif(f[4], '')::numeric);
  END LOOP;
  FOREACH r IN ARRAY string_to_array(coalesce(icchargesfile, ''), '|') LOOP
    CONTINUE WHEN r = '';
    f := string_to_array(r, '~');
    INSERT INTO zensatro.tblproductcharge VALUES (icproductcode, (f[1] IN ('1', 'True'))::int, f[2], f[3], f[4], nullif(f[5], '')::numeric, (f[6] IN ('1', 'True'))::int);
  END LOOP;
  FOREACH r IN ARRAY string_to_array(coalesce(icemailfile, ''), '|') LOOP
    CONTINUE WHEN r = '';
    f := string_to_array(r, '~');
    INSERT INTO zensatro.tblproductemail VALUES (icproductcode, (f[1] IN ('1', 'True'))::int, f[2], nullif(f[3], '')::numeric, nullif(f[4], '')::numeric, (f[5] IN ('1', 'True'))::int);
  END LOOP;
  FOREACH r IN ARRAY string_to_array(coalesce(icsmsfile, ''), '|') LOOP
    CONTINUE WHEN r = '';
    f := string_to_array(r, '~');
    INSERT INTO zensatro.tblproductsms VALUES (icproductcode, (f[1] IN ('1', 'True'))::int, f[2], nullif(f[3], '')::numeric, nullif(f[4], '')::numeric, (f[5] IN ('1', 'True'))::int);
  END LOOP;
  oresult := '99' || CASE WHEN icuseraction = 'U' THEN 'Record Updated Successfully' ELSE 'Record Saved Successfully' END;
END $$;

-- Carry Forward Brokerage's slabs (TBLCARRYFWDBROKDETAIL@CMLDLINK, whose rows the screen keeps by their ROWID) and
-- its save (PK_BROKERAGEMASTER.sp_carrybrokmaster, the package a schema): the code for each selected firm ("~" or
-- ","), its slabs as rows ending in "|" of fields ending in "~" (GetBrokerageDetail). The reply is 99~message, or
-- the ORA-20001 message the screen looks for.
CREATE TABLE IF NOT EXISTS zensatro.tblcarryfwdbrokdetail (
    cfirmnumber varchar(10), cbrokcode varchar(20), nstartrs numeric, nendrs numeric, nbrokrate numeric, cbrokrs varchar(5), rowid serial
);
CREATE SCHEMA IF NOT EXISTS pk_brokeragemaster;
GRANT USAGE ON SCHEMA pk_brokeragemaster TO dba;
CREATE PROCEDURE pk_brokeragemaster.sp_carrybrokmaster(OUT oresult varchar, icfirmnumber varchar, icfinancialyear varchar,
    icuseraction varchar, icbrokcode varchar, icbrokname varchar, icbrokdefault varchar, incontractbrok numeric, icbrokdetail varchar,
    icbrokslabcheckermaker varchar, icuser varchar)
LANGUAGE plpgsql AS $$
DECLARE firms text[] := array_remove(regexp_split_to_array(btrim(icfirmnumber), '\s*[~,]\s*'), ''); firm text; r text; f text[];
BEGIN
  IF icuseraction = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblcarryfwdbrokmaster WHERE cbrokcode = icbrokcode AND cfirmnumber = ANY (firms)) THEN
    oresult := '98ORA-20001:Brokerage Code ' || icbrokcode || ' already exists';
    RETURN;
  END IF;
  FOREACH firm IN ARRAY firms LOOP
    DELETE FROM zensatro.tblcarryfwdbrokmaster WHERE cfirmnumber = firm AND cbrokcode = icbrokcode;
    DELETE FROM zensatro.tblcarryfwdbrokdetail WHERE cfirmnumber = firm AND cbrokcode = icbrokcode;
    CONTINUE WHEN icuseraction = 'D';
    IF icbrokdefault = 'Y' THEN
      UPDATE zensatro.tblcarryfwdbrokmaster SET cbrokdefault = 'N' WHERE cfirmnumber = firm;
    END IF;
    INSERT INTO zensatro.tblcarryfwdbrokmaster VALUES (firm, icbrokcode, icbrokname, incontractbrok, icbrokdefault);
    FOREACH r IN ARRAY string_to_array(coalesce(icbrokdetail, ''), '|') LOOP
      CONTINUE WHEN r = '';
      f := string_to_array(r, '~');
      INSERT INTO zensatro.tblcarryfwdbrokdetail (cfirmnumber, cbrokcode, nstartrs, nendrs, nbrokrate, cbrokrs)
        VALUES (firm, icbrokcode, nullif(f[1], '')::numeric, nullif(f[2], '')::numeric, nullif(f[3], '')::numeric, f[4]);
    END LOOP;
  END LOOP;
  oresult := '99~' || CASE icuseraction WHEN 'D' THEN 'Record Deleted Successfully' WHEN 'U' THEN 'Record Updated Successfully' ELSE 'Record Saved Successfully' END;
END $$;

-- Brokerage Scheme Master (frmBrokschemeMaster): the scheme per firm and its jobbing, delivery, turnover and
-- extra-charge codes per exchange, book type and product, each valid up to a date; the screen keeps the detail rows
-- by their ROWID (rowidtochar). Its grids offer a row for each book group of the firm's exchanges (ldbo.exchgroup)
-- and product, all products where the firm's setup keeps brokerage per product.
CREATE TABLE IF NOT EXISTS zensatro.tblbrokscheme (
    cschemecode varchar(20), cfirmnumber varchar(10), cschemedesc varchar(100), nacopcharges numeric, cmarginmoney varchar(20),
    dstartdate date, denddate date, csebi10000retain varchar(1), nmarginmoneymin numeric, nmarginmoneymax numeric,
    cresbrokslabbounce varchar(1), crevertcschemecode varchar(20), ccheckschemewithdp varchar(1), cusername varchar(30)
);
CREATE TABLE IF NOT EXISTS zensatro.tblbrokschemejob (cschemecode varchar(20), cfirmnumber varchar(10), cexchcode varchar(10),
    cbooktype varchar(50), cjobbingbrokcode varchar(20), dvalidupto date, cgroupcode varchar(10), nprouctcode numeric, rowid serial);
CREATE TABLE IF NOT EXISTS zensatro.tblbrokschemedel (cschemecode varchar(20), cfirmnumber varchar(10), cexchcode varchar(10),
    cbooktype varchar(50), cdeliverybrokcode varchar(20), dvalidupto date, cgroupcode varchar(10), nprouctcode numeric, rowid serial);
CREATE TABLE IF NOT EXISTS zensatro.tblbrokschemeturn (cschemecode varchar(20), cfirmnumber varchar(10), cexchcode varchar(10),
    cbooktype varchar(50), cturnoverbrokcode varchar(20), dvalidupto date, cgroupcode varchar(10), nprouctcode numeric, rowid serial);
CREATE TABLE IF NOT EXISTS zensatro.tblbrokschemeextra (cschemecode varchar(20), cfirmnumber varchar(10), cexchcode varchar(10),
    cbooktype varchar(50), cextrachargescode varchar(20), dvalidupto date, cgroupcode varchar(10), nprouctcode numeric, rowid serial);
CREATE TABLE IF NOT EXISTS ldbo.tblsetupparameters (cfirmnumber varchar(10), cproductseperatebrokerage varchar(1));
INSERT INTO ldbo.tblsetupparameters VALUES ('1', 'Y');
-- Oracle's ROWIDTOCHAR of the rowid column these tables keep.
CREATE OR REPLACE FUNCTION zensatro.rowidtochar(r anyelement) RETURNS varchar LANGUAGE sql IMMUTABLE AS $$ SELECT r::varchar $$;

-- sp_brokschememaster: adds (I), changes (U) or deletes (D) a firm's scheme. Its four files, sent by FTP into the
-- import folder (icfiledir), hold a row per grid line (exchange|book type|code|valid upto dd/mm/yyyy|product
-- description|group code|product code|firm|rowid) and end with "||||"; a line whose code is blank or NIL sets none.
CREATE PROCEDURE zensatro.sp_brokschememaster(OUT oresult varchar, icuact varchar, icschemecode varchar, icschemedesc varchar,
    icfirmnumber varchar, icfilejobbing varchar, icfiledelivery varchar, icfileturnover varchar, icfileextra varchar,
    icfiledir varchar, inacopcharges numeric, icmarginmoney varchar, icstartdate varchar, icenddate varchar,
    icsebi10000retain varchar, inmarginmoneymin numeric, inmarginmoneymax numeric, icusername varchar,
    icresbrokslabbounce varchar DEFAULT 'N', icrevertcschemecode varchar DEFAULT NULL, iccheckschemewithdp varchar DEFAULT 'N')
LANGUAGE plpgsql AS $$
DECLARE d record; f text[];
BEGIN
  IF icuact = 'I' AND EXISTS (SELECT 1 FROM zensatro.tblbrokscheme WHERE cschemecode = icschemecode AND cfirmnumber = icfirmnumber) THEN
    oresult := '01Scheme Code ' || icschemecode || ' already exists';
    RETURN;
  END IF;
  DELETE FROM zensatro.tblbrokscheme WHERE cschemecode = icschemecode AND cfirmnumber = icfirmnumber;
  FOR d IN SELECT * FROM (VALUES ('tblbrokschemejob', 'cjobbingbrokcode', icfilejobbing), ('tblbrokschemedel', 'cdeliverybrokcode', icfiledelivery),
                                 ('tblbrokschemeturn', 'cturnoverbrokcode', icfileturnover), ('tblbrokschemeextra', 'cextrachargescode', icfileextra)) AS t(tbl, col, file) LOOP
    EXECUTE format('DELETE FROM zensatro.%I WHERE cschemecode = $1 AND cfirmnumber = $2', d.tbl) USING icschemecode, icfirmnumber;
    CONTINUE WHEN icuact = 'D';
    FOR f IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(icfiledir, d.file) AS l LOOP
      CONTINUE WHEN btrim(coalesce(f[1], '')) = '' OR upper(btrim(coalesce(f[3], ''))) IN ('', 'NIL');
      EXECUTE format('INSERT INTO zensatro.%I (cschemecode, cfirmnumber, cexchcode, cbooktype, %I, dvalidupto, cgroupcode, nprouctcode)
                      VALUES ($1, $2, $3, $4, $5, to_date(split_part($6, '' '', 1), ''DD/MM/YYYY''), $7, $8)', d.tbl, d.col)
        USING icschemecode, icfirmnumber, btrim(f[1]), btrim(f[2]), btrim(f[3]), btrim(f[4]), btrim(f[6]), nullif(btrim(f[7]), '')::numeric;
    END LOOP;
  END LOOP;
  IF icuact = 'D' THEN
    oresult := '99Record Deleted Successfully';
    RETURN;
  END IF;
  INSERT INTO zensatro.tblbrokscheme VALUES (icschemecode, icfirmnumber, icschemedesc, inacopcharges, nullif(icmarginmoney, ''),
    to_date(nullif(icstartdate, ''), 'DD/MM/YYYY'), to_date(nullif(icenddate, ''), 'DD/MM/YYYY'), icsebi10000retain, inmarginmoneymin,
    inmarginmoneymax, icresbrokslabbounce, nullif(icrevertcschemecode, ''), iccheckschemewithdp, icusername);
  oresult := '99' || CASE WHEN icuact = 'U' THEN 'Record Updated Successfully' ELSE 'Record Saved Successfully' END;
END $$;

-- Bulk brokerage update (frmLDBulkBrokUpdate): the back office's brokerage codes of its clients (ldfibs.code), by
-- exchange, book group and product, each valid up to a date: jobbing, delivery, turnover and extra charges.
CREATE TABLE IF NOT EXISTS ldbo.clientjob (firmnumber varchar(10), code varchar(20), exchange varchar(10), bookcode varchar(10), brokcode varchar(20), dvalidupto date, nproductcode numeric);
CREATE TABLE IF NOT EXISTS ldbo.clientdel (LIKE ldbo.clientjob);
CREATE TABLE IF NOT EXISTS ldbo.clientturn (LIKE ldbo.clientjob);
CREATE TABLE IF NOT EXISTS ldbo.clientextra (LIKE ldbo.clientjob);
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, ctermcode) VALUES ('1', 'CL01', 'CL01', 'ASHA RAO', 'Client', 'T101');
INSERT INTO ldbo.clientjob VALUES ('1', 'CL01', 'NSE', 'N', 'JOB00', DATE '2999-12-31', 0);
-- The rows of the last file that could not be taken, with the reason (the screen lists them after Import).
CREATE TABLE IF NOT EXISTS zensatro.tbltempbulkbrok (cclientcode varchar(20), cterminalid varchar(20), cfirmnumber varchar(10),
    cbrokcode varchar(20), cexchange varchar(10), cbooktype varchar(10), ccutoffdate varchar(20), cprodcode varchar(10), cstatus varchar(100));

-- sp_upbulkbrok: reads the CSV file sent by FTP into the import folder (icfiledir; a header line, then terminal code,
-- brokerage code, exchange, book type code, valid up to dd/mm/yyyy, default product) and checks each row: the
-- terminal's client in the firm, the code in the brokerage type's master. Import (ictransmittold N) only checks;
-- Transmit (Y) also sets each good row's code for the client, replacing the one valid up to the same date.
CREATE PROCEDURE zensatro.sp_upbulkbrok(OUT oresult varchar, icbroktype varchar, icfirmnumber varchar, ictransmittold varchar,
    icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql AS $$
DECLARE r text[]; lcclient varchar; lcstatus varchar; lngood integer := 0; lnbad integer := 0; lnfound integer;
  lctable varchar := CASE upper(icbroktype) WHEN 'JOBBING' THEN 'clientjob' WHEN 'DELIVERY' THEN 'clientdel' WHEN 'TURNOVER' THEN 'clientturn' ELSE 'clientextra' END;
  lcmaster varchar := CASE upper(icbroktype) WHEN 'JOBBING' THEN 'jobmast' WHEN 'DELIVERY' THEN 'delmast' WHEN 'TURNOVER' THEN 'turnoverbrokmast' END;
BEGIN
  DELETE FROM zensatro.tbltempbulkbrok;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, icfilename) LOOP
    CONTINUE WHEN btrim(r[1]) = 'Terminal Code';
    r := array_cat(r, ARRAY['', '', '', '', '', '']);
    SELECT code INTO lcclient FROM zensatro.ldfibs WHERE firmnumber = icfirmnumber AND ctermcode = btrim(r[1]) LIMIT 1;
    lcstatus := NULL;
    IF lcclient IS NULL THEN
      lcstatus := 'Terminal Code Not Found';
    ELSIF btrim(r[5]) !~ '^\d{2}/\d{2}/\d{4}$' THEN
      lcstatus := 'Invalid Valid Up to date';
    ELSE
      IF lcmaster IS NULL THEN
        SELECT count(*) INTO lnfound FROM ldbo.tblclientchargesmaster WHERE cfirmnumber = icfirmnumber AND cchargecode = btrim(r[2]);
      ELSE
        EXECUTE format('SELECT count(*) FROM ldbo.%I WHERE firmnumber = $1 AND brokcode = $2', lcmaster) INTO lnfound USING icfirmnumber, btrim(r[2]);
      END IF;
      IF lnfound = 0 THEN lcstatus := 'Brokerage Code Not Found'; END IF;
    END IF;
    IF lcstatus IS NOT NULL THEN
      INSERT INTO zensatro.tbltempbulkbrok VALUES (lcclient, btrim(r[1]), icfirmnumber, btrim(r[2]), btrim(r[3]), btrim(r[4]), btrim(r[5]), btrim(r[6]), lcstatus);
      lnbad := lnbad + 1;
      CONTINUE;
    END IF;
    lngood := lngood + 1;
    CONTINUE WHEN ictransmittold <> 'Y';
    EXECUTE format('DELETE FROM ldbo.%I WHERE firmnumber = $1 AND code = $2 AND exchange = $3 AND bookcode = $4 AND nproductcode = $5 AND dvalidupto = $6', lctable)
      USING icfirmnumber, lcclient, btrim(r[3]), btrim(r[4]), coalesce(nullif(btrim(r[6]), '')::numeric, 0), to_date(btrim(r[5]), 'DD/MM/YYYY')::date;
    EXECUTE format('INSERT INTO ldbo.%I VALUES ($1, $2, $3, $4, $5, $6, $7)', lctable)
      USING icfirmnumber, lcclient, btrim(r[3]), btrim(r[4]), btrim(r[2]), to_date(btrim(r[5]), 'DD/MM/YYYY')::date, coalesce(nullif(btrim(r[6]), '')::numeric, 0);
  END LOOP;
  oresult := '99' || lngood || CASE WHEN ictransmittold = 'Y' THEN ' Records Updated, ' ELSE ' Records Valid, ' END || lnbad || ' Records Failed';
END $$;
