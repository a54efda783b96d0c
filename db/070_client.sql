-- The client's query procedure (003, LDconnection.LD_DataSet and LD_DataTable): it receives the statement as the hex
-- of its bytes, runs it and hands back its rows as a cursor, with "99~" as the status the client checks. The
-- statements are Oracle SQL: a name over a link (ldbo.X@cmldlink) is the name, Oracle's SYSDATE becomes orafce's oracle.sysdate() and ROWNUM = n / <= n / < n a
-- LIMIT, as the Oracle stand-in does for the SQL it sends itself.
CREATE PROCEDURE zensatro.sp_executequery(OUT ocurprofile refcursor, IN icquery text, IN icuser varchar, OUT oresult varchar)
LANGUAGE plpgsql AS $$
DECLARE
  q text := convert_from(decode(icquery, 'hex'), 'UTF8');
  lim text;
BEGIN
  q := regexp_replace(q, '(?<![\w.])sysdate\M(?!\s*\()', 'oracle.sysdate()', 'gi');
  q := regexp_replace(q, '(?<=[\w$#"])@\s*[A-Za-z_][\w$#]*', '', 'g');
  lim := substring(q from '(?i)(?<![\w.])rownum\s*(?:<=|<|=)\s*\d+');
  IF lim IS NOT NULL THEN
    q := regexp_replace(q, '(?<![\w.])rownum\s*(<=|<|=)\s*\d+', '1 = 1', 'i')
         || ' LIMIT ' || (substring(lim from '\d+')::int - CASE WHEN lim ~ '<\s*\d' AND lim !~ '<=' THEN 1 ELSE 0 END);
  END IF;
  OPEN ocurprofile FOR EXECUTE q;
  oresult := '99~';
END $$;
GRANT EXECUTE ON PROCEDURE zensatro.sp_executequery(text, varchar) TO dba;

-- The profile row (CryptingEngine.GetProfileDetails for HO logins): the connections the menu checks at start.
CREATE PROCEDURE zensatro.sp_getprofiledetails(OUT ocurprofile refcursor)
LANGUAGE plpgsql AS $$
BEGIN
  OPEN ocurprofile FOR
    SELECT cldusername, cldpassword, cldconnectstring, cldcdslusername, cldcdslpassword, cldcdslconnectstring,
           cldndslusername, cldnsdlpassword, cldnsdlconnectstring
    FROM zensatro.tblprofile;
END $$;
GRANT EXECUTE ON PROCEDURE zensatro.sp_getprofiledetails() TO dba;

-- The profile the menu connects with at start (frmMenu.checkconnection): the LD, CDSL and NSDL back-office databases
-- must all be set and reachable. Here all three are this database ("ccm", as in LdMaster.ini) with the seeded user.
INSERT INTO zensatro.tblprofile (cldusername, cldpassword, cldconnectstring, cldcdslusername, cldcdslpassword,
                                 cldcdslconnectstring, cldndslusername, cldnsdlpassword, cldnsdlconnectstring)
VALUES ('CCMADMIN', 'Ccm12345', 'ccm', 'CCMADMIN', 'Ccm12345', 'ccm', 'CCMADMIN', 'Ccm12345', 'ccm');
