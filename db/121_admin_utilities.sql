-- Administration and utilities: the roles that the screens check,
-- the procedures that create users, give roles and set each user's menu, and the tables the utility
-- screens read and write.
-- Users are database logins and roles database roles (dba_role_privs, 020_dictionary.sql), as in Oracle:
-- the procedures create and grant them, so they run with their owner's rights (SECURITY DEFINER).
-- The screens hand a procedure a CSV file by name and folder: the file they wrote and sent by FTP into the
-- database's import folder (utl_file_dir of v$parameter); the procedure reads it there.
-- Results are "99" and a message when done, another code and the reason otherwise.

-- Logins are kept by the server, not the database: the users that frmUser made in an earlier database go with it.
DO $$
DECLARE r record;
BEGIN
  FOR r IN SELECT rolname FROM pg_roles WHERE shobj_description(oid, 'pg_authid') = 'user made by frmUser' LOOP
    EXECUTE format('DROP ROLE %I', r.rolname);
  END LOOP;
END $$;

-- Roles the screens check (Checkrole: a role named here needs a grant, or DBA/ADMIN), each on its menu row.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1, 'SMSSETTING', 'SMS Setting', 463, 'ADD'),
(2, 'SENDSMS', 'Send SMS', 464, 'ADD'),
(3, 'DOMAINNAME', 'Email Domain Master', 231, 'ADD'),
(4, 'SETRESETMANDATORY', 'Set/Reset Mandatory Fields', 454, 'ADD'),
(5, 'DISPLAYSETTING', 'Display Settings', 101, 'ADD'),
(6, 'SETRESETMENU', 'Set Menu Level', 443, 'ADD'),
(7, 'USERWISEROLESAVE', 'User Wise Role Save', 441, 'ADD'),
(8, 'FTPTRANSFER', 'FTP Transfer (Check Updates download)', 471, 'ADD'),
(9, 'COMPPARAMETEREDIT', 'Company Parameter Edit', 439, 'EDIT');

CREATE FUNCTION zensatro.make_listed_role(rolename varchar) RETURNS void
LANGUAGE plpgsql AS $$
DECLARE s text;
BEGIN
  -- made afresh, as the database is: no grant of an earlier database stays
  EXECUTE format('DROP ROLE IF EXISTS %I', rolename);
  EXECUTE format('CREATE ROLE %I NOLOGIN', rolename);
  -- as the program's roles carry its tables' grants, a user holding one reads and writes them, and those of the
  -- schemas that its links (table@link) reach
  FOREACH s IN ARRAY ARRAY['zensatro', 'ldbo', 'dpcdsl', 'dpnsdl', 'ldmdm'] LOOP
    EXECUTE format('GRANT USAGE ON SCHEMA %I TO %I', s, rolename);
    EXECUTE format('GRANT ALL ON ALL TABLES IN SCHEMA %I TO %I', s, rolename);
    EXECUTE format('GRANT ALL ON ALL SEQUENCES IN SCHEMA %I TO %I', s, rolename);
    EXECUTE format('ALTER DEFAULT PRIVILEGES IN SCHEMA %I GRANT ALL ON TABLES TO %I', s, rolename);
    EXECUTE format('ALTER DEFAULT PRIVILEGES IN SCHEMA %I GRANT ALL ON SEQUENCES TO %I', s, rolename);
  END LOOP;
END $$;

DO $$
DECLARE r record;
BEGIN
  FOR r IN SELECT lower(crolecode) AS rolename FROM zensatro.tblcmroleslookup LOOP
    PERFORM zensatro.make_listed_role(r.rolename);
  END LOOP;
END $$;

-- The roles that later files list are made as they are listed, so that Create User and Userwise Roles grant them too.
CREATE FUNCTION zensatro.make_role_listed() RETURNS trigger
LANGUAGE plpgsql AS $$
BEGIN
  PERFORM zensatro.make_listed_role(lower(NEW.crolecode));
  RETURN NULL;
END $$;
CREATE TRIGGER tblcmroleslookup_role AFTER INSERT ON zensatro.tblcmroleslookup
  FOR EACH ROW EXECUTE FUNCTION zensatro.make_role_listed();

-- The lines of a CSV file in the import folder, each split at its commas (the byte-order mark that the
-- client's default encoding writes first is dropped).
CREATE FUNCTION zensatro.read_import_file(p_folder varchar, p_file varchar) RETURNS SETOF text[]
LANGUAGE sql SECURITY DEFINER AS $$
  SELECT string_to_array(line, ',')
  FROM regexp_split_to_table(replace(pg_read_file(rtrim(p_folder, '/') || '/' || ltrim(p_file, '/')), U&'\FEFF', ''), E'\r?\n') AS line
  WHERE replace(line, ',', '') <> ''
$$;

-- frmUser: add (I), change (U) or delete (D) a user: its login, its user level row and the roles that the
-- role file (code, description, Y/N) marks.
CREATE PROCEDURE zensatro.sp_createuser(OUT oresult varchar, icuact varchar, icoperator varchar, iclevel varchar,
    icadmin varchar, icpwdchange varchar, icpassword varchar, icimportfile varchar, icfiledirectory varchar,
    icuserlock varchar, icuseremail varchar, icdesignation varchar, icunmaskdata varchar,
    icbranchloginasho varchar, icmobileno varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE
  lclogin varchar := lower(trim(icoperator));
  lcop varchar := upper(trim(icoperator));
  r text[];
BEGIN
  IF coalesce(lclogin, '') = '' THEN oresult := '98User name cannot be empty'; RETURN; END IF;
  IF upper(icuact) = 'D' THEN
    IF NOT EXISTS (SELECT 1 FROM zensatro.tbluserlevel WHERE upper(coperator) = lcop) THEN
      oresult := '98User ' || lcop || ' does not exist'; RETURN;
    END IF;
    DELETE FROM zensatro.tbluserlevel WHERE upper(coperator) = lcop;
    DELETE FROM zensatro.tblmenu WHERE upper(coperator) = lcop;
    EXECUTE format('DROP ROLE IF EXISTS %I', lclogin);
    oresult := '99User ' || lcop || ' Deleted Successfully'; RETURN;
  END IF;
  IF upper(icuact) = 'I' THEN
    IF EXISTS (SELECT 1 FROM pg_roles WHERE rolname = lclogin) THEN
      oresult := '98User ' || lcop || ' already exists'; RETURN;
    END IF;
    EXECUTE format('CREATE ROLE %I LOGIN PASSWORD %L', lclogin, lower(icpassword));
    EXECUTE format('COMMENT ON ROLE %I IS %L', lclogin, 'user made by frmUser');
    INSERT INTO zensatro.tbluserlevel (coperator) VALUES (lcop);
  ELSIF upper(icuact) = 'U' THEN
    IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = lclogin) THEN
      oresult := '98User ' || lcop || ' does not exist'; RETURN;
    END IF;
    IF icpwdchange = 'Y' THEN EXECUTE format('ALTER ROLE %I PASSWORD %L', lclogin, lower(icpassword)); END IF;
  ELSE
    oresult := '98Unknown action ' || coalesce(icuact, ''); RETURN;
  END IF;
  EXECUTE format('ALTER ROLE %s %s', quote_ident(lclogin), CASE WHEN icuserlock = 'Y' THEN 'NOLOGIN' ELSE 'LOGIN' END);
  UPDATE zensatro.tbluserlevel SET cuserlevel = iclevel, cpassword = NULL, cuseremail = icuseremail,
      cdesignation = icdesignation, cunmaskdata = icunmaskdata, cbranchloginasho = icbranchloginasho,
      cmobilenumber = icmobileno
  WHERE upper(coperator) = lcop;
  IF icadmin = 'Y' THEN EXECUTE format('GRANT dba TO %I', lclogin);
  ELSE EXECUTE format('REVOKE dba FROM %I', lclogin); END IF;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icimportfile) LOOP
    IF EXISTS (SELECT 1 FROM pg_roles WHERE rolname = lower(trim(r[1]))) THEN
      IF trim(r[3]) = 'Y' THEN EXECUTE format('GRANT %I TO %I', lower(trim(r[1])), lclogin);
      ELSE EXECUTE format('REVOKE %I FROM %I', lower(trim(r[1])), lclogin); END IF;
    END IF;
  END LOOP;
  oresult := '99User ' || lcop || ' Saved Successfully';
