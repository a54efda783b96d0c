-- Data of the L&D brokerage masters (group B-LD-brokerage). The screens name these tables over the database link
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
  oresult := '99|' || i5;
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
  oresult := '99;' || i5;
END $$;

-- Terminal brokerage (LdError "DisplayDesktopTerminalBrok", whose list names the command first; its default comes
-- as "Isdefault" followed by True or False): the reply is 99|message.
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
    INSERT INTO zensatro.tbldesktopterminalbrok VALUES (i2, i3, i4, i5, i6, i7, i8, i9, i10, i11, i12, i13);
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
  oresult := '99|' || i5;
END $$;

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
