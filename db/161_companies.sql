-- More companies, for the menu items that frmMenu's SetMenuDisplay shows only for the company codes it names (0010 is
-- none of them): 0001, 0002, 0011, 0016, 0022 and 0035 between them show every item it shows for any code, and 0003
-- is one of the companies whose Client Import (FrmDalvezoImporting) reads its file with PK_EKYCIMPORTFRONT, as the
-- others that show it (0002, 0022, 0035) don't.
-- Each company has its own user, a database login as CCMADMIN is (user CCM<code>, password Ccm12345), whose own schema
-- holds the company's row and parameters: as an Oracle user's own tables do, the login's "$user" schema comes first
-- in the search path (000_setup.sql), so TBLCOMPANY and TBLPARAMETER give the company of the user who logs in. The
-- user has CCMADMIN's user rows and menu rows and its branch HO, whose LD firm is firm 1, and has logged in before
-- (cloginstatus Y: company 0002's login takes a user whose status is N for a first login, sets it and refuses that
-- login with the update's row count). The parameters are 0010's,
-- but for the flags of the items that follow them: 0016 shows its JV scheme master (cjvdetails), 0011 verifies and
-- transmits brokerage slabs (cbrokslabcheckermaker) and exports to the CDSL back office (cbackofficecdsl).
DO $$
DECLARE
  c record;
BEGIN
  FOR c IN SELECT * FROM (VALUES ('0001', 'N', 'N', 'N'), ('0002', 'N', 'N', 'N'), ('0003', 'N', 'N', 'N'), ('0011', 'N', 'Y', 'Y'),
                                 ('0016', 'Y', 'N', 'N'), ('0022', 'N', 'N', 'N'), ('0035', 'N', 'N', 'N'))
                       AS v (code, jvdetails, brokslabcheckermaker, backofficecdsl) LOOP
    -- Roles outlive the database that start.sh makes again.
    IF NOT EXISTS (SELECT 1 FROM pg_roles WHERE rolname = 'ccm' || c.code) THEN
      EXECUTE format('CREATE ROLE %I LOGIN', 'ccm' || c.code);
    END IF;
    EXECUTE format('ALTER ROLE %I LOGIN PASSWORD %L', 'ccm' || c.code, 'ccm12345');
    EXECUTE format('GRANT dba TO %I', 'ccm' || c.code);
    EXECUTE format('CREATE SCHEMA %I AUTHORIZATION %I', 'ccm' || c.code, 'ccm' || c.code);
    EXECUTE format('CREATE TABLE %I.tblcompany (LIKE zensatro.tblcompany INCLUDING ALL)', 'ccm' || c.code);
    EXECUTE format('CREATE TABLE %I.tblparameter (LIKE zensatro.tblparameter INCLUDING ALL)', 'ccm' || c.code);
    EXECUTE format('ALTER TABLE %I.tblcompany OWNER TO %I', 'ccm' || c.code, 'ccm' || c.code);
    EXECUTE format('ALTER TABLE %I.tblparameter OWNER TO %I', 'ccm' || c.code, 'ccm' || c.code);
    EXECUTE format('INSERT INTO %I.tblcompany SELECT * FROM zensatro.tblcompany', 'ccm' || c.code);
    EXECUTE format('UPDATE %I.tblcompany SET ccompcd = $1, ccompanyname = $2', 'ccm' || c.code)
      USING c.code, 'LOCAL TEST COMPANY ' || c.code;
    EXECUTE format('INSERT INTO %I.tblparameter SELECT * FROM zensatro.tblparameter', 'ccm' || c.code);
    EXECUTE format('UPDATE %I.tblparameter SET cjvdetails = $1, cbrokslabcheckermaker = $2, cbackofficecdsl = $3',
                   'ccm' || c.code) USING c.jvdetails, c.brokslabcheckermaker, c.backofficecdsl;

    INSERT INTO tbluserlevel (coperator, cuserlevel, cdesignation, cuseremail, cmobilenumber, cbranchloginasho, cunmaskdata)
    SELECT 'CCM' || c.code, cuserlevel, cdesignation, cuseremail, cmobilenumber, cbranchloginasho, cunmaskdata
    FROM tbluserlevel WHERE coperator = 'CCMADMIN';
    INSERT INTO tblutiuser (cuserid, cusername, cgroupid, cdepartment, cuserbranch, cuseremailid, cloginstatus,
        cpswdexpired, cuserlock, cuseridstatus, capproved, ccreatedby, dcreateddate)
    SELECT 'CCM' || c.code, cusername, cgroupid, cdepartment, cuserbranch, cuseremailid, 'Y', cpswdexpired, cuserlock,
        cuseridstatus, capproved, ccreatedby, dcreateddate
    FROM tblutiuser WHERE cuserid = 'CCMADMIN';
    INSERT INTO tblmenu (coperator, ccompcd, nmenuindex, ccontrolname, ccaptionprompt, cmenulevel, crestrict, ccansetquicklaunch)
    SELECT 'CCM' || c.code, ccompcd, nmenuindex, ccontrolname, ccaptionprompt, cmenulevel, crestrict, ccansetquicklaunch
    FROM tblmenu WHERE coperator = 'CCMADMIN';
    INSERT INTO tblccmiesubbranch (coperator, cbranchcode, callowdplogin) VALUES ('CCM' || c.code, 'HO', 'Y');
  END LOOP;
END $$;

-- ZENSATRO.Sp_CCMLoginDetails: the login details that the menu shows at its start for companies 0002 and 0022
-- (frmMenu's ShowLogInDetails): "99~" and the user's last logout and last login (tblaudituserlogon), its last refused
-- login and the refused logins since its last login (Oracle's sessions, dba_audit_session), "~" between them.
CREATE PROCEDURE zensatro.sp_ccmlogindetails(OUT oresult varchar, IN icusername varchar)
LANGUAGE plpgsql AS $$
DECLARE
  lastlogin timestamp;
  lastlogout timestamp;
  lastrefused timestamp;
  refused numeric;
BEGIN
  SELECT max(dlogonday), max(dlogoffday) INTO lastlogin, lastlogout
  FROM tblaudituserlogon WHERE upper(cusername) = upper(trim(icusername));
  SELECT max(timestamp), count(*) INTO lastrefused, refused
  FROM dba_audit_session WHERE username = upper(trim(icusername)) AND returncode <> 0
    AND timestamp > coalesce(lastlogin, '-infinity');
  oresult := '99~' || coalesce(to_char(lastlogout, 'dd/mm/yyyy hh24:mi:ss'), '') || '~'
             || coalesce(to_char(lastlogin, 'dd/mm/yyyy hh24:mi:ss'), '') || '~'
             || coalesce(to_char(lastrefused, 'dd/mm/yyyy hh24:mi:ss'), '') || '~' || refused;
END $$;