END $$;

-- FrmUserRole: give the role icrole to the operators that the file (operator, Y/N) marks Y, take it from
-- those marked N.
CREATE PROCEDURE zensatro.sp_userwiserole(OUT oresult varchar, icuact varchar, icrole varchar,
    icimportfile varchar, icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = lower(trim(icrole))) THEN
    oresult := '98Role ' || coalesce(icrole, '') || ' does not exist'; RETURN;
  END IF;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icimportfile) LOOP
    IF EXISTS (SELECT 1 FROM pg_roles WHERE rolname = lower(trim(r[1])) AND rolcanlogin) THEN
      IF trim(r[2]) = 'Y' THEN EXECUTE format('GRANT %I TO %I', lower(trim(icrole)), lower(trim(r[1])));
      ELSE EXECUTE format('REVOKE %I FROM %I', lower(trim(icrole)), lower(trim(r[1]))); END IF;
    END IF;
  END LOOP;
  oresult := '99Roles Saved Successfully';
END $$;

-- frmUserMenuLevel: each line (caption, restrict Y/N, control name, menu index, menu level, company,
-- operator) sets that operator's row of that menu; a row with restrict N shows the item at the operator's login.
CREATE PROCEDURE zensatro.sp_userwisemenusave(OUT oresult varchar, iuact varchar, icfilename varchar,
    icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icfilename) LOOP
    DELETE FROM zensatro.tblmenu WHERE upper(coperator) = upper(trim(r[7])) AND nmenuindex = trim(r[4])::numeric;
    INSERT INTO zensatro.tblmenu (coperator, ccompcd, nmenuindex, ccontrolname, ccaptionprompt, cmenulevel,
        crestrict, ccansetquicklaunch)
    VALUES (upper(trim(r[7])), trim(r[6]), trim(r[4])::numeric, trim(r[3]), trim(r[1]), trim(r[5]),
        upper(trim(r[2])), 'N');
  END LOOP;
  oresult := '99Menu Rights Saved Successfully';
END $$;

-- The FTP host (Company Parameter) that the screens send their files to: this machine's FTP server on port 2121
-- (db/proftpd.conf, started by db/start.sh), which stores them in the import folder (/tmp/ccm/utl_file).
UPDATE zensatro.tblparameter SET chostname = 'ftp://127.0.0.1/', nportnumber = 2121, cloginuser = 'ccm', cloginpassword = 'ccm';

-- frmwatermark: the report watermark it edits, stored as the file its print preview saves, with the user who stored it.
CREATE TABLE zensatro.tblreportwatermark (
    report bytea,
    cupdatedby varchar(100)
);

