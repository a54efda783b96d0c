-- The report screens (group C-reports): the client master report (frmComRptClmast) lists the columns of
-- tblColumns that the user ticks, from the client master and its LD, CDSL and NSDL details joined by the common
-- client number. Other screens' files may define these tables with more columns, hence IF NOT EXISTS.
CREATE TABLE IF NOT EXISTS zensatro.tblcolumns (
    coperator varchar(4000),
    cprogramselected varchar(4000),
    ccompcd varchar(4000),
    ctablename varchar(4000),
    ccolumnname varchar(4000),
    ccontrolcaption varchar(4000)
);
CREATE TABLE IF NOT EXISTS zensatro.tblclmast (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS cclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientname varchar(4000), ADD COLUMN IF NOT EXISTS daccountopendon date;
CREATE TABLE IF NOT EXISTS zensatro.tblldcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cfamilycode varchar(4000);

INSERT INTO zensatro.tblcolumns (coperator, cprogramselected, ccompcd, ctablename, ccolumnname, ccontrolcaption) VALUES
('ZENSATRO', 'LD', '0000', 'tblLdClDetails', 'cBranchCode', 'Branch Code'),
('ZENSATRO', 'LD', '0000', 'tblLdClDetails', 'cFamilyCode', 'Family Code');

INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon) VALUES
(1, 'C0001', 'ASHA RAO', current_date),
(2, 'C0002', 'VIKRAM DESAI', current_date);
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfamilycode) VALUES
(1, 'BR02', 'F001'),
(2, 'BR01', 'F002');

-- ActionAudit.RegisterAction (the screens' toolbar actions): one row per action of the logged-in user.
CREATE OR REPLACE PROCEDURE zensatro.sp_actionauditdetail(OUT oresult varchar, IN icoptionname varchar,
    IN iceventname varchar, IN icmenuname varchar, IN icversionno varchar)
LANGUAGE plpgsql AS $$
BEGIN
  INSERT INTO zensatro.tblactionaudit (dtrandate, cloginuser, coptionname, ceventname, cmenupath, cversionno)
  VALUES (now(), upper(session_user), icoptionname, iceventname, icmenuname, icversionno);
  oresult := '99';
END $$;
