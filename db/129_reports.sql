-- The report screens: the client master report (frmComRptClmast) lists the columns of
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
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS naccounttype integer,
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
UPDATE zensatro.tblldcldetails SET cfirmnumber = coalesce(cfirmnumber, 'F01'), crocode = 'RO1', czocode = 'ZO1';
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
ALTER TABLE ldbo.clientturn ADD COLUMN IF NOT EXISTS broktransactionno numeric;

-- PCR Reports (frmPCRReports from mnuPCRReports): the client update requests (PCR) with their request type and the
-- audit of each status change (A punched, S scan verified, D dispatched, U received, V verified, R rejected,
-- E physical document rejected, T updated, X discarded), the user's name from the master data's employee list
-- (tblemployee@cmmdmlink: LDMDM's view of zensatro's).
CREATE TABLE IF NOT EXISTS zensatro.tblclupdate (ntrannumber numeric, ncommonclientnumber numeric,
    cpcrrequestno varchar(4000), cformnumber varchar(4000), cclientcode varchar(4000), cfirmnumber varchar(4000),
    cbranchcode varchar(4000), cstatusflag varchar(1), ccallconfirm varchar(1), csubcontactdetails varchar(4000),
    cconsignmentnumber varchar(4000), ccouriername varchar(4000), cdelinkremark varchar(4000),
    cbankflag varchar(1), cdpflag varchar(1), caddressflag varchar(1), ccontactflag varchar(1), cpoaflag varchar(1),
    cthirdpartyflag varchar(1), ctradeacclosureflag varchar(1), cdematacclosureflag varchar(1),
    csegmentflag varchar(1), cdormantflag varchar(1), cexposureschemeflag varchar(1), csmsflag varchar(1),
    cnominationflag varchar(1), csignatureflag varchar(1), cpanflag varchar(1), cecontractflag varchar(1),
    cnamechangeflag varchar(1), conlinedietflag varchar(1), cidproofflag varchar(1), cdpnominationflag varchar(1),
    cauthorisationchangeflag varchar(1));
CREATE TABLE IF NOT EXISTS zensatro.tblclupdaterequest (ntrannumber numeric, ncommonclientnumber numeric,
    nreqtype numeric, ccallconfirm varchar(1), creceivedstatus varchar(1), cremark4 varchar(4000),
    cfinalremark varchar(4000), cdiscardremark varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblclrequestdesc (nrequestno numeric, crequestdesc varchar(4000),
    cconfirm varchar(1));
CREATE TABLE IF NOT EXISTS zensatro.tblcladdressupdated (ntrannumber numeric, ncommonclientnumber numeric,
    cmobilenumber varchar(4000), cemailaddress varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblclupdateaudit (ntrannumber numeric, ncommonclientnumber numeric,
    cpcrrequestno varchar(4000), cformnumber varchar(4000), cldcode varchar(4000), cclientboid varchar(4000),
    oldcstatusflag varchar(1), newcstatusflag varchar(1), cusername varchar(4000), newcusername varchar(4000),
    dmoddate timestamp, cmachineip varchar(4000), oldcbranchcode varchar(4000), oldccallconfirm varchar(1),
    oldcsubcontactdetails varchar(4000), oldcconsignmentnumber varchar(4000), oldccouriername varchar(4000),
    oldcdelinkremark varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblclupdaterequestaudit (ntrannumber numeric, ncommonclientnumber numeric,
    nreqtype numeric, oldcstatusflag varchar(1), newcstatusflag varchar(1), coldreceivedstatus varchar(1),
    cnewreceivedstatus varchar(1), cusername varchar(4000), dmoddate timestamp, newcrejectionreason varchar(4000),
    cnewcrejectremark varchar(4000), oldccallconfirm varchar(1), oldcdiscardremark varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblemployee (empcode varchar(4000), empname varchar(4000));
-- Oracle's DECODE with eight search/result pairs and a default (the audit trail's status names), beyond orafce's
-- three and db/120's four; as in Oracle, a NULL matches a NULL (or '') search.
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text,
                                s4 anyelement, r4 text, s5 anyelement, r5 text, s6 anyelement, r6 text,
                                s7 anyelement, r7 text, s8 anyelement, r8 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 OR (expr IS NULL AND s3::text = '') THEN r3
              WHEN expr IS NOT DISTINCT FROM s4 OR (expr IS NULL AND s4::text = '') THEN r4
              WHEN expr IS NOT DISTINCT FROM s5 OR (expr IS NULL AND s5::text = '') THEN r5
              WHEN expr IS NOT DISTINCT FROM s6 OR (expr IS NULL AND s6::text = '') THEN r6
              WHEN expr IS NOT DISTINCT FROM s7 OR (expr IS NULL AND s7::text = '') THEN r7
              WHEN expr IS NOT DISTINCT FROM s8 OR (expr IS NULL AND s8::text = '') THEN r8
              ELSE otherwise END
$$;
-- Oracle's TO_CHAR of character data gives it as it is (the MIS report's CDSL BO id).
CREATE FUNCTION zensatro.to_char(value varchar) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT value::text $$;
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cemailaddress varchar(4000);
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS ndpid numeric;
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cdpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientboid varchar(4000);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cowncode varchar(4000);

INSERT INTO zensatro.tblemployee (empcode, empname) VALUES ('CCMADMIN', 'CCM ADMINISTRATOR');
INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cdpid, cclientboid) VALUES (1, 'IN300001', '10000001');
UPDATE zensatro.tblcldetails SET cemailaddress = 'asha.rao@example.com' WHERE ncommonclientnumber = 1;
INSERT INTO zensatro.tblclrequestdesc (nrequestno, crequestdesc, cconfirm) VALUES
(1, 'Bank Request', 'N'),
(2, 'Address Request', 'Y');
INSERT INTO zensatro.tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode,
    cfirmnumber, cbranchcode, cstatusflag, ccallconfirm, cbankflag, caddressflag) VALUES
(101, 1, 'PCR0001', 'FRM0001', 'C0001', 'F01', 'BR02', 'V', NULL, 'Y', 'N'),
(102, 2, 'PCR0002', 'FRM0002', 'C0002', 'F01', 'BR01', 'A', 'C', 'N', 'Y');
INSERT INTO zensatro.tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, ccallconfirm, creceivedstatus)
VALUES (101, 1, 1, NULL, 'N'), (102, 2, 2, 'C', 'N');
INSERT INTO zensatro.tblclupdateaudit (ntrannumber, ncommonclientnumber, cpcrrequestno, oldcstatusflag,
    newcstatusflag, cusername, dmoddate, cmachineip) VALUES
(101, 1, 'PCR0001', ' ', 'A', 'CCMADMIN', current_date - 3 + time '10:00', '127.0.0.1'),
(101, 1, 'PCR0001', 'A', 'S', 'CCMADMIN', current_date - 2 + time '10:00', '127.0.0.1'),
(101, 1, 'PCR0001', 'S', 'D', 'CCMADMIN', current_date - 2 + time '15:00', '127.0.0.1'),
(101, 1, 'PCR0001', 'D', 'V', 'CCMADMIN', current_date - 1 + time '11:00', '127.0.0.1'),
(102, 2, 'PCR0002', ' ', 'A', 'CCMADMIN', current_date + time '09:30', '127.0.0.1');

-- The common report's audit and log reports (frmRptAll's Refresh through clsReport): Re-KYC data updates, PAN
-- verification, the clients' documents, the SMS and e-mail log, the user, group, profile, logon and inward audits.
CREATE TABLE IF NOT EXISTS zensatro.tblreekycdata (nindex numeric, cbackofficecode varchar(4000), nrequestid numeric,
    coption varchar(4000), cfieldname varchar(4000), cfieldvalue varchar(4000), ddate timestamp);