-- frmMenuSec: the other program's parameter and user tables that its queries (TORVEDOR's getMenusec) read,
-- the user list its F2 search shows, and its save, which reads the rights file (name, True/False, form, menu
-- index, level, remarks; a last line 99) from the import folder and shows or hides those menu rows of the operator.
CREATE TABLE zensatro.sydpara (tcvariables9 varchar(4000));
CREATE TABLE zensatro.syduser (nuser_logname varchar(100), nuser_fname text);
CREATE VIEW zensatro.vmv_user_info AS
SELECT coperator AS userid, coperator AS username FROM zensatro.tbluserlevel;
CREATE SCHEMA IF NOT EXISTS lpadmin;
GRANT USAGE ON SCHEMA lpadmin TO PUBLIC;
CREATE PROCEDURE lpadmin.lp_login_sec_bulkmenusec(OUT oresult varchar, imod_nmodid varchar, imenu_ref varchar,
    iuser_rights varchar, istrfilename varchar, iuser_code varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file((SELECT value FROM public.v$parameter WHERE name = 'utl_file_dir'), istrfilename) LOOP
    CONTINUE WHEN array_length(r, 1) < 5;
    UPDATE zensatro.tblmenu SET crestrict = CASE WHEN trim(r[2]) = 'True' THEN 'N' ELSE 'Y' END
    WHERE upper(coperator) = upper(trim(iuser_rights)) AND nmenuindex = trim(r[4])::numeric;
  END LOOP;
  oresult := '99Menu Rights Saved Successfully';
END $$;

-- frmreleasenote: the release notes, per version (company 0000 for every company), with two seeded notes.
CREATE TABLE zensatro.tblccmupdate (
    ccompcd varchar(4),
    nversionno numeric,
    coption varchar(200),
    cdescription varchar(4000),
    ctype varchar(20),
    ddate date
);
INSERT INTO zensatro.tblccmupdate (ccompcd, nversionno, coption, cdescription, ctype, ddate) VALUES
('0000', 1001, 'Create User', 'Users are made with their roles and menu rights', 'New Change', DATE '2026-12-01'),
('0000', 1002, 'Edit Watermark', 'The report watermark is kept in the database', 'New Change', DATE '2026-12-14');

-- frmPledgePreference: each pledgee BO account's preference for the company's DPs (CDSL menu 2: its ndpid,
-- NSDL menu 3: its cdpid), which the company row gives; add (I), change (U) or delete (D) an account for the
-- firms listed (comma-separated firm numbers as its firm list gives them, or the DP IDs a shown record gives).
UPDATE zensatro.tblcompany SET ndpid = 12345678, cdpid = 'IN300000' WHERE nfirmnumber = 1 AND ndpid IS NULL AND cdpid IS NULL;
CREATE TABLE zensatro.tblpledgeepreference (
    nfirmnumber numeric,
    cpledgeeboid varchar(16),
    cpledgeeboname varchar(200),
    npreference numeric
);
CREATE PROCEDURE zensatro.sp_pledgeepreference(OUT oresult varchar, icuact varchar, inmenuindex numeric,
    icfirmnumber varchar, icboid varchar, icboname varchar, inpreference numeric)
LANGUAGE plpgsql AS $$
DECLARE lcdp text; lnfirm numeric;
BEGIN
  IF trim(coalesce(icboid, '')) = '' THEN oresult := '98ERR: BO ID cannot be blank'; RETURN; END IF;
  -- Edit locks the firm box: a change that names no firm keeps the account's firms.
  IF upper(icuact) = 'U' AND trim(replace(coalesce(icfirmnumber, ''), ',', '')) = '' THEN
    UPDATE zensatro.tblpledgeepreference SET cpledgeeboname = trim(icboname), npreference = inpreference
    WHERE cpledgeeboid = trim(icboid);
    oresult := '99Record Saved Successfully'; RETURN;
  END IF;
  -- A firm refused keeps none of the firms listed (the block's changes are undone with its error).
  BEGIN
    IF upper(icuact) IN ('U', 'D') THEN
      DELETE FROM zensatro.tblpledgeepreference WHERE cpledgeeboid = trim(icboid);
      IF upper(icuact) = 'D' THEN oresult := '99Record Deleted Successfully'; RETURN; END IF;
    END IF;
    FOREACH lcdp IN ARRAY string_to_array(icfirmnumber, ',') LOOP
      CONTINUE WHEN trim(lcdp) = '';
      SELECT nfirmnumber INTO lnfirm FROM zensatro.tblcompany
      WHERE nfirmnumber::text = trim(lcdp) OR trim(CASE WHEN inmenuindex = 2 THEN ndpid::text ELSE cdpid END) = trim(lcdp);
      IF lnfirm IS NULL THEN RAISE EXCEPTION '98ERR: Firm % does not exist', trim(lcdp); END IF;
      IF EXISTS (SELECT 1 FROM zensatro.tblpledgeepreference WHERE nfirmnumber = lnfirm AND cpledgeeboid = trim(icboid)) THEN
        RAISE EXCEPTION '98ERR: BO ID % already exists', trim(icboid);
      END IF;
      INSERT INTO zensatro.tblpledgeepreference (nfirmnumber, cpledgeeboid, cpledgeeboname, npreference)
      VALUES (lnfirm, trim(icboid), trim(icboname), inpreference);
    END LOOP;
  EXCEPTION WHEN raise_exception THEN
    oresult := SQLERRM; RETURN;
  END;
  oresult := '99Record Saved Successfully';
END $$;

-- frmSMSSetting: the SMS providers (their link and the captions of its user, password, phone and text fields);
-- SP_SMSSETTING adds (I), changes (U) or deletes (D) the provider of the id the screen gives.
CREATE TABLE zensatro.tblsmsprovider (
    nsmsprovider numeric PRIMARY KEY,
    csmsproviderlink varchar(500),
    csmsuseridcaption varchar(100),
    csmsuserid varchar(100),
    csmsuserpwdcaption varchar(100),
    csmsuserpwd varchar(100),
    cphonenocaption varchar(100),
    ctextcaption varchar(100),
    cflashsmscaption varchar(100),
    cflashsms varchar(100),
    cmessagesender varchar(100)
);
CREATE PROCEDURE zensatro.sp_smssetting(OUT oresult varchar, icuact varchar, insmsprovider numeric,
    icsmsproviderlink varchar, icsmsuseridcaption varchar, icsmsuserid varchar, icsmsuserpwdcaption varchar,
    icsmsuserpwd varchar, icphonenocaption varchar, ictextcaption varchar, icflashsmscaption varchar,
    icflashsms varchar, icmessagesender varchar)
LANGUAGE plpgsql AS $$
BEGIN
  IF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblsmsprovider WHERE nsmsprovider = insmsprovider;
    oresult := '99Record Deleted Successfully'; RETURN;
  END IF;
  IF trim(coalesce(icsmsproviderlink, '')) = '' THEN oresult := '98Provider Link cannot be blank'; RETURN; END IF;
  IF upper(icuact) = 'U' THEN
    DELETE FROM zensatro.tblsmsprovider WHERE nsmsprovider = insmsprovider;
  ELSIF EXISTS (SELECT 1 FROM zensatro.tblsmsprovider WHERE nsmsprovider = insmsprovider) THEN
    oresult := '98Provider ' || insmsprovider || ' already exists'; RETURN;
  END IF;
  INSERT INTO zensatro.tblsmsprovider VALUES (insmsprovider, icsmsproviderlink, icsmsuseridcaption, icsmsuserid,
    icsmsuserpwdcaption, icsmsuserpwd, icphonenocaption, ictextcaption, icflashsmscaption, icflashsms, icmessagesender);
  oresult := '99Record Saved Successfully';
END $$;

-- frmAutosmsmailsetting, frmSendSMS: the SMS and e-mail types with their message, header, footer and mail texts,
-- each sent or not (csendsms Y/N); cclientstatus picks a type's template for a client ('0': the default one).
CREATE TABLE zensatro.tblsmstype (
    nsmstype numeric,
    csendsms varchar(1) DEFAULT 'N',
    csmsdesc varchar(100),
    clegendvariable varchar(500),
    cmessageheader varchar(200),
    csmsmessage varchar(1000),
    cmessagefooter varchar(200),
    cemailsubject varchar(200),
    cemailbody varchar(4000),
    crejectemailbody varchar(4000),
    cclientstatus varchar(1)
);
INSERT INTO zensatro.tblsmstype (nsmstype, csendsms, csmsdesc, clegendvariable, csmsmessage, cclientstatus) VALUES
(1, 'N', 'Account Opening', '<CLIENTNAME> <CLIENTCODE>', '', '0'),
(2, 'N', 'Bank Detail Change', '<CLIENTNAME> <BANKNAME>', '', '0');

-- frmFormInventory: the blank application forms taken in, one row a form, in batches (nserialno). SP_FORMINWARD
-- reads the batch's form file (Destroy 0/1, form number, branch, status, used on, remarks) from the import folder:
-- add (I) refuses a form number already taken in, change (U) sets each form's branch, status and remarks (a form
-- ticked Destroy becomes DESTROYED), delete (D) removes the batch.
CREATE TABLE zensatro.tblinventory (
    nserialno numeric,
    dentrydate date,
    naccounttype numeric,
    cdoctype varchar(100),
    cformseries varchar(10),
    cformnumber varchar(30),
    cbranchcode varchar(20),
    cformstatus varchar(20),
    dformusedon date,
    cremarks varchar(500),
    cmaker varchar(30)
);
CREATE PROCEDURE zensatro.sp_forminward(OUT oresult varchar, icuact varchar, inserialno numeric, identrydate varchar,
    icinvinwseries varchar, inaccounttype numeric, icdoctype varchar, icmaker varchar, icfilename varchar,
    icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  IF upper(icuact) = 'D' THEN
    DELETE FROM zensatro.tblinventory WHERE nserialno = inserialno;
    oresult := '99Record Deleted Successfully'; RETURN;
  END IF;
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icfilename) LOOP
    IF upper(icuact) = 'U' THEN
      UPDATE zensatro.tblinventory SET cbranchcode = nullif(trim(r[3]), ''),
        cformstatus = CASE WHEN trim(r[1]) = '1' THEN 'DESTROYED' ELSE nullif(trim(r[4]), '') END, cremarks = nullif(trim(r[6]), '')
      WHERE nserialno = inserialno AND cformnumber = trim(r[2]);
    ELSIF EXISTS (SELECT 1 FROM zensatro.tblinventory WHERE cformseries = icinvinwseries AND cformnumber = trim(r[2])) THEN
      oresult := '98Form ' || trim(r[2]) || ' already exists'; RETURN;
    ELSE
      INSERT INTO zensatro.tblinventory VALUES (inserialno,
        CASE WHEN identrydate LIKE '%/%' THEN to_date(identrydate, 'DD/MM/YYYY') ELSE to_date(identrydate, 'DD-Mon-YYYY') END,
        inaccounttype, icdoctype, icinvinwseries, trim(r[2]), nullif(trim(r[3]), ''), nullif(trim(r[4]), ''),
        to_date(nullif(trim(r[5]), ''), 'DD/MM/YYYY'), nullif(trim(r[6]), ''), icmaker);
    END IF;
  END LOOP;
  oresult := '99Record Saved Successfully';
END $$;

-- FrmSetMandatory, frmReset, frmSSLDummydisable: client master fields of each program, marked mandatory or not
-- (no operator's report columns: the report screens list those of their operator).
INSERT INTO zensatro.tblcolumns (cprogramselected, ccompcd, ctablename, ccolumnname, ccontrolcaption,
    ccontrolname, ccontroltype, ncolumnindex) VALUES
('LD', '0000', 'tblLdClDetails', 'cDealerCode', 'Dealer Code', 'ctxtDealerCode', 'TXT', 5),
('CDSL', '0000', 'tblCdslClDetails', 'cBoName', 'BO Name', 'ctxtBoName', 'TXT', 5),
('NSDL', '0000', 'tblNsdlClDetails', 'cClientName', 'NSDL Client Name', 'ctxtClientName', 'TXT', 5);

-- Sp_Resetuser: marks each field of the three files (LD, CDSL, NSDL; caption, Y/N, control type, column index,
-- program, control name) mandatory or not.
CREATE PROCEDURE zensatro.sp_resetuser(OUT oresult varchar, icuact varchar, icfilename varchar, icfilename1 varchar,
    icfilename2 varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[]; lcfile varchar;
BEGIN
  FOREACH lcfile IN ARRAY ARRAY[icfilename, icfilename1, icfilename2] LOOP
    FOR r IN SELECT * FROM zensatro.read_import_file(icfiledir, lcfile) LOOP
      UPDATE zensatro.tblcolumns SET cmandatory = CASE WHEN upper(trim(r[2])) = 'Y' THEN 'Y' ELSE 'N' END
      WHERE cprogramselected = trim(r[5]) AND ccontroltype = trim(r[3]) AND ncolumnindex::text = trim(r[4]);
    END LOOP;
  END LOOP;
  oresult := '99Mandatory Fields Updated Successfully';
END $$;

-- sp_setdummydisable: disables (Y) or enables each LD field of the file (Y/N|control type|column index|).
CREATE PROCEDURE zensatro.sp_setdummydisable(OUT oresult varchar, icuact varchar, icfilename varchar, icfiledir varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  FOR r IN SELECT string_to_array(array_to_string(l, ','), '|') FROM zensatro.read_import_file(icfiledir, icfilename) AS l LOOP
    CONTINUE WHEN coalesce(trim(r[3]), '') = '';
    UPDATE zensatro.tblcolumns SET cdummyfield = CASE WHEN upper(trim(r[1])) = 'Y' THEN 'Y' ELSE 'N' END
    WHERE cprogramselected = 'LD' AND ccontroltype = trim(r[2]) AND ncolumnindex::text = trim(r[3]);
  END LOOP;
  oresult := '99Dummy Fields Updated Successfully';
END $$;

-- frmSendSMS's package PK_SMSDETAIL: SP_SAVEMESSAGE sets each SMS type's message from the screen's file (type,
-- message; the message may hold commas).
CREATE SCHEMA pk_smsdetail;
GRANT USAGE ON SCHEMA pk_smsdetail TO dba;
CREATE PROCEDURE pk_smsdetail.sp_savemessage(OUT oresult varchar, icuact varchar, icfilename varchar, icfiledirectory varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE r text[];
BEGIN
  FOR r IN SELECT * FROM zensatro.read_import_file(icfiledirectory, icfilename) LOOP
    UPDATE zensatro.tblsmstype SET csmsmessage = array_to_string(r[2:], ',') WHERE nsmstype::text = trim(r[1]);
  END LOOP;
  oresult := '99Message Setting Saved Successfully';
END $$;

-- Company Parameter (frmParameter) reads the company's parameter row by the column names its load names
-- (MainParameterZENSATRO in frmParameter.Members.vb and the names written in frmParameter.2.vb); those that
-- tblparameter lacks are added here. The flags that the load reads with no null check start as 'N'.
ALTER TABLE zensatro.tblparameter
    ADD COLUMN IF NOT EXISTS auto_email varchar(4000),
    ADD COLUMN IF NOT EXISTS auto_sms varchar(4000),
    ADD COLUMN IF NOT EXISTS bankpennydrop varchar(4000),
    ADD COLUMN IF NOT EXISTS branch_code varchar(4000),
    ADD COLUMN IF NOT EXISTS branch_doc_ftp_name varchar(4000),
    ADD COLUMN IF NOT EXISTS branch_doc_ftp_pwd varchar(4000),
    ADD COLUMN IF NOT EXISTS branch_doc_main_host varchar(4000),
    ADD COLUMN IF NOT EXISTS branch_main_port_number varchar(4000),
    ADD COLUMN IF NOT EXISTS branch_name varchar(4000),
    ADD COLUMN IF NOT EXISTS brok_cancell_days varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslbsebenid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsdlbsebenid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsdlbsedpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsdlnsebenid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsdlnsedpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsdlnsefbenid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsdlnsefdpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsebenid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsedpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsefbenid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslnsefdpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cdslposcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cer_serial_number varchar(4000),
    ADD COLUMN IF NOT EXISTS chkldapauth varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS ckyc_allow_exp_sign varchar(4000),
    ADD COLUMN IF NOT EXISTS ckyc_upload_empcode varchar(4000),
    ADD COLUMN IF NOT EXISTS ctxtldapdomain varchar(4000),
    ADD COLUMN IF NOT EXISTS ctxtldappath varchar(4000),
    ADD COLUMN IF NOT EXISTS cybererror varchar(4000),
    ADD COLUMN IF NOT EXISTS deafult_verify_userid varchar(4000),
    ADD COLUMN IF NOT EXISTS detailspanchecking varchar(4000),
    ADD COLUMN IF NOT EXISTS doc_server_ftpid varchar(4000),
    ADD COLUMN IF NOT EXISTS doc_server_ftppwd varchar(4000),
    ADD COLUMN IF NOT EXISTS doc_server_name varchar(4000),
    ADD COLUMN IF NOT EXISTS doc_server_port varchar(4000),
    ADD COLUMN IF NOT EXISTS dot_ex_comp_code varchar(4000),
    ADD COLUMN IF NOT EXISTS dp_status_api_ipaddress_userid varchar(4000),
    ADD COLUMN IF NOT EXISTS dp_status_api_pwd varchar(4000),
    ADD COLUMN IF NOT EXISTS dp_status_api_url varchar(4000),
    ADD COLUMN IF NOT EXISTS dummy_dp_mandatory varchar(4000),
    ADD COLUMN IF NOT EXISTS dummyvalue varchar(4000),
    ADD COLUMN IF NOT EXISTS egroupsecuritymandatory varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS email_domain_check varchar(4000),
    ADD COLUMN IF NOT EXISTS email_verify varchar(4000),
    ADD COLUMN IF NOT EXISTS email_verify_days varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_app_version_check varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_auto_scheduler varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_central_kyc varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_ckycr_uid_mandatory varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_dp_check_status varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_mail_merge_digital varchar(4000),
    ADD COLUMN IF NOT EXISTS enable_nsdl_pan_module varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS enable_nsdl_pan_verify varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS enable_statc_bo_exp_id varchar(4000),
    ADD COLUMN IF NOT EXISTS enablefatca varchar(4000),
    ADD COLUMN IF NOT EXISTS encrypt_cdslfile varchar(4000),
    ADD COLUMN IF NOT EXISTS fatca_itdrein varchar(4000),
    ADD COLUMN IF NOT EXISTS fi_code varchar(4000),
    ADD COLUMN IF NOT EXISTS first_holder_docid varchar(4000),
    ADD COLUMN IF NOT EXISTS first_holder_page_no varchar(4000),
    ADD COLUMN IF NOT EXISTS ignoredupdationformf varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS ipv_org_code varchar(4000),
    ADD COLUMN IF NOT EXISTS keep_alive varchar(4000),
    ADD COLUMN IF NOT EXISTS kra_doc_export varchar(4000),
    ADD COLUMN IF NOT EXISTS kraanon varchar(4000),
    ADD COLUMN IF NOT EXISTS main_doc_folder_path varchar(4000),
    ADD COLUMN IF NOT EXISTS marginalacprefixsuffix varchar(4000),
    ADD COLUMN IF NOT EXISTS margincbtc varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS mobile_verify varchar(4000),
    ADD COLUMN IF NOT EXISTS ncdexpartycode varchar(4000),
    ADD COLUMN IF NOT EXISTS non_individual_docid varchar(4000),
    ADD COLUMN IF NOT EXISTS non_individual_page_no varchar(4000),
    ADD COLUMN IF NOT EXISTS pan_api_version varchar(4000),
    ADD COLUMN IF NOT EXISTS pan_verify_url varchar(4000),
    ADD COLUMN IF NOT EXISTS panstatusrestrict varchar(4000),
    ADD COLUMN IF NOT EXISTS partnershipetc varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS password varchar(4000),
    ADD COLUMN IF NOT EXISTS passwordatleastoneupper varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS passwordpasswmandatory varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS passwordspecialchar varchar(4000) DEFAULT 'N',
    ADD COLUMN IF NOT EXISTS pdfpassword varchar(4000),
    ADD COLUMN IF NOT EXISTS region_code varchar(4000),
    ADD COLUMN IF NOT EXISTS relig_hostname varchar(4000),
    ADD COLUMN IF NOT EXISTS relig_password varchar(4000),
    ADD COLUMN IF NOT EXISTS relig_userid varchar(4000),
    ADD COLUMN IF NOT EXISTS screen_tab_design varchar(4000),
    ADD COLUMN IF NOT EXISTS second_holder_docid varchar(4000),
    ADD COLUMN IF NOT EXISTS second_holder_page_no varchar(4000),
    ADD COLUMN IF NOT EXISTS server_port varchar(4000),
    ADD COLUMN IF NOT EXISTS service_url varchar(4000),
    ADD COLUMN IF NOT EXISTS sms_key varchar(4000),
    ADD COLUMN IF NOT EXISTS sponsor_bank_code varchar(4000),
    ADD COLUMN IF NOT EXISTS statc_bo_exp_id varchar(4000),
    ADD COLUMN IF NOT EXISTS sub_brok_setting varchar(4000),
    ADD COLUMN IF NOT EXISTS third_holder_docid varchar(4000),
    ADD COLUMN IF NOT EXISTS third_holder_page_no varchar(4000),
    ADD COLUMN IF NOT EXISTS trans_after_kra varchar(4000),
    ADD COLUMN IF NOT EXISTS ucc_check varchar(4000),
    ADD COLUMN IF NOT EXISTS urn_number varchar(4000),
    ADD COLUMN IF NOT EXISTS use_ftp_passive varchar(4000),
    ADD COLUMN IF NOT EXISTS use_kra_doc_server varchar(4000),
    ADD COLUMN IF NOT EXISTS user_id varchar(4000),
    ADD COLUMN IF NOT EXISTS validate_email_mobile varchar(4000),
    ADD COLUMN IF NOT EXISTS verification_flag_module varchar(4000),
    ADD COLUMN IF NOT EXISTS welcome_screen varchar(4000);
UPDATE zensatro.tblparameter SET csecuritydisclaimer = COALESCE(csecuritydisclaimer, ''), cbackofficensdl = COALESCE(cbackofficensdl, 'N');
ALTER TABLE zensatro.tblparameter ADD COLUMN IF NOT EXISTS ndays numeric;

-- Dishonor Entry Export (frmDishonorEntry): the clients' schemes and their bank cheques with their status (the
-- schemes' return schemes and brokerage slabs are db/116's); one refundable cheque of client 1 (db/129's C0001),
-- whose scheme returns to one with a BSE delivery and an NSE jobbing slab of firm 1.
CREATE TABLE zensatro.tblstockspecific (ncommonclientnumber numeric, cschemecode varchar(20));
CREATE TABLE zensatro.tblutispecificbank (ncommonclientnumber numeric, cchequenumber varchar(20), crecieptno varchar(20),
    cdescription varchar(200), cchequestatus varchar(40), creversalbrokflag varchar(1) DEFAULT 'N');
INSERT INTO zensatro.tblstockspecific (ncommonclientnumber, cschemecode) VALUES (1, 'SPC1');
-- Its scheme as the brokerage scheme master saves one (which shows it as it opens): a name, charges and margins.
INSERT INTO zensatro.tblbrokscheme (cschemecode, cfirmnumber, cschemedesc, nacopcharges, nmarginmoneymin, nmarginmoneymax,
    crevertcschemecode) VALUES ('SPC1', '1', 'SPECIAL SCHEME', 0, 0, 0, 'SCH0');
INSERT INTO zensatro.tblutispecificbank (ncommonclientnumber, cchequenumber, crecieptno, cdescription, cchequestatus, creversalbrokflag)
VALUES (1, '123456', 'R0001', 'REFUND', 'Cheque Refundable', 'N');
INSERT INTO zensatro.tblbrokschemedel (cschemecode, cfirmnumber, cdeliverybrokcode, cexchcode, cgroupcode, nprouctcode)
VALUES ('SCH0', '1', 'DB01', 'BSE', 'NM', 0);
INSERT INTO zensatro.tblbrokschemejob (cschemecode, cfirmnumber, cjobbingbrokcode, cexchcode, cgroupcode, nprouctcode)
VALUES ('SCH0', '1', 'JB01', 'NSE', 'NW', 0);

-- sp_updateChequeStatus: after the export, the cheques of the option (their status) that were not yet reversed are
-- marked reversed, so they leave the list.
CREATE PROCEDURE zensatro.sp_updatechequestatus(OUT oresult varchar, icoption varchar, icfirmnumber varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  UPDATE zensatro.tblutispecificbank SET creversalbrokflag = 'Y'
  WHERE cchequestatus = icoption AND creversalbrokflag = 'N';
  oresult := '99Cheque Status Updated Successfully';
END $$;

-- Company Parameter's Edit fills its firm and branch grids from ldfirm and cl_branch (row id, code, name): the L&D
-- firms and the branches.
CREATE VIEW zensatro.ldfirm AS
  SELECT row_number() OVER (ORDER BY cuserfirmcode) AS rowid, cuserfirmcode AS ldcode, cfirmname AS ldname FROM zensatro.tblfirmcreation;
CREATE VIEW zensatro.cl_branch AS
  SELECT row_number() OVER (ORDER BY branchcode) AS rowid, branchcode, branchname AS name FROM zensatro.branch;

-- The server command of Company Parameter's Save (clsServerComm.SendCommand): its items joined by the header.
-- Command 35 saves the company parameters: each item, by its place, into the column the screen's load reads it from
-- (flags sent as 1/0 are kept as Y/N, the years "2026 to 2027" as 2026-2027); the files' names, the KRA document
-- values and the unused places are not columns. The reply: 2B and the text shown, or 2A and the fault.
CREATE PROCEDURE zensatro.sp_servercommand(OUT oresult varchar, icheader varchar, icitems varchar, icuser varchar)
LANGUAGE plpgsql SECURITY DEFINER AS $$
DECLARE a text[] := string_to_array(icitems, icheader); c text[]; v text; lcset text := '';
BEGIN
  IF a[1] IS DISTINCT FROM '35' THEN oresult := '2AUnknown command ' || coalesce(a[1], ''); RETURN; END IF;
  FOREACH c SLICE 1 IN ARRAY ARRAY[
    ['3','cautogenerateldcode','F'], ['4','cgetldclientcode','F'], ['5','cthirdpartyldsoftware','F'],
    ['6','cthirdpartydpcdslsoftware','F'], ['7','cdirectcdsl','F'], ['8','cbackofficecdsl','F'],
    ['9','cthirdpartydpnsdlsoftware','F'], ['10','cdirectnsdl','F'], ['11','cbackofficensdl','F'],
    ['12','cfrankingbeforeverify','F'], ['13','ccompanyspecific','F'], ['14','dummyvalue','T'],
    ['15','cdslbsebenid','T'], ['16','cdslnsedpid','T'], ['17','cdslnsebenid','T'], ['18','cdslnsdlbsedpid','T'],
    ['19','cdslnsdlbsebenid','T'], ['20','cdslnsdlnsedpid','T'], ['21','cdslnsdlnsebenid','T'],
    ['22','ncdexpartycode','T'], ['23','cdslnsefdpid','T'], ['24','cdslnsefbenid','T'],
    ['25','cdslnsdlnsefdpid','T'], ['26','cdslnsdlnsefbenid','T'], ['27','callbenid','F'],
    ['28','partnershipetc','F'], ['29','cpancheckinginallldfirm','F'], ['30','cdefaultfirm','T'],
    ['31','cassigndummyfordpdetails','F'], ['32','cfinancialyear','T'], ['33','cmultifirm','F'],
    ['34','margincbtc','F'], ['35','marginalacprefixsuffix','T'], ['36','ignoredupdationformf','F'],
    ['37','cacforjvimport','T'], ['38','nidletimeforreconnect','T'], ['41','cpancheckinginldforucc','F'],
    ['42','cautoupdatepath','T'], ['43','ccliententrythruinward','F'], ['44','chostname','T'],
    ['45','cloginuser','T'], ['46','cloginpassword','T'], ['47','nportnumber','T'], ['48','cdslposcode','T'],
    ['49','cnsdlposcode','T'], ['50','pdfpassword','T'], ['51','nexclddigit','T'], ['52','ckraposcode','T'],
    ['53','cjvdetails','F'], ['54','cconfirmmobile','F'], ['55','cmobilemandatory','F'],
    ['56','cemailmandatory','F'], ['58','detailspanchecking','T'], ['59','cbrokslabcheckermaker','F'],
    ['62','creflectcommonbrcode','F'], ['63','creflectbranchfamilyinmf','F'], ['64','csecuritydisclaimer','T'],
    ['65','egroupsecuritymandatory','F'], ['66','passwordpasswmandatory','F'],
    ['67','passwordatleastoneupper','F'], ['68','passwordspecialchar','F'], ['69','dot_ex_comp_code','T'],
    ['70','trans_after_kra','F'], ['71','chkldapauth','F'], ['72','ctxtldappath','T'], ['73','ctxtldapdomain','T'],
    ['74','relig_hostname','T'], ['75','relig_userid','T'], ['76','relig_password','T'], ['77','server_port','T'],
    ['78','validate_email_mobile','F'], ['79','branch_name','T'], ['80','cybererror','F'], ['81','kraanon','F'],
    ['82','enablefatca','F'], ['83','encrypt_cdslfile','F'], ['84','dummy_dp_mandatory','F'],
    ['85','kra_doc_export','F'], ['87','use_kra_doc_server','F'], ['88','doc_server_name','T'],
    ['89','doc_server_ftpid','T'], ['90','doc_server_ftppwd','T'], ['91','doc_server_port','T'],
    ['92','verification_flag_module','F'], ['93','deafult_verify_userid','T'], ['94','enable_statc_bo_exp_id','F'],
    ['95','statc_bo_exp_id','T'], ['96','enable_central_kyc','F'], ['97','fi_code','T'], ['98','region_code','T'],
    ['99','branch_code','T'], ['100','ipv_org_code','T'], ['101','ckyc_upload_empcode','T'],
    ['102','enable_app_version_check','F'], ['103','branch_doc_main_host','T'], ['104','branch_doc_ftp_name','T'],
    ['105','branch_doc_ftp_pwd','T'], ['106','branch_main_port_number','T'], ['107','ckyc_allow_exp_sign','F'],
    ['108','sub_brok_setting','T'], ['109','enable_ckycr_uid_mandatory','F'], ['110','use_ftp_passive','F'],
    ['111','keep_alive','F'], ['112','enable_mail_merge_digital','F'], ['113','enable_dp_check_status','F'],
    ['114','dp_status_api_url','T'], ['115','dp_status_api_ipaddress_userid','T'], ['116','dp_status_api_pwd','T'],
    ['117','ucc_check','F'], ['118','email_domain_check','F'], ['119','service_url','T'], ['120','auto_email','F'],
    ['121','auto_sms','F'], ['122','email_verify','F'], ['123','mobile_verify','F'], ['124','sms_key','T'],
    ['125','brok_cancell_days','T'], ['126','email_verify_days','T'], ['127','urn_number','T'],
    ['128','fatca_itdrein','T'], ['129','sponsor_bank_code','T'], ['130','pan_verify_url','T'],
    ['131','cer_serial_number','T'], ['132','user_id','T'], ['133','password','T'],
    ['134','enable_nsdl_pan_verify','F'], ['135','pan_api_version','T'], ['136','enable_nsdl_pan_module','T'],
    ['137','panstatusrestrict','T'], ['138','enable_auto_scheduler','F'], ['139','screen_tab_design','F'],
    ['140','bankpennydrop','F'], ['141','welcome_screen','F']] LOOP
    v := a[c[1]::int];
    IF c[3] = 'F' THEN v := CASE v WHEN '1' THEN 'Y' ELSE 'N' END; END IF;
    IF c[2] = 'cfinancialyear' THEN v := replace(v, ' to ', '-'); END IF;
    -- a number's column takes no empty text
    IF v = '' AND (SELECT data_type FROM information_schema.columns WHERE table_schema = 'zensatro'
                   AND table_name = 'tblparameter' AND column_name = c[2]) = 'numeric' THEN v := NULL; END IF;
    lcset := lcset || format(', %I = %L', c[2], v);
  END LOOP;
  EXECUTE 'UPDATE zensatro.tblparameter SET ' || substr(lcset, 3);
  oresult := '2BParameter details saved successfully';
END $$;

-- Send SMS's sending: the default firm's SMS provider (tblsetupparameters@cmldlink, which db/116 makes without it);
-- the screen sends through provider 5 (SMS Setting adds it; its link names the gateway); the inwarded clients that
-- it lists with the opened ones (tblclientinward, as db/129 makes it, with the columns it reads); each sent message's
-- log (tblsmsdetails), which PK_SMSDETAIL.SP_SMSLOG writes (dd/Mon/yyyy dates).
CREATE TABLE IF NOT EXISTS zensatro.tblclientinward (cclientcode varchar(4000));
ALTER TABLE zensatro.tblclientinward ADD COLUMN IF NOT EXISTS nserialno numeric,
    ADD COLUMN IF NOT EXISTS cclientfirstname varchar(4000), ADD COLUMN IF NOT EXISTS cclientmiddlename varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientlastname varchar(4000), ADD COLUMN IF NOT EXISTS naccounttype integer,
    ADD COLUMN IF NOT EXISTS cmobilenumber varchar(4000), ADD COLUMN IF NOT EXISTS cclientstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS dentrydate date;
ALTER TABLE ldbo.tblsetupparameters ADD COLUMN IF NOT EXISTS nsmsprovider numeric;
UPDATE ldbo.tblsetupparameters SET nsmsprovider = 5 WHERE cfirmnumber = '1';
CREATE TABLE zensatro.tblsmsdetails (
    ncommonclientnumber numeric, cclientcode varchar(20), csmssendtonumber varchar(20), nsmsprovider numeric,
    cclientstatus varchar(20), nreturnstatus numeric, cmessagedescription varchar(4000), nserialno varchar(20),
    dsentdate date, csendbyuser varchar(50), creturnmessage varchar(4000), nsmsoutputtype numeric
);
CREATE PROCEDURE pk_smsdetail.sp_smslog(OUT oresult varchar, icuact varchar, incomclno numeric, icclientcode varchar,
    icphoneno varchar, insmsprovider numeric, icclientstatus varchar, inreturnstatus numeric, icmsgdesc varchar,
    inserialno varchar, idsenddate varchar, icsendbyuser varchar, icreturnmsg varchar, insmsoutputtype numeric)
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  INSERT INTO zensatro.tblsmsdetails VALUES (incomclno, icclientcode, icphoneno, insmsprovider, icclientstatus,
    inreturnstatus, icmsgdesc, inserialno, to_date(idsenddate, 'DD/Mon/YYYY'), icsendbyuser, icreturnmsg, insmsoutputtype);
  oresult := '99SMS Log Saved Successfully';
END $$;
-- Oracle's DECODE with six search/result pairs (Send SMS's client status names), beyond db/120's four; as in Oracle,
-- a NULL matches a NULL (or '') search.
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text,
                                s4 anyelement, r4 text, s5 anyelement, r5 text, s6 anyelement, r6 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 OR (expr IS NULL AND s3::text = '') THEN r3
              WHEN expr IS NOT DISTINCT FROM s4 OR (expr IS NULL AND s4::text = '') THEN r4
              WHEN expr IS NOT DISTINCT FROM s5 OR (expr IS NULL AND s5::text = '') THEN r5
              WHEN expr IS NOT DISTINCT FROM s6 OR (expr IS NULL AND s6::text = '') THEN r6 END
$$;

-- Dishonor Entry Export's uncleared cheques: the L&D cash book over @cmldlink (ldbo.cashmain: each receipt voucher,
-- whether the bank reconciled it) and the trade date some trading days (Monday to Friday) after a date
-- (ldbo.fn_nexttradedate); the days a cheque may stay uncleared (tblparameter.ndays). One uncleared cheque of client 2
-- (db/129's C0002), received ten days ago in the financial year of the parameters (2026).
UPDATE zensatro.tblparameter SET ndays = 2;
CREATE TABLE ldbo.cashmain (cbnumber varchar(20), cbdate date, nfinancialyear numeric, bankreco numeric,
    nautovouchernumber numeric);
CREATE FUNCTION ldbo.fn_nexttradedate(pddate timestamp, pcdays varchar, pnflag numeric) RETURNS date
LANGUAGE sql STABLE AS $$
  SELECT coalesce((SELECT d::date FROM generate_series(pddate::date + 1, pddate::date + 2 * pcdays::int + 7, interval '1 day') AS d
                   WHERE extract(isodow FROM d) < 6 ORDER BY d OFFSET pcdays::int - 1 LIMIT 1), pddate::date)
$$;
INSERT INTO zensatro.tblstockspecific (ncommonclientnumber, cschemecode) VALUES (2, 'SPC1');
INSERT INTO zensatro.tblutispecificbank (ncommonclientnumber, cchequenumber, crecieptno, cdescription, cchequestatus, creversalbrokflag)
VALUES (2, '654321', 'R0002', 'UNCLEARED', 'Cheque Uncleared', 'N');
INSERT INTO ldbo.cashmain (cbnumber, cbdate, nfinancialyear, bankreco, nautovouchernumber)
VALUES ('R0002', current_date - 10, 2026, 0, 0);

-- Its bounced cheques: the cash book's vouchers (ldbo.cashrpmain: a bounce reverses a receipt with the cheque
-- 'R-' and its number) and their lines (ldbo.cashrepa: a receipt line names its client in its narration, "$:code]").
-- One bounced cheque of client 1 in the clients' L&D firm (db/129's F01): its receipt voucher RV01 and reversal PV01.
CREATE TABLE ldbo.cashrpmain (firmnumber varchar(10), nfinancialyear numeric, cbnumber varchar(20), cbdate date,
    cboowncode varchar(20), cheque varchar(20), cbamount numeric, nchequebounce numeric, nautovouchernumber numeric);
CREATE TABLE ldbo.cashrepa (firmnumber varchar(10), nfinancialyear numeric, cbnumber varchar(20), cbdate date,
    cboowncode varchar(20), cheque varchar(20), recpay varchar(1), cbcredit numeric, cbdesc4 varchar(200));
INSERT INTO zensatro.tblutispecificbank (ncommonclientnumber, cchequenumber, crecieptno, cdescription, cchequestatus, creversalbrokflag)
VALUES (1, '345678', 'RV01', 'BOUNCED', 'Cheque Bounce', 'N');
INSERT INTO ldbo.cashrpmain VALUES ('F01', 2026, 'RV01', current_date - 5, 'BANK1', '345678', 5000, 0, 1),
    ('F01', 2026, 'PV01', current_date - 1, 'BANK1', 'R-345678', 5000, 1, 0);
INSERT INTO ldbo.cashrepa VALUES ('F01', 2026, 'RV01', current_date - 5, 'C0001', '345678', 'R', 5000, 'RECEIPT [$:C0001]'),
    ('F01', 2026, 'PV01', current_date - 1, 'C0001', 'R-345678', 'P', 0, 'CHEQUE BOUNCE');
