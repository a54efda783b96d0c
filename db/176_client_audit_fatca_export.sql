-- Client Wise Audit (frmauditqueryclient) reads TBLAUDITCLMAST, the audit table TBLAUDITFIELDS names (db/129): each
-- change of a client's name is kept there with its date, user and machine, as the seeded row has them.
CREATE FUNCTION zensatro.tblclmast_audit() RETURNS trigger
LANGUAGE plpgsql SECURITY DEFINER AS $$
BEGIN
  INSERT INTO zensatro.tblauditclmast (ncommonclientnumber, coldclientname, cnewclientname, dmoddate, cusername, cmachineip)
  VALUES (NEW.ncommonclientnumber, OLD.cclientname, NEW.cclientname, now(), zensatro.sys_context('USERENV', 'SESSION_USER'),
          zensatro.sys_context('USERENV', 'IP_ADDRESS'));
  RETURN NULL;
END $$;
CREATE TRIGGER tblclmast_audit AFTER UPDATE OF cclientname ON zensatro.tblclmast
  FOR EACH ROW WHEN (OLD.cclientname <> NEW.cclientname) EXECUTE FUNCTION zensatro.tblclmast_audit();

-- FATCA Details Export's "Only Unexported Client" (frmFatcaDetailsExport.7.2) reads the other exchanges' UCC export
-- flags beside db/129's BSE and NSE ones.
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cmcxuccexport varchar(1),
    ADD COLUMN IF NOT EXISTS cncdxuccexport varchar(1), ADD COLUMN IF NOT EXISTS cnsecuruccexport varchar(1),
    ADD COLUMN IF NOT EXISTS cmcxcuruccexport varchar(1), ADD COLUMN IF NOT EXISTS cicexuccexport varchar(1),
    ADD COLUMN IF NOT EXISTS cmcxspotuccexport varchar(1), ADD COLUMN IF NOT EXISTS cmcxcashuccexport varchar(1);
