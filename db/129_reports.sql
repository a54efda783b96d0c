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

-- The common report (frmRptAll's Refresh, clsReport.ComRpt1): transmitted, verified and not verified clients with
-- their account type, PAN, documents, branch and bank details.
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS naccounttype numeric,
    ADD COLUMN IF NOT EXISTS cclientstatus varchar(1), ADD COLUMN IF NOT EXISTS dtransmitdate date,
    ADD COLUMN IF NOT EXISTS dfirsttransmitdate date, ADD COLUMN IF NOT EXISTS ctransmittedby varchar(4000),
    ADD COLUMN IF NOT EXISTS dverifydate date, ADD COLUMN IF NOT EXISTS cmaker varchar(4000),
    ADD COLUMN IF NOT EXISTS cchecker varchar(4000);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cowncode varchar(4000), ADD COLUMN IF NOT EXISTS cdealercode varchar(4000),
    ADD COLUMN IF NOT EXISTS cterminalid varchar(4000), ADD COLUMN IF NOT EXISTS crocode varchar(4000),
    ADD COLUMN IF NOT EXISTS czocode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cpannumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cmobilenumber varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblaccounttype (naccounttype integer);
ALTER TABLE zensatro.tblaccounttype ADD COLUMN IF NOT EXISTS caccountdesc varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblcdslcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cfamilycode varchar(4000), ADD COLUMN IF NOT EXISTS cclientboid varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlcldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cfamilycode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblclientinward (cclientcode varchar(4000));
ALTER TABLE zensatro.tblclientinward ADD COLUMN IF NOT EXISTS cdoctype numeric;
CREATE TABLE IF NOT EXISTS zensatro.tblcmdocument (ndocumentid numeric);
ALTER TABLE zensatro.tblcmdocument ADD COLUMN IF NOT EXISTS cdocumentdesc varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldclchqprdet (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldclchqprdet ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldcldpbank (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000), ADD COLUMN IF NOT EXISTS cfamilycode varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankname varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblcmcldocimages (ncommonclientnumber numeric);

UPDATE zensatro.tblclmast SET naccounttype = 1, cclientstatus = 'T', dtransmitdate = current_date,
    dfirsttransmitdate = current_date, ctransmittedby = 'CCMADMIN', cmaker = 'CCMADMIN'
 WHERE cclientcode IN ('C0001', 'C0002');
UPDATE zensatro.tblldcldetails SET cfirmnumber = 'F01', crocode = 'RO1', czocode = 'ZO1';
INSERT INTO zensatro.tblaccounttype (naccounttype, caccountdesc) VALUES (1, 'LD ACCOUNT');
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber, cmobilenumber) VALUES
(1, 'ABCPR1234K', '9800000001'), (2, 'ABCPD5678L', '9800000002');
INSERT INTO zensatro.tblcmdocument (ndocumentid, cdocumentdesc) VALUES (2, 'PAN CARD');
INSERT INTO zensatro.tblclientinward (cclientcode, cdoctype) VALUES ('C0002', 2);
INSERT INTO zensatro.tblldclchqprdet (ncommonclientnumber, cfirmnumber) VALUES (1, 'F01'), (2, 'F01');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode, cfamilycode, cbankname) VALUES
(1, 'F01', 'BR02', 'F001', 'STATE BANK'), (2, 'F01', 'BR01', 'F002', 'CANARA BANK');