CREATE TABLE IF NOT EXISTS zensatro.tblpanreturncodelookup (creturncode varchar(4000), cdescription varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblpanstatuscodelookup (cstatuscode varchar(4000), cdescription varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblpanverifydet (cpantitle varchar(4000), cfirstname varchar(4000),
    cmiddlename varchar(4000), clastname varchar(4000), cpannumber varchar(4000), creturncode varchar(4000),
    cstatuscode varchar(4000), cnameoncard varchar(4000), dlastupdatedate timestamp, dverifydate timestamp);
ALTER TABLE zensatro.tblcmcldocimages ADD COLUMN IF NOT EXISTS cdocumentdescription varchar(4000),
    ADD COLUMN IF NOT EXISTS dscandate date, ADD COLUMN IF NOT EXISTS cexporttype varchar(1),
    ADD COLUMN IF NOT EXISTS nholder integer;
CREATE TABLE IF NOT EXISTS zensatro.tblsmsemaillog (ncommonclientnumber numeric, csmsemailflag varchar(4000),
    cemailmobile varchar(4000), nsmsprovider numeric, cmessagedesc varchar(4000), nsmsreturnstatus numeric,
    dsentdate timestamp, csendbyuser varchar(4000), creturnmessage varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblutiuseraudit (cuserid varchar(4000), oldcusername varchar(4000),
    newcusername varchar(4000), oldcloginstatus varchar(4000), newcloginstatus varchar(4000),
    olddcreateddate timestamp, newdcreateddate timestamp, oldccreatedby varchar(4000), dmoddate timestamp,
    cusername varchar(4000), cmachineip varchar(4000), oldcuserlevel varchar(4000), newcuserlevel varchar(4000),
    oldcdepartment varchar(4000), newcdepartment varchar(4000), oldcgroupid varchar(4000), newcgroupid varchar(4000),
    oldcuserlock varchar(4000), newcuserlock varchar(4000), oldcuserbranch varchar(4000), newcuserbranch varchar(4000),
    oldcuserbankid varchar(4000), newcuserbankid varchar(4000), oldcuseremailid varchar(4000),
    newcuseremailid varchar(4000), oldcuseridstatus varchar(4000), newcuseridstatus varchar(4000),
    olddapproveddate timestamp, oldcapprovedby varchar(4000), oldcapproved varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblutigroupaudit (cgroupid varchar(4000), oldcmenurole varchar(4000),
    newcmenurole varchar(4000), oldnmenuroleindex numeric, newnmenuroleindex numeric, dmoddate timestamp,
    cusername varchar(4000), cmachineip varchar(4000), oldcapproved varchar(4000), newcapproved varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblutioraprofileaudit (cprofileid varchar(4000), oldcfaillogattempt varchar(4000),
    newcfaillogattempt varchar(4000), oldcpwdlifetime varchar(4000), newcpwdlifetime varchar(4000),
    oldcpwdreusetime varchar(4000), newcpwdreusetime varchar(4000), oldcpwdreusemax varchar(4000),
    newcpwdreusemax varchar(4000), oldcpwdlocktime varchar(4000), newcpwdlocktime varchar(4000),
    oldcpwdgracetime varchar(4000), newcpwdgracetime varchar(4000), oldnminpswlength numeric, newnminpswlength numeric,
    oldcconcurrentsession varchar(4000), newcconcurrentsession varchar(4000), dmoddate timestamp,
    cmachineip varchar(4000), cusername varchar(4000), oldcapproved varchar(4000), newcapproved varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblparameteraudit (oldcpswdalphanum varchar(4000), newcpswdalphanum varchar(4000),
    oldcpswdupperlower varchar(4000), newcpswdupperlower varchar(4000), oldcpswdspecialchar varchar(4000),
    newcpswdspecialchar varchar(4000), dmoddate timestamp, cmachineip varchar(4000), cusername varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblclientinwardaudit (nserialno numeric, cclientcode varchar(4000),
    oldnentrymethod integer, newnentrymethod integer, oldcsendrecflag varchar(1), newcsendrecflag varchar(1),
    newdstatusdate timestamp, olddentrydate timestamp, newdentrydate timestamp, dmoddate timestamp,
    cusername varchar(4000));

INSERT INTO zensatro.tblreekycdata (nindex, cbackofficecode, nrequestid, coption, cfieldname, cfieldvalue, ddate)
VALUES (1, 'OWN0001', 501, 'M', 'MOBILE', '9800000011', now());
INSERT INTO zensatro.tblpanreturncodelookup (creturncode, cdescription) VALUES ('1', 'SUCCESS');
INSERT INTO zensatro.tblpanstatuscodelookup (cstatuscode, cdescription) VALUES ('E', 'EXISTING AND VALID');
INSERT INTO zensatro.tblpanverifydet (cpantitle, cfirstname, cmiddlename, clastname, cpannumber, creturncode,
    cstatuscode, cnameoncard, dlastupdatedate, dverifydate) VALUES
('SHRI', 'VIKRAM', '', 'DESAI', 'ABCPD5678L', '1', 'E', 'VIKRAM DESAI', now(), now());
INSERT INTO zensatro.tblcmcldocimages (ncommonclientnumber, cdocumentdescription, dscandate, cexporttype, nholder)
VALUES (2, 'PAN CARD', now(), 'N', 1);
INSERT INTO zensatro.tblsmsemaillog (ncommonclientnumber, csmsemailflag, cemailmobile, nsmsprovider, cmessagedesc,
    nsmsreturnstatus, dsentdate, csendbyuser, creturnmessage) VALUES
(1, 'S', '9800000001', 1, 'ACCOUNT OPENED', 0, now(), 'CCMADMIN', 'DELIVERED');
INSERT INTO zensatro.tblutiuseraudit (cuserid, oldcusername, newcusername, oldcloginstatus, newcloginstatus,
    olddcreateddate, newdcreateddate, oldccreatedby, dmoddate, cusername, cmachineip) VALUES
('OPERATOR1', 'OPERATOR ONE', 'OPERATOR FIRST', 'N', 'N', now(), now(), 'CCMADMIN', now(), 'CCMADMIN', '127.0.0.1');
INSERT INTO zensatro.tblutigroupaudit (cgroupid, oldcmenurole, newcmenurole, oldnmenuroleindex, newnmenuroleindex,
    dmoddate, cusername, cmachineip) SELECT 'GRP01', ' ', 'R', NULL, nroleindex, now(), 'CCMADMIN', '127.0.0.1'
    FROM zensatro.tblcmroleslookup ORDER BY nroleindex LIMIT 1;
INSERT INTO zensatro.tblutioraprofileaudit (cprofileid, oldcfaillogattempt, newcfaillogattempt, oldnminpswlength,
    newnminpswlength, dmoddate, cmachineip, cusername) VALUES ('DEFAULT', '3', '5', 8, 8, now(), '127.0.0.1', 'CCMADMIN');
INSERT INTO zensatro.tblclientinwardaudit (nserialno, cclientcode, oldnentrymethod, newnentrymethod, oldcsendrecflag,
    newcsendrecflag, newdstatusdate, olddentrydate, newdentrydate, dmoddate, cusername) VALUES
(1, 'C0002', 2, 3, 'S', 'R', now(), now(), now(), now(), 'CCMADMIN');
-- TRIM of a count (the not verified clients' document count): db/120's btrim of a number, for a bigint, which
-- PostgreSQL would otherwise find in numeric, timestamp and date alike.
CREATE FUNCTION zensatro.btrim(bigint) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT $1::text $$;

-- The client bank details (LD bank rows paired with the DP bank rows), the CKYC modifications with the KRA entity of
-- the holder, and the users' logons (Oracle's failed logons, DBA_AUDIT_SESSION, are none here).
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cdefaultmode varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankaccountnumber varchar(4000), ADD COLUMN IF NOT EXISTS cbankcode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldclbankdetails (ncommonclientnumber numeric, cfirmnumber varchar(4000),
    cbankcode varchar(4000), cbankname varchar(4000), cbankaccountnumber varchar(4000), cifsccode varchar(4000),
    cbranchcode varchar(4000), nbankaccounttype integer);
CREATE TABLE IF NOT EXISTS zensatro.tblldclbankdetailsaudit (ncommonclientnumber numeric, cfirmnumber varchar(4000),
    dmoddate timestamp);
CREATE TABLE IF NOT EXISTS zensatro.tblckycupdated (nedittrannumber numeric, ncommonclientnumber numeric,
    nholder integer, dupdatedon timestamp, cmaker varchar(4000), cstatusflag varchar(4000),
    cnameupdateflag varchar(4000), centityupdateflag varchar(4000), caddresschangeflag varchar(4000),
    ccontactchangeflag varchar(4000), cipvupdateflag varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblccmkracldetails (ncommonclientnumber numeric, nholder integer,
    centitycode varchar(4000));
CREATE TABLE IF NOT EXISTS zensatro.tblaudituserlogon (cusername varchar(4000), cmachineip varchar(4000),
    chost varchar(4000), dlogonday timestamp, dlogoffday timestamp, nelapsedminutes numeric);
CREATE VIEW public.dba_audit_session AS
SELECT NULL::varchar AS username, NULL::varchar AS userhost, NULL::timestamp AS timestamp,
       NULL::timestamp AS logoff_time, 0::numeric AS returncode WHERE false;
GRANT SELECT ON public.dba_audit_session TO PUBLIC;
-- Oracle's DECODE with four search/result pairs and a default (the CKYC holder), beyond db/120's four without one.
CREATE FUNCTION zensatro.decode(expr anyelement, s1 anyelement, r1 text, s2 anyelement, r2 text, s3 anyelement, r3 text,
                                s4 anyelement, r4 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 OR (expr IS NULL AND s1::text = '') THEN r1
              WHEN expr IS NOT DISTINCT FROM s2 OR (expr IS NULL AND s2::text = '') THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 OR (expr IS NULL AND s3::text = '') THEN r3
              WHEN expr IS NOT DISTINCT FROM s4 OR (expr IS NULL AND s4::text = '') THEN r4
              ELSE otherwise END
$$;

UPDATE zensatro.tblldcldpbank SET cdefaultmode = 'NEFT', cbankaccountnumber = '30010001', cbankcode = 'SBI'
 WHERE ncommonclientnumber = 1;
INSERT INTO zensatro.tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber,
    cifsccode, cbranchcode, nbankaccounttype) VALUES (1, 'F01', 'SBI', 'STATE BANK', '30010001', 'SBIN0000001', 'FORT', 1);
INSERT INTO zensatro.tblckycupdated (nedittrannumber, ncommonclientnumber, nholder, dupdatedon, cmaker, cstatusflag,
    cnameupdateflag) VALUES (701, 2, 1, now(), 'CCMADMIN', 'U', 'Y');
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, centitycode) VALUES (2, 1, 'CVLKRA');
INSERT INTO zensatro.tblaudituserlogon (cusername, cmachineip, chost, dlogonday, dlogoffday, nelapsedminutes) VALUES
('OPERATOR1', '127.0.0.2', 'BRANCHPC', now() - interval '1 hour', now(), 60);

-- The CDD client audit: each change of a client's CDD details (PAN, type, risk, reviews, approval) with its old and
-- new value, user and machine.
CREATE TABLE IF NOT EXISTS zensatro.tblclcdddetailsaudit (ncommonclientnumber numeric, oldcpannumber varchar(4000),
    newcpannumber varchar(4000), oldctype varchar(4000), newctype varchar(4000), oldcentitycode varchar(4000),
    newcentitycode varchar(4000), olddcddopendate timestamp, newdcddopendate timestamp, oldcclientcode varchar(4000),
    newcclientcode varchar(4000), oldcclientname varchar(4000), newcclientname varchar(4000),
    oldcclientstatus varchar(4000), newcclientstatus varchar(4000), olddaccountopendon timestamp,
    newdaccountopendon timestamp, oldcuccclientcategory varchar(4000), newcuccclientcategory varchar(4000),
    oldcbranchname varchar(4000), newcbranchname varchar(4000), olddreviewdate timestamp, newdreviewdate timestamp,
    olddnextreviewdate timestamp, newdnextreviewdate timestamp, oldcrisktype varchar(4000),
    newcrisktype varchar(4000), oldcpepflag varchar(4000), newcpepflag varchar(4000), oldcpeppan varchar(4000),
    newcpeppan varchar(4000), oldcriskreason1 varchar(4000), newcriskreason1 varchar(4000),
    oldcsarremark varchar(4000), newcsarremark varchar(4000), oldcdeticaremark varchar(4000),
    newcdeticaremark varchar(4000), oldncurrentaum numeric, newncurrentaum numeric, oldcreviewedby varchar(4000),
    newcreviewedby varchar(4000), oldcapprovedby varchar(4000), newcapprovedby varchar(4000),
    oldcapprovedesignation varchar(4000), newcapprovedesignation varchar(4000), olddapprovaldate timestamp,
    newdapprovaldate timestamp, oldccategorychangepanflag varchar(4000), newccategorychangepanflag varchar(4000),
    oldccategorychangepan varchar(4000), newccategorychangepan varchar(4000), oldcoldrisktype varchar(4000),
    newcoldrisktype varchar(4000), olddchangesdate timestamp, newdchangesdate timestamp,
    oldcdocumentsubmitted varchar(4000), newcdocumentsubmitted varchar(4000), dmoddate timestamp,
    cusername varchar(4000), cmachineip varchar(4000));
INSERT INTO zensatro.tblclcdddetailsaudit (ncommonclientnumber, oldcpannumber, newcpannumber, oldcrisktype,
    newcrisktype, olddaccountopendon, newdaccountopendon, dmoddate, cusername, cmachineip) VALUES
(1, 'ABCPR1234K', 'ABCPR1234K', 'LOW', 'HIGH', now(), now(), now(), 'CCMADMIN', '127.0.0.1');

-- The L&D audit trail report (frmAuditLDTrailReports) reads the audits of its dates from the view vw_tbl_Audit: each
-- audit's number, title, start and end, operator and remarks (and the account it concerns).
CREATE TABLE IF NOT EXISTS zensatro.tbl_audit (auditseqno numeric, audittitle varchar(200), auditstartdate date,
    auditstarttime varchar(8), auditenddate date, auditendtime varchar(8), auditoperatorid varchar(30),
    auditoperatorname varchar(100), auditremarks varchar(4000), aaccountcode varchar(30));
CREATE OR REPLACE VIEW zensatro.vw_tbl_audit AS SELECT * FROM zensatro.tbl_audit;
INSERT INTO zensatro.tbl_audit VALUES
(1, 'CLIENT BROKERAGE', DATE '2026-01-05', '10:00:00', DATE '2026-01-05', '10:20:00', 'CCMADMIN', 'CCM ADMINISTRATOR',
 'Carry forward brokerage checked', 'C0001'),
(2, 'CLIENT BROKERAGE', DATE '2026-01-06', '11:00:00', DATE '2026-01-06', '11:05:00', 'OPERATOR1', 'OPERATOR ONE',
 'Delivery brokerage checked', 'C0002');

-- The common report's form inventory (ComRptInventory) lists the forms taken in: one unused form of a series of its own.
INSERT INTO zensatro.tblinventory (nserialno, dentrydate, naccounttype, cdoctype, cformseries, cformnumber, cbranchcode,
    cformstatus, cremarks, cmaker) VALUES
(9001, DATE '2020-01-05', 1, 'KYC', 'RPT', 'RPT0001', 'HO', 'UNUSED', 'Reports seed', 'CCMADMIN');


-- The user group profile (ComRptutiUSERGroupProfile) names each menu by its path: fn_getmenuname gives the caption of
-- the menu at that level (1 the top) above the control, whose menu level code holds two characters a level ("01",
-- "0101", "010101"); none where the control's code is shorter.
CREATE FUNCTION zensatro.fn_getmenuname(p_ccontrolname varchar, p_nlevel integer) RETURNS varchar
LANGUAGE sql STABLE AS $$
  SELECT p.ccaptionprompt FROM zensatro.tblmenu c JOIN zensatro.tblmenu p
      ON p.coperator = c.coperator AND btrim(p.cmenulevel) = substr(btrim(c.cmenulevel), 1, 2 * p_nlevel)
   WHERE c.ccontrolname = p_ccontrolname AND c.coperator = 'ZENSATRO' AND length(btrim(c.cmenulevel)) >= 2 * p_nlevel
   ORDER BY p.nmenuindex LIMIT 1
$$;
-- Oracle's REGEXP_REPLACE without a replacement removes every match (the count of a comma list's items).
CREATE FUNCTION zensatro.regexp_replace(source text, pattern text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT regexp_replace(source, pattern, '', 'g')
$$;

-- Oracle's audit trail of users and roles (the Oracle audit report, ComRptutiOracleAudit): here the program's own
-- user audit (tblutiuseraudit): a user made (no old name), locked or unlocked, or moved into another group (its role).
CREATE VIEW public.dba_audit_trail AS
SELECT upper(a.cusername)::varchar AS username, a.cmachineip::varchar AS userhost, a.dmoddate AS timestamp,
       'CREATE USER'::varchar AS action_name, 'CREATE USER'::varchar AS priv_used,
       ('create user ' || a.cuserid)::varchar AS sql_text, upper(a.cuserid)::varchar AS obj_name, NULL::varchar AS grantee
  FROM zensatro.tblutiuseraudit a WHERE coalesce(btrim(a.oldcusername), '') = ''
UNION ALL
SELECT upper(a.cusername), a.cmachineip, a.dmoddate, 'ALTER USER', 'ALTER USER',
       'alter user ' || a.cuserid || CASE WHEN a.newcuserlock = 'Y' THEN ' account lock' ELSE ' account unlock' END,
       upper(a.cuserid), NULL
  FROM zensatro.tblutiuseraudit a
 WHERE coalesce(btrim(a.oldcusername), '') <> '' AND coalesce(a.oldcuserlock, 'N') <> coalesce(a.newcuserlock, 'N')
UNION ALL
SELECT upper(a.cusername), a.cmachineip, a.dmoddate, 'GRANT ROLE', 'GRANT ANY ROLE',
       'grant ' || a.newcgroupid || ' to ' || a.cuserid, upper(a.newcgroupid), upper(a.cuserid)
  FROM zensatro.tblutiuseraudit a
 WHERE coalesce(btrim(a.oldcusername), '') <> '' AND coalesce(btrim(a.newcgroupid), '') <> ''
   AND coalesce(a.oldcgroupid, '') <> a.newcgroupid;
GRANT SELECT ON public.dba_audit_trail TO PUBLIC;
INSERT INTO zensatro.tblutiuseraudit (cuserid, oldcusername, newcusername, newcloginstatus, newdcreateddate, dmoddate,
    cusername, cmachineip) VALUES ('RPTUSER1', NULL, 'REPORT USER', 'N', now(), now(), 'CCMADMIN', '127.0.0.3');

-- The ageing report (ComRptAgeing) and the inward details (InwardDetailsRpt): each inwarded form with its branch,
-- maker, checker, courier, tele-caller and physical documents, its rejection reasons (a comma list of tblreason's
-- codes), and the dates of its audit (received, rejected, verified, uploaded to the depository, transmitted).
ALTER TABLE zensatro.tblclientinward ADD COLUMN IF NOT EXISTS crejectionid varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000), ADD COLUMN IF NOT EXISTS cmaker varchar(4000),
    ADD COLUMN IF NOT EXISTS cchecker varchar(4000), ADD COLUMN IF NOT EXISTS cpannumber varchar(4000),
    ADD COLUMN IF NOT EXISTS nentrymethod numeric, ADD COLUMN IF NOT EXISTS cacspecificcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cdocumentid varchar(4000), ADD COLUMN IF NOT EXISTS ccouriercode varchar(4000),
    ADD COLUMN IF NOT EXISTS cchecker2 varchar(4000), ADD COLUMN IF NOT EXISTS cmodtype varchar(4000),
    ADD COLUMN IF NOT EXISTS cmodifystatus varchar(4000), ADD COLUMN IF NOT EXISTS crmcode varchar(4000),
    ADD COLUMN IF NOT EXISTS csmcode varchar(4000), ADD COLUMN IF NOT EXISTS cbankmicrcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankname varchar(4000), ADD COLUMN IF NOT EXISTS dchequedate timestamp,
    ADD COLUMN IF NOT EXISTS cchequenumber varchar(4000), ADD COLUMN IF NOT EXISTS namount numeric,
    ADD COLUMN IF NOT EXISTS cdescription varchar(4000), ADD COLUMN IF NOT EXISTS cresnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cofficenumber varchar(4000), ADD COLUMN IF NOT EXISTS cemailaddress varchar(4000),
    ADD COLUMN IF NOT EXISTS cremark varchar(4000), ADD COLUMN IF NOT EXISTS cregioncode varchar(4000),
    ADD COLUMN IF NOT EXISTS cinwardmode varchar(4000), ADD COLUMN IF NOT EXISTS cdpscheme varchar(4000),
    ADD COLUMN IF NOT EXISTS ctokenbypass varchar(4000), ADD COLUMN IF NOT EXISTS ckraflag varchar(4000),
    ADD COLUMN IF NOT EXISTS cioflag varchar(4000), ADD COLUMN IF NOT EXISTS cpodno varchar(4000),
    ADD COLUMN IF NOT EXISTS ctelecaller varchar(4000), ADD COLUMN IF NOT EXISTS cauditor varchar(4000),
    ADD COLUMN IF NOT EXISTS dstatusdate timestamp, ADD COLUMN IF NOT EXISTS dauditordate timestamp,
    ADD COLUMN IF NOT EXISTS cauditorremarks varchar(4000),
    ADD COLUMN IF NOT EXISTS ctelecollerremarks varchar(4000), ADD COLUMN IF NOT EXISTS csendrecflag varchar(4000),
    ADD COLUMN IF NOT EXISTS cavp varchar(4000), ADD COLUMN IF NOT EXISTS casm varchar(4000),
    ADD COLUMN IF NOT EXISTS creferenceno varchar(4000), ADD COLUMN IF NOT EXISTS noutbatchno numeric,
    ADD COLUMN IF NOT EXISTS cotherrejreason varchar(4000), ADD COLUMN IF NOT EXISTS cotherreject varchar(4000),
    ADD COLUMN IF NOT EXISTS nattempt numeric, ADD COLUMN IF NOT EXISTS cattemptremark1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cattemptremark2 varchar(4000), ADD COLUMN IF NOT EXISTS cattemptremark3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cattemptremark4 varchar(4000), ADD COLUMN IF NOT EXISTS cattemptremark5 varchar(4000),
    ADD COLUMN IF NOT EXISTS dreceiveddate timestamp, ADD COLUMN IF NOT EXISTS dverifieddate timestamp,
    ADD COLUMN IF NOT EXISTS dtransmitdate timestamp, ADD COLUMN IF NOT EXISTS ceqcommformcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cdematcode varchar(4000), ADD COLUMN IF NOT EXISTS crequestno varchar(4000),
    ADD COLUMN IF NOT EXISTS cphysicaldocreceived varchar(4000),
    ADD COLUMN IF NOT EXISTS dphydocreceiveddate timestamp,
    ADD COLUMN IF NOT EXISTS cphysicaldocverified varchar(4000),
    ADD COLUMN IF NOT EXISTS dphydocverifieddate timestamp, ADD COLUMN IF NOT EXISTS cphydocrecivedby varchar(4000),
    ADD COLUMN IF NOT EXISTS cphydocverifiedby varchar(4000);
ALTER TABLE zensatro.tblauditclmast ADD COLUMN IF NOT EXISTS cnewclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cnewrejectreason varchar(4000), ADD COLUMN IF NOT EXISTS coldformstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS cnewformstatus varchar(4000), ADD COLUMN IF NOT EXISTS noldcdslbatchno numeric,
    ADD COLUMN IF NOT EXISTS nnewcdslbatchno numeric, ADD COLUMN IF NOT EXISTS coldclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS coldclientstatus varchar(4000), ADD COLUMN IF NOT EXISTS cnewclientstatus varchar(4000);
ALTER TABLE zensatro.tblclientinwardaudit ADD COLUMN IF NOT EXISTS newcrejectionid varchar(4000),
    ADD COLUMN IF NOT EXISTS oldcclientstatusn varchar(4000),
    ADD COLUMN IF NOT EXISTS newcclientstatusn varchar(4000), ADD COLUMN IF NOT EXISTS oldcrejectionid varchar(4000),
    ADD COLUMN IF NOT EXISTS oldctelecollerremarks varchar(4000),
    ADD COLUMN IF NOT EXISTS newctelecollerremarks varchar(4000);
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS dkraackdate timestamp;
-- Oracle compares a text with a number as numbers (a reason code split out of the comma list with tblreason's).
CREATE FUNCTION zensatro.text_eq_numeric(text, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $$ SELECT $1::numeric = $2 $$;
CREATE OPERATOR zensatro.= (LEFTARG = text, RIGHTARG = numeric, FUNCTION = zensatro.text_eq_numeric);
-- NVL of a text (a trimmed count, a date as text) with a number default (the number, as Oracle compares it with
-- DECODE's numbers) or a text default, DECODE of a number with one number, and DECODE of a text with six pairs and a
-- default (the form's status).
CREATE FUNCTION zensatro.nvl(value text, otherwise integer) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$
  SELECT coalesce(nullif(btrim(value), '')::numeric, otherwise)
$$;
CREATE FUNCTION zensatro.nvl(value text, otherwise text) RETURNS text LANGUAGE sql IMMUTABLE AS $$ SELECT coalesce(value, otherwise) $$;
CREATE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 text, otherwise text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr = s1 THEN r1 ELSE otherwise END
$$;
CREATE FUNCTION zensatro.decode(expr text, s1 text, r1 text, s2 text, r2 text, s3 text, r3 text, s4 text, r4 text,
                                s5 text, r5 text, s6 text, r6 text, otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 THEN r1 WHEN expr IS NOT DISTINCT FROM s2 THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 THEN r3 WHEN expr IS NOT DISTINCT FROM s4 THEN r4
              WHEN expr IS NOT DISTINCT FROM s5 THEN r5 WHEN expr IS NOT DISTINCT FROM s6 THEN r6 ELSE otherwise END
$$;
INSERT INTO zensatro.tblreason (nreasoncode, creason) VALUES (91, 'PHOTO NOT CLEAR'), (92, 'SIGNATURE MISSING');
-- Two forms inwarded for clients not yet opened: one account opening form rejected for two reasons, one PAN card.
INSERT INTO zensatro.tblclientinward (nserialno, cclientcode, cclientfirstname, naccounttype, cclientstatus, dentrydate,
    cdoctype, crejectionid, cbranchcode, cmaker, cpannumber, nentrymethod) VALUES
(9291, 'INW0091', 'MEERA', 1, 'R', current_date, 1, '91,92', 'BR01', 'CCMADMIN', 'ABCPM9291K', 1),
(9292, 'INW0092', 'KIRAN', 1, 'I', current_date, 2, NULL, 'BR02', 'CCMADMIN', 'ABCPK9292K', 1);

-- The tele-caller / auditor report (TeleAuditorRpt) reads the auditor's remarks of the inward audit; the UID
-- authentication report (UtiUIDAuthDetailsRpt) the authentication of each client's UID (tbluidauthdet) beside the
-- clients' details (vwcldetails: each client with its LD and demat codes, PAN, gender, birth date and UID); the CIP
-- report (CIPClientDetails) the clients' suitability assessments (tblutispecificsa); the CDD report
-- (CDDClientDetailsRpt) the clients' CDD details (tblclcdddetails).
CREATE TABLE IF NOT EXISTS zensatro.tbluidauthdet (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblutispecificsa (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblldclcostinfo (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblclcdddetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblclientinwardaudit ADD COLUMN IF NOT EXISTS oldcauditorremarks varchar(4000),
    ADD COLUMN IF NOT EXISTS newcauditorremarks varchar(4000);
ALTER TABLE zensatro.tbluidauthdet ADD COLUMN IF NOT EXISTS cuid varchar(4000),
    ADD COLUMN IF NOT EXISTS cauthflag varchar(4000), ADD COLUMN IF NOT EXISTS cauthreason varchar(4000),
    ADD COLUMN IF NOT EXISTS dstatusdate timestamp, ADD COLUMN IF NOT EXISTS cgendercode varchar(4000),
    ADD COLUMN IF NOT EXISTS coption varchar(4000);
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS dmodifieddate timestamp;
ALTER TABLE zensatro.tblutispecificsa ADD COLUMN IF NOT EXISTS cpannumber varchar(4000),
    ADD COLUMN IF NOT EXISTS csaflag varchar(4000), ADD COLUMN IF NOT EXISTS ddateofsa timestamp,
    ADD COLUMN IF NOT EXISTS nsascore numeric, ADD COLUMN IF NOT EXISTS ddateofsanew timestamp,
    ADD COLUMN IF NOT EXISTS cadminpsid varchar(4000), ADD COLUMN IF NOT EXISTS cadminname varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchcode varchar(4000);
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS ddateofbirth timestamp,
    ADD COLUMN IF NOT EXISTS cgendercode varchar(4000), ADD COLUMN IF NOT EXISTS cuidno varchar(4000);
ALTER TABLE zensatro.tblclientinward ADD COLUMN IF NOT EXISTS ctransmittedby varchar(4000),
    ADD COLUMN IF NOT EXISTS daccountopendate timestamp;
ALTER TABLE zensatro.tblldclcostinfo ADD COLUMN IF NOT EXISTS cstatus varchar(4000);
ALTER TABLE zensatro.tblclcdddetails ADD COLUMN IF NOT EXISTS cpannumber varchar(4000),
    ADD COLUMN IF NOT EXISTS ctype varchar(4000), ADD COLUMN IF NOT EXISTS centitycode varchar(4000),
    ADD COLUMN IF NOT EXISTS dcddopendate timestamp, ADD COLUMN IF NOT EXISTS cclientcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientname varchar(4000), ADD COLUMN IF NOT EXISTS cclientstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS daccountopendon timestamp, ADD COLUMN IF NOT EXISTS cuccclientcategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cbranchname varchar(4000), ADD COLUMN IF NOT EXISTS dreviewdate timestamp,
    ADD COLUMN IF NOT EXISTS dnextreviewdate timestamp, ADD COLUMN IF NOT EXISTS crisktype varchar(4000),
    ADD COLUMN IF NOT EXISTS cpepflag varchar(4000), ADD COLUMN IF NOT EXISTS cpeppan varchar(4000),
    ADD COLUMN IF NOT EXISTS criskreason1 varchar(4000), ADD COLUMN IF NOT EXISTS criskreason2 varchar(4000),
    ADD COLUMN IF NOT EXISTS csarremark varchar(4000), ADD COLUMN IF NOT EXISTS cdeticaremark varchar(4000),
    ADD COLUMN IF NOT EXISTS ncurrentaum numeric, ADD COLUMN IF NOT EXISTS creviewedby varchar(4000),
    ADD COLUMN IF NOT EXISTS capprovedby varchar(4000), ADD COLUMN IF NOT EXISTS capprovedesignation varchar(4000),
    ADD COLUMN IF NOT EXISTS dapprovaldate timestamp, ADD COLUMN IF NOT EXISTS ccategorychangepanflag varchar(4000),
    ADD COLUMN IF NOT EXISTS ccategorychangepan varchar(4000), ADD COLUMN IF NOT EXISTS coldrisktype varchar(4000),
    ADD COLUMN IF NOT EXISTS dchangesdate timestamp, ADD COLUMN IF NOT EXISTS cdocumentsubmitted varchar(4000),
    ADD COLUMN IF NOT EXISTS cdeficientflag varchar(4000);
CREATE VIEW zensatro.vwcldetails AS
SELECT m.ncommonclientnumber, m.cclientcode, m.cclientname AS cname, l.cowncode AS cclientid, c.cclientboid AS cdematid,
       'First Holder'::varchar AS clevel, d.cpannumber, d.cgendercode, d.ddateofbirth, d.cuidno AS uidno
  FROM zensatro.tblclmast m JOIN zensatro.tblcldetails d ON d.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblldcldetails l ON l.ncommonclientnumber = m.ncommonclientnumber
  LEFT JOIN zensatro.tblcdslcldetails c ON c.ncommonclientnumber = m.ncommonclientnumber;
-- Oracle's date arithmetic: ADD_MONTHS of a date and a number of months; a difference of two dates is a number of days
-- (NVL of it, ROUND of it).
CREATE FUNCTION zensatro.add_months(day timestamp, months numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT day + make_interval(months => trunc(months)::integer)
$$;
CREATE FUNCTION zensatro.nvl(days interval, otherwise integer) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$
  SELECT coalesce(extract(epoch FROM days) / 86400, otherwise)
$$;
CREATE FUNCTION zensatro.round(days interval) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$
  SELECT round(extract(epoch FROM days) / 86400)
$$;
UPDATE zensatro.tblcldetails SET cgendercode = 'M', ddateofbirth = DATE '1980-06-15', cuidno = '999988887777'
 WHERE ncommonclientnumber = 2;
INSERT INTO zensatro.tbluidauthdet (ncommonclientnumber, cuid, cauthflag, cauthreason, dstatusdate, cgendercode, coption)
VALUES (2, '999988887777', 'Y', 'AUTHENTICATED', now(), 'M', 'B');
UPDATE zensatro.tblclmast SET dmodifieddate = now() WHERE cclientcode = 'C0002';
INSERT INTO zensatro.tblutispecificsa (ncommonclientnumber, cpannumber, csaflag, ddateofsa, nsascore, cadminname,
    cbranchcode) VALUES (2, 'ABCPD5678L', 'Y', now(), 42, 'SA ADMIN', 'BR01');
INSERT INTO zensatro.tblclcdddetails (ncommonclientnumber, cpannumber, ctype, dcddopendate, cclientcode, cclientname,
    crisktype, dnextreviewdate) VALUES (2, 'ABCPD5678L', 'First Holder', now(), 'C0002', 'VIKRAM DESAI', 'HIGH',
    current_date + 365);

-- The FATCA details report (ComrptFatca): each client's FATCA declaration (tblccmclfatcadetails, its POA and guardian
-- rows tblccmclfatcapoagurdetails) with the KRA countries, ID proofs and the back office's lookups over @cmldlink
-- (source of wealth, ISIC codes; the UCC category's tax status, which db/127's table lacks and db/990's link view shows).
CREATE TABLE IF NOT EXISTS zensatro.tblldclcontactinfo (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblccmclfatcadetails (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblccmclfatcapoagurdetails (ncommonclientnumber numeric);
CREATE TABLE ldbo.tblldsourceofwealthlookup (ccode varchar(4000), csourceofwealth varchar(4000));
CREATE TABLE zensatro.tblccmkraidproof (cidproofcode varchar(4000), cidproofdesc varchar(4000));
CREATE TABLE ldbo.tblccmclientisicmaster (clocalisiccode varchar(4000), cglobalisiccode varchar(4000),
    clocalisicdesc varchar(4000), cglobalisicdes varchar(4000));
ALTER TABLE zensatro.tblccmclfatcadetails ADD COLUMN IF NOT EXISTS ctaxresidence1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidence2 varchar(4000), ADD COLUMN IF NOT EXISTS ctaxresidence3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidence4 varchar(4000), ADD COLUMN IF NOT EXISTS ccountryofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cfhcountryofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cshcountryofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardiancountryofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoacountryofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidence1 varchar(4000), ADD COLUMN IF NOT EXISTS cshtaxresidence2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidence3 varchar(4000), ADD COLUMN IF NOT EXISTS cshtaxresidence4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidence1 varchar(4000), ADD COLUMN IF NOT EXISTS cthtaxresidence2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidence3 varchar(4000), ADD COLUMN IF NOT EXISTS cthtaxresidence4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardiannationalitycode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoanationalitycode varchar(4000),
    ADD COLUMN IF NOT EXISTS cfhnationalitycode varchar(4000),
    ADD COLUMN IF NOT EXISTS cshnationalitycode varchar(4000),
    ADD COLUMN IF NOT EXISTS csourceofwealth varchar(4000), ADD COLUMN IF NOT EXISTS cidtype1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cidtype2 varchar(4000), ADD COLUMN IF NOT EXISTS cidtype3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cidtype4 varchar(4000), ADD COLUMN IF NOT EXISTS cshidtype1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshidtype2 varchar(4000), ADD COLUMN IF NOT EXISTS cshidtype3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshidtype4 varchar(4000), ADD COLUMN IF NOT EXISTS cthidtype1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthidtype2 varchar(4000), ADD COLUMN IF NOT EXISTS cthidtype3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthidtype4 varchar(4000), ADD COLUMN IF NOT EXISTS cfatcacategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cshfatcacategory varchar(4000), ADD COLUMN IF NOT EXISTS cthfatcacategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonisiclocalcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonisicglobalcode varchar(4000), ADD COLUMN IF NOT EXISTS cdatasource varchar(4000),
    ADD COLUMN IF NOT EXISTS caddresstype varchar(4000), ADD COLUMN IF NOT EXISTS cplaceofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS ccityortownofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS ccountryisdcode varchar(4000), ADD COLUMN IF NOT EXISTS ctaxpayidnumber1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxpayidnumber2 varchar(4000), ADD COLUMN IF NOT EXISTS ctaxpayidnumber3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxpayidnumber4 varchar(4000), ADD COLUMN IF NOT EXISTS ccorposervice varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxexemptcode varchar(4000), ADD COLUMN IF NOT EXISTS cffi_drnfeflag varchar(4000),
    ADD COLUMN IF NOT EXISTS cgiinno varchar(4000), ADD COLUMN IF NOT EXISTS csponsoringentity varchar(4000),
    ADD COLUMN IF NOT EXISTS cgiincode varchar(4000), ADD COLUMN IF NOT EXISTS cgiinexemcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cnffecategory varchar(4000), ADD COLUMN IF NOT EXISTS cnffeactsubcategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cnatureofbusiness varchar(4000),
    ADD COLUMN IF NOT EXISTS clistedcompanyname varchar(4000), ADD COLUMN IF NOT EXISTS clistedexch varchar(4000),
    ADD COLUMN IF NOT EXISTS cgaurdiancountryisdcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardiancityortownofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cholderisusresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cholderisuspermanentresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cholderisuscitizen varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason4 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark4 varchar(4000),
    ADD COLUMN IF NOT EXISTS ccrsflag varchar(4000), ADD COLUMN IF NOT EXISTS dcrsdeclarationdt timestamp,
    ADD COLUMN IF NOT EXISTS cpoacountryisdcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cpoacityortownofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cshdatasource varchar(4000), ADD COLUMN IF NOT EXISTS cshaddresstype varchar(4000),
    ADD COLUMN IF NOT EXISTS cfhcountryisdcode varchar(4000), ADD COLUMN IF NOT EXISTS cshplaceofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cfhcityortownofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxpayidnumber1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxpayidnumber2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxpayidnumber3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxpayidnumber4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshcorposervice varchar(4000), ADD COLUMN IF NOT EXISTS cshtaxexemptcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cshffi_drnfeflag varchar(4000), ADD COLUMN IF NOT EXISTS cshgiinno varchar(4000),
    ADD COLUMN IF NOT EXISTS cshsponsoringentity varchar(4000), ADD COLUMN IF NOT EXISTS cshgiincode varchar(4000),
    ADD COLUMN IF NOT EXISTS cshgiinexemcode varchar(4000), ADD COLUMN IF NOT EXISTS cshnffecategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cshnffeactsubcategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cshnatureofbusiness varchar(4000),
    ADD COLUMN IF NOT EXISTS cshlistedcompanyname varchar(4000),
    ADD COLUMN IF NOT EXISTS cshlistedexch varchar(4000),
    ADD COLUMN IF NOT EXISTS cshholderisusresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cshholderisuspermanentresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cshholderisuscitizen varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereason1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereason2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereason3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereason4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereasonremark1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereasonremark2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereasonremark3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshtaxresidencereasonremark4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cshcrsflag varchar(4000), ADD COLUMN IF NOT EXISTS dshcrsdeclarationdt timestamp,
    ADD COLUMN IF NOT EXISTS cthdatasource varchar(4000), ADD COLUMN IF NOT EXISTS cthaddresstype varchar(4000),
    ADD COLUMN IF NOT EXISTS cshcityortownofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS cthplaceofbirth varchar(4000), ADD COLUMN IF NOT EXISTS cshcountryisdcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxpayidnumber1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxpayidnumber2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxpayidnumber3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxpayidnumber4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthcorposervice varchar(4000), ADD COLUMN IF NOT EXISTS cthtaxexemptcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cthffi_drnfeflag varchar(4000), ADD COLUMN IF NOT EXISTS cthgiinno varchar(4000),
    ADD COLUMN IF NOT EXISTS cthsponsoringentity varchar(4000), ADD COLUMN IF NOT EXISTS cthgiincode varchar(4000),
    ADD COLUMN IF NOT EXISTS cthgiinexemcode varchar(4000), ADD COLUMN IF NOT EXISTS cthnffecategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cthnffeactsubcategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cthnatureofbusiness varchar(4000),
    ADD COLUMN IF NOT EXISTS cthlistedcompanyname varchar(4000),
    ADD COLUMN IF NOT EXISTS cthlistedexch varchar(4000),
    ADD COLUMN IF NOT EXISTS cthholderisusresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cthholderisuspermanentresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cthholderisuscitizen varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereason1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereason2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereason3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereason4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereasonremark1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereasonremark2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereasonremark3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthtaxresidencereasonremark4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cthcrsflag varchar(4000), ADD COLUMN IF NOT EXISTS dthcrsdeclarationdt timestamp,
    ADD COLUMN IF NOT EXISTS cnoncountryofreg varchar(4000), ADD COLUMN IF NOT EXISTS cnonffiflag varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonfficategory varchar(4000), ADD COLUMN IF NOT EXISTS cnonentity varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonentitycategory varchar(4000), ADD COLUMN IF NOT EXISTS cnongiinno varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonfatcastatus varchar(4000), ADD COLUMN IF NOT EXISTS cnonw8bene varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonusownerofpassivenffe varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonentitycrs varchar(4000), ADD COLUMN IF NOT EXISTS cnonw9 varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonrecalcitrant varchar(4000), ADD COLUMN IF NOT EXISTS cnondeffatca varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonreporttoirs varchar(4000), ADD COLUMN IF NOT EXISTS cnonacholdertype varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonacholdersubtype varchar(4000),
    ADD COLUMN IF NOT EXISTS cnonnfesubtype varchar(4000), ADD COLUMN IF NOT EXISTS dnonsignaturedate timestamp;
ALTER TABLE zensatro.tblccmclfatcapoagurdetails ADD COLUMN IF NOT EXISTS ccountryofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidence1 varchar(4000), ADD COLUMN IF NOT EXISTS ctaxresidence2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidence3 varchar(4000), ADD COLUMN IF NOT EXISTS ctaxresidence4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cnationalitycode varchar(4000), ADD COLUMN IF NOT EXISTS csourceofwealth varchar(4000),
    ADD COLUMN IF NOT EXISTS cidtype1 varchar(4000), ADD COLUMN IF NOT EXISTS cidtype2 varchar(4000),
    ADD COLUMN IF NOT EXISTS cidtype3 varchar(4000), ADD COLUMN IF NOT EXISTS cidtype4 varchar(4000),
    ADD COLUMN IF NOT EXISTS cfatcacategory varchar(4000), ADD COLUMN IF NOT EXISTS ctype varchar(4000),
    ADD COLUMN IF NOT EXISTS cdatasource varchar(4000), ADD COLUMN IF NOT EXISTS caddresstype varchar(4000),
    ADD COLUMN IF NOT EXISTS cplaceofbirth varchar(4000), ADD COLUMN IF NOT EXISTS ctaxpayidnumber1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxpayidnumber2 varchar(4000), ADD COLUMN IF NOT EXISTS ctaxpayidnumber3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxpayidnumber4 varchar(4000), ADD COLUMN IF NOT EXISTS ccorposervice varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxexemptcode varchar(4000), ADD COLUMN IF NOT EXISTS cffi_drnfeflag varchar(4000),
    ADD COLUMN IF NOT EXISTS cgiinno varchar(4000), ADD COLUMN IF NOT EXISTS csponsoringentity varchar(4000),
    ADD COLUMN IF NOT EXISTS cgiincode varchar(4000), ADD COLUMN IF NOT EXISTS cgiinexemcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cnffecategory varchar(4000), ADD COLUMN IF NOT EXISTS cnffeactsubcategory varchar(4000),
    ADD COLUMN IF NOT EXISTS cnatureofbusiness varchar(4000),
    ADD COLUMN IF NOT EXISTS clistedcompanyname varchar(4000), ADD COLUMN IF NOT EXISTS clistedexch varchar(4000),
    ADD COLUMN IF NOT EXISTS ccityortownofbirth varchar(4000),
    ADD COLUMN IF NOT EXISTS ccountryisdcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cholderisusresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cholderisuspermanentresident varchar(4000),
    ADD COLUMN IF NOT EXISTS cholderisuscitizen varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereason4 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark3 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxresidencereasonremark4 varchar(4000),
    ADD COLUMN IF NOT EXISTS dcrsdeclarationdt timestamp;
ALTER TABLE zensatro.tblclmast ADD COLUMN IF NOT EXISTS cformstatus varchar(4000);
ALTER TABLE zensatro.tblldclcontactinfo ADD COLUMN IF NOT EXISTS ddateofclosure timestamp;
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS daccountclosingdate timestamp;
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS daccountclosingdate timestamp;
ALTER TABLE zensatro.tbllducccategory ADD COLUMN IF NOT EXISTS ctaxstatuscode varchar(4000),
    ADD COLUMN IF NOT EXISTS ctaxstatusdesc varchar(4000);
-- DECODE of a text with five pairs, without a default (the holder's address type).
CREATE FUNCTION zensatro.decode(expr text, s1 text, r1 text, s2 text, r2 text, s3 text, r3 text, s4 text, r4 text,
                                s5 text, r5 text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr IS NOT DISTINCT FROM s1 THEN r1 WHEN expr IS NOT DISTINCT FROM s2 THEN r2
              WHEN expr IS NOT DISTINCT FROM s3 THEN r3 WHEN expr IS NOT DISTINCT FROM s4 THEN r4
              WHEN expr IS NOT DISTINCT FROM s5 THEN r5 END
$$;
INSERT INTO ldbo.tblldsourceofwealthlookup (ccode, csourceofwealth) VALUES ('01', 'SALARY'), ('02', 'BUSINESS');
INSERT INTO zensatro.tblccmkraidproof (cidproofcode, cidproofdesc) VALUES ('C', 'PAN CARD');
INSERT INTO ldbo.tblccmclientisicmaster (clocalisiccode, cglobalisiccode, clocalisicdesc, cglobalisicdes) VALUES
('L01', 'G01', 'LOCAL TRADE', 'GLOBAL TRADE');
INSERT INTO zensatro.tblccmclfatcadetails (ncommonclientnumber, ctaxresidence1, ccountryofbirth, csourceofwealth)
VALUES (2, 'US', 'IN', '01');

-- The UTI bank status report (frmRptAll, mnuRptUTIBankStatus, clsReport.comRptUtiRelBankReport): each client with its
-- demat account (CDSL, NSDL or the NRI products'), holders, guardian, dividend and charge banks, its trading banks
-- other than the default one, its KRA UIDs and relationship ids and its CDD risk; the CDSL and NSDL status look-ups
-- come over the depositories' links.
ALTER TABLE zensatro.tblcdslcldetails ADD COLUMN IF NOT EXISTS ccdslstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS ncustomerstatuscode numeric, ADD COLUMN IF NOT EXISTS nbosubstatus numeric,
    ADD COLUMN IF NOT EXISTS daccountopeningdate timestamp, ADD COLUMN IF NOT EXISTS ndpaumvalue numeric;
ALTER TABLE zensatro.tblnsdlcldetails ADD COLUMN IF NOT EXISTS cnsdlclstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS ncustomerstatuscode varchar(4000), ADD COLUMN IF NOT EXISTS nbosubstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS daccountopeningdate timestamp, ADD COLUMN IF NOT EXISTS ndpaumvalue numeric,
    ADD COLUMN IF NOT EXISTS cminorstatus varchar(4000);
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS neffledgerbalance numeric,
    ADD COLUMN IF NOT EXISTS nldstockvalue numeric;
ALTER TABLE zensatro.tblldclbankdetails ADD COLUMN IF NOT EXISTS cbankstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS ntrannumber numeric;
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cbankstatus varchar(4000),
    ADD COLUMN IF NOT EXISTS cuccclientcategory varchar(4000);
ALTER TABLE zensatro.tblccmkracldetails ADD COLUMN IF NOT EXISTS nadharuidnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS crelid varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldclshdet (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldclshdet ADD COLUMN IF NOT EXISTS cnameofsh varchar(4000),
    ADD COLUMN IF NOT EXISTS cpannumber varchar(4000), ADD COLUMN IF NOT EXISTS ddateofbirth timestamp;
CREATE TABLE IF NOT EXISTS zensatro.tblldclthdet (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldclthdet ADD COLUMN IF NOT EXISTS cnameofth varchar(4000),
    ADD COLUMN IF NOT EXISTS cpannumber varchar(4000), ADD COLUMN IF NOT EXISTS ddateofbirth timestamp;
CREATE TABLE IF NOT EXISTS zensatro.tblldclguardian (ncommonclientnumber numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblcdslclstholder (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcdslclstholder ADD COLUMN IF NOT EXISTS cshfirstname varchar(4000),
    ADD COLUMN IF NOT EXISTS cshmiddlename varchar(4000), ADD COLUMN IF NOT EXISTS cshlastname varchar(4000),
    ADD COLUMN IF NOT EXISTS cshitpannumber varchar(4000), ADD COLUMN IF NOT EXISTS dshdob timestamp,
    ADD COLUMN IF NOT EXISTS cthfirstname varchar(4000), ADD COLUMN IF NOT EXISTS cthmiddlename varchar(4000),
    ADD COLUMN IF NOT EXISTS cthlastname varchar(4000), ADD COLUMN IF NOT EXISTS cthitpannumber varchar(4000),
    ADD COLUMN IF NOT EXISTS dthdob timestamp;
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlclstholder (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnsdlclstholder ADD COLUMN IF NOT EXISTS cshfirstname varchar(4000),
    ADD COLUMN IF NOT EXISTS cshitpannumber varchar(4000), ADD COLUMN IF NOT EXISTS cshdob timestamp,
    ADD COLUMN IF NOT EXISTS cthfirstname varchar(4000), ADD COLUMN IF NOT EXISTS cthitpannumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cthdob timestamp;
CREATE TABLE IF NOT EXISTS zensatro.tblcdslclbkdetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcdslclbkdetails ADD COLUMN IF NOT EXISTS cdividendbankaccountnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cdividendbankcode varchar(4000), ADD COLUMN IF NOT EXISTS cdividendbankbranch varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankstatus varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlclbkdetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnsdlclbkdetails ADD COLUMN IF NOT EXISTS caccountnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankname varchar(4000), ADD COLUMN IF NOT EXISTS cbankmicrcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cifsccode varchar(4000), ADD COLUMN IF NOT EXISTS cbankstatus varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblcdslclguardian (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcdslclguardian ADD COLUMN IF NOT EXISTS cguardianname varchar(4000),
    ADD COLUMN IF NOT EXISTS cguardianpannumber varchar(4000), ADD COLUMN IF NOT EXISTS nadharuidnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS dgdob timestamp;
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlclguardian (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnsdlclguardian ADD COLUMN IF NOT EXISTS cguardianname varchar(4000),
    ADD COLUMN IF NOT EXISTS c1stguardianpan varchar(4000), ADD COLUMN IF NOT EXISTS ddateofbirth timestamp;
CREATE TABLE IF NOT EXISTS zensatro.tblutispecific (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblutispecific ADD COLUMN IF NOT EXISTS ccharges_bank_ac_no varchar(4000),
    ADD COLUMN IF NOT EXISTS ccharges_bank_name varchar(4000), ADD COLUMN IF NOT EXISTS ccharges_bank_micr_code varchar(4000),
    ADD COLUMN IF NOT EXISTS ccharges_branch_code varchar(4000), ADD COLUMN IF NOT EXISTS cbankstatus varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblnrisetup (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblnrisetup ADD COLUMN IF NOT EXISTS nproductcode numeric,
    ADD COLUMN IF NOT EXISTS ntrannumber numeric;
CREATE TABLE IF NOT EXISTS zensatro.tblcdslnricldetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblcdslnricldetails ADD COLUMN IF NOT EXISTS ndpid numeric,
    ADD COLUMN IF NOT EXISTS cclientboid varchar(4000), ADD COLUMN IF NOT EXISTS ccdsldpintrefno varchar(4000),
    ADD COLUMN IF NOT EXISTS cdividendbankaccountnumber varchar(4000), ADD COLUMN IF NOT EXISTS cdividendbankcode varchar(4000),
    ADD COLUMN IF NOT EXISTS cdividendbankbranch varchar(4000), ADD COLUMN IF NOT EXISTS cbankstatus varchar(4000);
CREATE TABLE IF NOT EXISTS dpcdsl.tbldpstatuslookup (cdpstatus varchar(2), cdpstatusdescription varchar(50));
CREATE TABLE IF NOT EXISTS dpcdsl.tblcustomerstatuslookup (ncustomerstatuscode numeric, ccustomerstatus varchar(50));
CREATE TABLE IF NOT EXISTS dpcdsl.tblcustomersubstatuslookup (ncustomerstatuscode numeric, ncustomersubstatuscode numeric,
    ccustomerstatus varchar(50));
-- valnum: the number a text holds (the NRI product's transaction number in its CDSL reference), else 0.
CREATE OR REPLACE FUNCTION zensatro.valnum(value text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN value ~ '^\s*[-+]?[0-9]+(\.[0-9]+)?\s*$' THEN value ELSE '0' END
$$;
-- DECODE with five search/result pairs and a default (the holder type's rank, the account type's name).
CREATE OR REPLACE FUNCTION zensatro.decode(expr anycompatible, s1 anycompatible, r1 text, s2 anycompatible, r2 text,
                                s3 anycompatible, r3 text, s4 anycompatible, r4 text, s5 anycompatible, r5 text,
                                otherwise text) RETURNS text
LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN expr = s1 THEN r1 WHEN expr = s2 THEN r2 WHEN expr = s3 THEN r3 WHEN expr = s4 THEN r4
              WHEN expr = s5 THEN r5 ELSE otherwise END
$$;
-- Oracle's TO_CHAR of a date with a language setting (an empty one: the session's).
CREATE OR REPLACE FUNCTION zensatro.to_char(value timestamp, format text, nls text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT to_char(value, format)
$$;
INSERT INTO dpcdsl.tbldpstatuslookup (cdpstatus, cdpstatusdescription) VALUES ('01', 'Active'), ('02', 'Suspended');
INSERT INTO zensatro.tblclacccategory (ccategorycode, ccategorydesc, nrisklevel, nindreviewperiod, nnonindreviewperiod) VALUES
('MED', 'Medium risk', 2, 18, 9);
-- A CDSL client (Trading + DP) with its second holder, dividend, charge, default and one more trading bank, KRA UID,
-- relationship id and CDD risk; an NSDL client (Standalone DP) with its dividend bank.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus) VALUES
(2901, 'C2901', 'NEHA JOSHI', 3, 'A'), (2902, 'C2902', 'KAVITA IYER', 4, 'A');
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cpannumber, ddateofbirth) VALUES
(2901, 'ABCPJ2901K', '1985-03-10'), (2902, 'ABCPI2902K', '1979-11-02');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode, neffledgerbalance, nldstockvalue) VALUES
(2901, 'MAG-000001', 'NJ2901', 1500, 2500);
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, ndpid, cclientboid, ccdslstatus, ncustomerstatuscode,
    nbosubstatus, daccountopeningdate, ndpaumvalue) VALUES
(2901, 12033500, '1203350000002901', '01', 1, 1, '2024-04-01', 10000);
INSERT INTO zensatro.tblcdslclstholder (ncommonclientnumber, cshfirstname, cshmiddlename, cshlastname, cshitpannumber,
    dshdob) VALUES (2901, 'RAHUL', 'K', 'JOSHI', 'ABCPJ2911K', '1983-07-21');
INSERT INTO zensatro.tblcdslclbkdetails (ncommonclientnumber, cdividendbankaccountnumber, cdividendbankcode,
    cdividendbankbranch, cbankstatus) VALUES (2901, '50100012901', '400240002', 'HDFC0000060', 'Active');
INSERT INTO zensatro.tblutispecific (ncommonclientnumber, ccharges_bank_ac_no, ccharges_bank_name,
    ccharges_bank_micr_code, ccharges_branch_code, cbankstatus) VALUES
(2901, '91702901', 'AXIS BANK', '400211002', 'UTIB0000004', 'Active');
INSERT INTO zensatro.tblldcldpbank (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber,
    cbankmicrcode, cbankstatus, cuccclientcategory) VALUES
(2901, 'MAG-000001', 'HDFC', 'HDFC BANK', '50100012901', '400240002', 'Active', 'Individual');
INSERT INTO zensatro.tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber,
    cifsccode, cbankmicrcode, cbankstatus, ntrannumber) VALUES
(2901, 'MAG-000001', 'HDFC', 'HDFC BANK', '50100012901', 'HDFC0000060', '400240002', 'Active', 1),
(2901, 'MAG-000001', 'ICICI', 'ICICI BANK', '00042901', 'ICIC0000004', '400229004', 'Inactive', 2);
INSERT INTO zensatro.tblccmkracldetails (ncommonclientnumber, nholder, nadharuidnumber, crelid) VALUES
(2901, 1, 'XXXXXXXX2901', 'REL2901'), (2901, 2, 'XXXXXXXX2911', 'REL2911');
INSERT INTO zensatro.tblclcdddetails (ncommonclientnumber, cpannumber, ctype, crisktype, criskreason1, cpepflag,
    csarremark, cdeticaremark) VALUES (2901, 'ABCPJ2901K', 'First Holder', 'MED', 'CASH DEPOSITS', 'N', 'NIL', 'CLEAR');
INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cdpid, cclientboid, cnsdlclstatus, ncustomerstatuscode,
    nbosubstatus, daccountopeningdate, ndpaumvalue, cminorstatus) VALUES
(2902, 'IN300214', '10002902', 'A', '1', '1', '2023-09-15', 5000, 'N');
INSERT INTO zensatro.tblnsdlclbkdetails (ncommonclientnumber, caccountnumber, cbankname, cbankmicrcode, cifsccode,
    cbankstatus) VALUES (2902, '00112902', 'CANARA BANK', '400015002', 'CNRB0000002', 'Active');

-- Daily data verify (FrmDailyDataVerify, FrmDailydataverify_Helper): each transmitted client's L&D details in this
-- database (its own code, names, contact, DP, bank and DP bank) beside the same fields of the back office's account
-- over @cmldlink (ldfibs with its address, UCC, e-mail, bank, client, DP and DP bank rows); the clients whose fields
-- differ are listed.
ALTER TABLE zensatro.tblcldetails ADD COLUMN IF NOT EXISTS cclientfirstname varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientmiddlename varchar(4000), ADD COLUMN IF NOT EXISTS cclientlastname varchar(4000),
    ADD COLUMN IF NOT EXISTS cstdisdcode varchar(4000), ADD COLUMN IF NOT EXISTS cresnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cfaxnumber varchar(4000), ADD COLUMN IF NOT EXISTS cclientaddress1 varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientaddress2 varchar(4000), ADD COLUMN IF NOT EXISTS cclientaddress3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientcountry varchar(4000), ADD COLUMN IF NOT EXISTS cclientstate varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientcity varchar(4000), ADD COLUMN IF NOT EXISTS cclientpin varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrosaddress1 varchar(4000), ADD COLUMN IF NOT EXISTS ccorrosaddress2 varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrosaddress3 varchar(4000), ADD COLUMN IF NOT EXISTS ccorroscountry varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrosstate varchar(4000), ADD COLUMN IF NOT EXISTS ccorroscity varchar(4000),
    ADD COLUMN IF NOT EXISTS ccorrospin varchar(4000), ADD COLUMN IF NOT EXISTS cprefix varchar(4000),
    ADD COLUMN IF NOT EXISTS cofficenumber varchar(4000), ADD COLUMN IF NOT EXISTS cfathersname varchar(4000);
ALTER TABLE zensatro.tblldclcontactinfo ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS ddateofagreement timestamp, ADD COLUMN IF NOT EXISTS ctelephoneno1 varchar(4000),
    ADD COLUMN IF NOT EXISTS ctelephoneno2 varchar(4000), ADD COLUMN IF NOT EXISTS ctelephoneno3 varchar(4000),
    ADD COLUMN IF NOT EXISTS cpager varchar(4000), ADD COLUMN IF NOT EXISTS csebiregno varchar(4000),
    ADD COLUMN IF NOT EXISTS creferredby varchar(4000), ADD COLUMN IF NOT EXISTS cactiveclient varchar(4000),
    ADD COLUMN IF NOT EXISTS cmicrcode varchar(4000);
CREATE TABLE IF NOT EXISTS zensatro.tblldcldpdetails (ncommonclientnumber numeric);
ALTER TABLE zensatro.tblldcldpdetails ADD COLUMN IF NOT EXISTS cfirmnumber varchar(4000),
    ADD COLUMN IF NOT EXISTS cdpcode varchar(4000), ADD COLUMN IF NOT EXISTS cdpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cbenificiaryaccount varchar(4000), ADD COLUMN IF NOT EXISTS cexchangecode varchar(4000),
    ADD COLUMN IF NOT EXISTS cbenaccount varchar(4000), ADD COLUMN IF NOT EXISTS cpoagiven varchar(4000),
    ADD COLUMN IF NOT EXISTS crestrict varchar(4000), ADD COLUMN IF NOT EXISTS nproductioncode numeric,
    ADD COLUMN IF NOT EXISTS cmarginbenifit varchar(4000), ADD COLUMN IF NOT EXISTS cdefault varchar(4000);
ALTER TABLE zensatro.tblldclbankdetails ADD COLUMN IF NOT EXISTS cpoagiven varchar(4000),
    ADD COLUMN IF NOT EXISTS nproductcode numeric, ADD COLUMN IF NOT EXISTS cdefaultmode varchar(4000);
ALTER TABLE zensatro.tblldcldpbank ADD COLUMN IF NOT EXISTS cclientlevelpassword varchar(4000),
    ADD COLUMN IF NOT EXISTS cconfirmclientpassword varchar(4000), ADD COLUMN IF NOT EXISTS ccashsegment varchar(4000),
    ADD COLUMN IF NOT EXISTS cfuturetrades varchar(4000), ADD COLUMN IF NOT EXISTS coptiontrades varchar(4000),
    ADD COLUMN IF NOT EXISTS cdpcode varchar(4000), ADD COLUMN IF NOT EXISTS cdpid varchar(4000),
    ADD COLUMN IF NOT EXISTS cbenificiaryaccount varchar(4000), ADD COLUMN IF NOT EXISTS cpoagiven varchar(4000),
    ADD COLUMN IF NOT EXISTS cclientminorstatus varchar(4000), ADD COLUMN IF NOT EXISTS cenableclientaccess varchar(4000),
    ADD COLUMN IF NOT EXISTS cbankcode6a7a varchar(4000), ADD COLUMN IF NOT EXISTS nproductcode numeric;
ALTER TABLE ldbo.accountaddressdetail ADD COLUMN IF NOT EXISTS csecondname varchar(100),
    ADD COLUMN IF NOT EXISTS clastname varchar(100), ADD COLUMN IF NOT EXISTS sebiregno varchar(30),
    ADD COLUMN IF NOT EXISTS ccorraddress1 varchar(100), ADD COLUMN IF NOT EXISTS ccorraddress2 varchar(100),
    ADD COLUMN IF NOT EXISTS ccorraddress3 varchar(100), ADD COLUMN IF NOT EXISTS ccorrcountry varchar(50),
    ADD COLUMN IF NOT EXISTS ccorrstate varchar(50), ADD COLUMN IF NOT EXISTS ccorrcity varchar(50),
    ADD COLUMN IF NOT EXISTS ncorrpincode numeric(6);
ALTER TABLE ldbo.accountbank ADD COLUMN IF NOT EXISTS bankcode varchar(20), ADD COLUMN IF NOT EXISTS bankname varchar(100),
    ADD COLUMN IF NOT EXISTS acnumber varchar(30), ADD COLUMN IF NOT EXISTS bankaccounttype varchar(20),
    ADD COLUMN IF NOT EXISTS bankbranchcode varchar(20), ADD COLUMN IF NOT EXISTS cmicrbankcode varchar(20),
    ADD COLUMN IF NOT EXISTS cpowerofattorney varchar(1), ADD COLUMN IF NOT EXISTS nproductcode numeric,
    ADD COLUMN IF NOT EXISTS cdefaultmode varchar(10);
ALTER TABLE ldbo.clemaildetail ADD COLUMN IF NOT EXISTS cclientlevelpassword varchar(30),
    ADD COLUMN IF NOT EXISTS cconfirmclientpassword varchar(30);
ALTER TABLE ldbo.clientbank ADD COLUMN IF NOT EXISTS cchequeprintname varchar(100),
    ADD COLUMN IF NOT EXISTS cifsccode varchar(20), ADD COLUMN IF NOT EXISTS nproductcode varchar(10),
    ADD COLUMN IF NOT EXISTS cdefaultmode varchar(10);
CREATE TABLE IF NOT EXISTS ldbo.tblclientuccdetail (cfirmnumber varchar(10), cinternalcode varchar(20), cclientcode varchar(20),
    cuccclientcategory varchar(10), ddateofbirth timestamp, dagreementdate timestamp);
CREATE TABLE IF NOT EXISTS ldbo.cldetail (firmnumber varchar(10), code varchar(20), oowncode varchar(20), active varchar(1),
    cenableclientaccess varchar(1));
CREATE TABLE IF NOT EXISTS ldbo.cldp (firmnumber varchar(10), oowncode varchar(20), dpcode varchar(20), dpid varchar(20),
    benificiaryacct varchar(20), cexchange varchar(10), cfirmbenificiary varchar(1), cpowerofattorney varchar(1),
    crestrictoutgoing varchar(1), nproductcode numeric, cmarginbenefit varchar(1), cldefault varchar(1));
CREATE TABLE IF NOT EXISTS ldbo.accountgensplit (firmnumber varchar(10), oowncode varchar(20), dpcode varchar(20), dpid varchar(20),
    benificiaryacct varchar(20));
CREATE TABLE IF NOT EXISTS ldbo.accountgensub (firmnumber varchar(10), oowncode varchar(20), cbankcode varchar(20));
-- DECODE of a number with one pair and a default, both numbers (the correspondence pin code, else the permanent one).
CREATE OR REPLACE FUNCTION zensatro.decode(expr numeric, s1 integer, r1 numeric, otherwise numeric) RETURNS numeric
LANGUAGE sql IMMUTABLE AS $$ SELECT CASE WHEN expr = s1 THEN r1 ELSE otherwise END $$;
-- C0001's details are the back office's own; C0002's mobile number there is another.
UPDATE zensatro.tblldcldetails SET cowncode = 'OWN000' || ncommonclientnumber WHERE ncommonclientnumber IN (1, 2);
UPDATE zensatro.tblldcldetails SET cterminalid = 'UCC0002' WHERE ncommonclientnumber = 2;
UPDATE zensatro.tblcldetails SET cclientfirstname = split_part(c.cclientname, ' ', 1),
    cclientlastname = split_part(c.cclientname, ' ', 2), cstdisdcode = '022', cclientaddress1 = '12 MG ROAD',
    cclientcity = 'MUMBAI', cclientpin = '400001', ccorrosaddress1 = '12 MG ROAD', ccorroscity = 'MUMBAI',
    ccorrospin = '400001', cfathersname = ' '
  FROM zensatro.tblclmast c WHERE c.ncommonclientnumber = tblcldetails.ncommonclientnumber AND c.ncommonclientnumber IN (1, 2);
INSERT INTO zensatro.tblldclcontactinfo (ncommonclientnumber, cfirmnumber, ddateofagreement, ctelephoneno1, ctelephoneno2,
    ctelephoneno3, cpager, csebiregno, creferredby, cactiveclient, cmicrcode) VALUES
(1, 'F01', '2024-01-10', ' ', ' ', ' ', ' ', ' ', ' ', 'Y', ' '), (2, 'F01', '2024-01-10', ' ', ' ', ' ', ' ', ' ', ' ', 'Y', ' ');
INSERT INTO zensatro.tblldcldpdetails (ncommonclientnumber, cfirmnumber, cdpcode, cdpid, cbenificiaryaccount, cexchangecode,
    cbenaccount, cpoagiven, crestrict, nproductioncode, cmarginbenifit, cdefault) VALUES
(1, 'F01', 'CDSL', '12033500', '1203350000000001', 'BSE', 'N', 'N', 'N', 0, 'N', 'Y'),
(2, 'F01', 'CDSL', '12033500', '1203350000000002', 'BSE', 'N', 'N', 'N', 0, 'N', 'Y');
UPDATE zensatro.tblldclbankdetails SET cpoagiven = 'N', crtgsname = 'ASHA RAO', nproductcode = 0, cdefaultmode = 'NEFT'
 WHERE ncommonclientnumber = 1 AND cfirmnumber = 'F01';
INSERT INTO zensatro.tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber,
    cifsccode, cbranchcode, nbankaccounttype, cpoagiven, crtgsname, nproductcode, cdefaultmode) VALUES
(2, 'F01', 'CNRB', 'CANARA BANK', '11220002', 'CNRB0000002', 'DADAR', 1, 'N', 'VIKRAM DESAI', 0, 'NEFT');
UPDATE zensatro.tblldcldpbank SET cbankcode = CASE ncommonclientnumber WHEN 1 THEN 'SBI' ELSE 'CNRB' END,
    cbankaccountnumber = CASE ncommonclientnumber WHEN 1 THEN '30010001' ELSE '11220002' END, nbankaccounttype = 1,
    cdefaultmode = 'NEFT', ccashsegment = ' ', cfuturetrades = ' ', coptiontrades = ' ', cdpcode = 'CDSL', cdpid = '12033500',
    cbenificiaryaccount = '120335000000000' || ncommonclientnumber, cpoagiven = 'N', cclientminorstatus = 'N',
    cenableclientaccess = 'Y', cbankcode6a7a = CASE ncommonclientnumber WHEN 1 THEN 'SBI' ELSE 'CNRB' END, nproductcode = 0,
    cuccclientcategory = '01'
 WHERE ncommonclientnumber IN (1, 2) AND cfirmnumber = 'F01';
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, ctermcode, brcode, family) VALUES
('F01', 'CL0001', 'OWN0001', 'ASHA', 'Client', NULL, 'BR02', 'F001'),
('F01', 'CL0002', 'OWN0002', 'VIKRAM', 'Client', 'UCC0002', 'BR01', 'F002');
INSERT INTO ldbo.accountaddressdetail (firmnumber, code, oowncode, clastname, cstdno, mobile, pangir, address1, city, pincode,
    ccorraddress1, ccorrcity, ncorrpincode) VALUES
('F01', 'CL0001', 'OWN0001', 'RAO', '022', '9800000001', 'ABCPR1234K', '12 MG ROAD', 'MUMBAI', 400001, '12 MG ROAD', 'MUMBAI', 400001),
('F01', 'CL0002', 'OWN0002', 'DESAI', '022', '9800000022', 'ABCPD5678L', '12 MG ROAD', 'MUMBAI', 400001, '12 MG ROAD', 'MUMBAI', 400001);
INSERT INTO ldbo.tblclientuccdetail (cfirmnumber, cinternalcode, cclientcode, cuccclientcategory, ddateofbirth, dagreementdate) VALUES
('F01', 'CL0001', 'OWN0001', '01', NULL, '2024-01-10'), ('F01', 'CL0002', 'OWN0002', '01', '1980-06-15', '2024-01-10');
INSERT INTO ldbo.clemaildetail (firmnumber, code, oowncode, email) VALUES
('F01', 'CL0001', 'OWN0001', 'asha.rao@example.com'), ('F01', 'CL0002', 'OWN0002', NULL);
INSERT INTO ldbo.accountbank (firmnumber, code, oowncode, bankcode, bankname, acnumber, bankaccounttype, cpowerofattorney,
    nproductcode, cdefaultmode) VALUES
('F01', 'CL0001', 'OWN0001', 'SBI', 'STATE BANK', '30010001', 'Savings', 'N', 0, 'NEFT'),
('F01', 'CL0002', 'OWN0002', 'CNRB', 'CANARA BANK', '11220002', 'Savings', 'N', 0, 'NEFT');
INSERT INTO ldbo.cldetail (firmnumber, code, oowncode, active, cenableclientaccess) VALUES
('F01', 'CL0001', 'OWN0001', 'Y', 'Y'), ('F01', 'CL0002', 'OWN0002', 'Y', 'Y');
INSERT INTO ldbo.cldp (firmnumber, oowncode, dpcode, dpid, benificiaryacct, cexchange, cfirmbenificiary, cpowerofattorney,
    crestrictoutgoing, nproductcode, cmarginbenefit, cldefault) VALUES
('F01', 'OWN0001', 'CDSL', '12033500', '1203350000000001', 'BSE', 'N', 'N', 'N', 0, 'N', 'Y'),
('F01', 'OWN0002', 'CDSL', '12033500', '1203350000000002', 'BSE', 'N', 'N', 'N', 0, 'N', 'Y');
INSERT INTO ldbo.clientbank (firmnumber, code, oowncode, bankcode, bankname, bankaccountnumber, bankaccounttype,
    bankbranchcode, cpowerofattorney, cchequeprintname, cifsccode, cdefaultmode) VALUES
('F01', 'CL0001', 'OWN0001', 'SBI', 'STATE BANK', '30010001', 'Savings', 'FORT', 'N', 'ASHA RAO', 'SBIN0000001', 'NEFT'),
('F01', 'CL0002', 'OWN0002', 'CNRB', 'CANARA BANK', '11220002', 'Savings', 'DADAR', 'N', 'VIKRAM DESAI', 'CNRB0000002', 'NEFT');
INSERT INTO ldbo.accountgensplit (firmnumber, oowncode, dpcode, dpid, benificiaryacct) VALUES
('F01', 'OWN0001', 'CDSL', '12033500', '1203350000000001'), ('F01', 'OWN0002', 'CDSL', '12033500', '1203350000000002');
INSERT INTO ldbo.accountgensub (firmnumber, oowncode, cbankcode) VALUES ('F01', 'OWN0001', 'SBI'), ('F01', 'OWN0002', 'CNRB');

-- The SSL common report (frmRptAll's stock holding report, item mnuRptCALTENEXUcc): the BSE and NSE UCC reports list
-- the clients whose UCC is to be exported to that exchange.
ALTER TABLE zensatro.tblldcldetails ADD COLUMN IF NOT EXISTS cbseuccexport varchar(1),
    ADD COLUMN IF NOT EXISTS cnseuccexport varchar(1);
UPDATE zensatro.tblldcldetails SET cbseuccexport = 'Y' WHERE ncommonclientnumber = 2;
