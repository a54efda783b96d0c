-- Login screens: the change of password of FrmChangePswd.

-- ZENSATRO.Sp_changepassword: the login icoption takes the new password (a user may change its own
-- password; the screen has checked the old one by logging in with it). "99" and the message on success.
CREATE OR REPLACE PROCEDURE zensatro.sp_changepassword(OUT oresult varchar, IN icoption varchar,
    IN icoldpassword varchar, IN icnewpassword varchar)
LANGUAGE plpgsql AS $$
BEGIN
  EXECUTE format('ALTER ROLE %I PASSWORD %L', lower(trim(icoption)), lower(icnewpassword));
  oresult := '99Password Changed Successfully';
END $$;