-- ActionAudit.RegisterAction (the screens' toolbar actions): one row per action of the logged-in user.
CREATE OR REPLACE PROCEDURE zensatro.sp_actionauditdetail(OUT oresult varchar, IN icoptionname varchar,
    IN iceventname varchar, IN icmenuname varchar, IN icversionno varchar)
LANGUAGE plpgsql AS $$
BEGIN
  INSERT INTO zensatro.tblactionaudit (dtrandate, cloginuser, coptionname, ceventname, cmenupath, cversionno)
  VALUES (now(), upper(session_user), icoptionname, iceventname, icmenuname, icversionno);
  oresult := '99';
END $$;

-- The client-wise audit (frmauditqueryclient): the audited fields of TBLAUDITFIELDS name the audit table and its old
-- and new columns; each audit row keeps one change of a client with its date, user and machine.
CREATE TABLE IF NOT EXISTS zensatro.tblauditfields (cprogramselected varchar(4000), ccolumncaption varchar(4000),
    ctablename varchar(4000), coldcolumnname varchar(4000), cnewcolumnname varchar(4000), cdatatype varchar(4000),
    cselect varchar(1));
CREATE TABLE IF NOT EXISTS zensatro.tblauditclmast (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblauditclmast ADD COLUMN IF NOT EXISTS coldclientname varchar(4000),
    ADD COLUMN IF NOT EXISTS cnewclientname varchar(4000), ADD COLUMN IF NOT EXISTS dmoddate timestamp,
    ADD COLUMN IF NOT EXISTS cusername varchar(4000), ADD COLUMN IF NOT EXISTS cmachineip varchar(4000);
INSERT INTO zensatro.tblauditfields (cprogramselected, ccolumncaption, ctablename, coldcolumnname, cnewcolumnname,
    cdatatype, cselect) VALUES ('LD', 'Client Name', 'TBLAUDITCLMAST', 'COLDCLIENTNAME', 'CNEWCLIENTNAME', 'C', 'Y');
INSERT INTO zensatro.tblauditclmast (ncommonclientnumber, coldclientname, cnewclientname, dmoddate, cusername,
    cmachineip) VALUES (2, 'VIKRAM DESSAI', 'VIKRAM DESAI', now(), 'CCMADMIN', '127.0.0.1');

-- The L&D client brokerage audit (frmAuditLDReports as mnuldclbrokreport opens it): a client's brokerage master
-- waiting for transmission and the carry forward, delivery, extra charges, jobbing and turnover brokerage set for it;
-- the back office's copies (ldbo.clbadla, cldeliv, clientextracharge, cljobb and clientturn) are compared with them,
-- and a setting without one (transaction number 0) is listed as new.
CREATE TABLE IF NOT EXISTS zensatro.tblldbrokclmast (cldowncode varchar(4000), cfirmnumber varchar(4000),
    cldintcode varchar(4000), cstatus varchar(1), cmaker varchar(4000), cmakermachineip varchar(4000),
    cchecker varchar(4000), dverifydate timestamp, ccheckermachineip varchar(4000), dtransmitdate timestamp);
CREATE TABLE IF NOT EXISTS zensatro.tblstcildclcarrybrok (cldowncode varchar(4000), cfirmnumber varchar(4000),
    cexchcode varchar(4000), cbooktype varchar(4000), cgroupcode varchar(4000), nprouctcode numeric,
    ccarrybrokcode varchar(4000), dvalidupto date, dmodifieddate timestamp, cmaker varchar(4000),
    nbroktransactionno numeric);
CREATE TABLE IF NOT EXISTS ldbo.clbadla (code varchar(4000), firmnumber varchar(4000), exchange varchar(4000),
    bookcode varchar(4000), nproductcode numeric, brokcode varchar(4000), dvalidupto date, broktransactionno numeric);
INSERT INTO zensatro.tblldbrokclmast (cldowncode, cfirmnumber, cldintcode, cstatus, cmaker, cmakermachineip)
VALUES ('C0001', '1', 'C0001', 'V', 'CCMADMIN', '127.0.0.1');
INSERT INTO zensatro.tblstcildclcarrybrok (cldowncode, cfirmnumber, cexchcode, cbooktype, cgroupcode, nprouctcode,
    ccarrybrokcode, dvalidupto, dmodifieddate, cmaker, nbroktransactionno)
VALUES ('C0001', '1', 'NSE', 'N', 'G1', 1, 'CB01', date '2030-03-31', now(), 'CCMADMIN', 0);
CREATE TABLE IF NOT EXISTS zensatro.tblstcildcldeliverybrok (LIKE zensatro.tblstcildclcarrybrok);
ALTER TABLE zensatro.tblstcildcldeliverybrok ADD COLUMN IF NOT EXISTS cdeliverybrokcode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblstcildclextracharges (LIKE zensatro.tblstcildclcarrybrok);
ALTER TABLE zensatro.tblstcildclextracharges ADD COLUMN IF NOT EXISTS cextrachargescode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblstcildcljobbingbrok (LIKE zensatro.tblstcildclcarrybrok);
ALTER TABLE zensatro.tblstcildcljobbingbrok ADD COLUMN IF NOT EXISTS cjobbingbrokcode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblstcildclturnover (LIKE zensatro.tblstcildclcarrybrok);
ALTER TABLE zensatro.tblstcildclturnover ADD COLUMN IF NOT EXISTS cturnoverbrokcode varchar(4000);
CREATE TABLE IF NOT EXISTS ldbo.cldeliv (LIKE ldbo.clbadla);
CREATE TABLE IF NOT EXISTS ldbo.clientextracharge (LIKE ldbo.clbadla);
CREATE TABLE IF NOT EXISTS ldbo.cljobb (LIKE ldbo.clbadla);
CREATE TABLE IF NOT EXISTS zensatro.clientturn (LIKE ldbo.clbadla);
