-- One company (code 0010, which no company-specific branch of the code names), its parameters, and
-- the user CCMADMIN (a database login, see 000_setup.sql) with its user rows; menu rows in 060_menu.sql.
INSERT INTO tblcompany (ccompcd, ccompanyname, caddress1, caddress2, caddress3, ccity, cstate, cpin,
    ctelephone, cfax, cemail, cwebsite, csebinumber, citpannumber, cstregnumber, dstregddate, nfirmnumber)
VALUES ('0010', 'LOCAL TEST COMPANY', '1 Test Street', 'Test Area', '', 'MUMBAI', 'MAHARASHTRA', '400001',
    '0000000000', '', 'admin@localhost', 'http://127.0.0.1/', 'INZ000000000', 'AAAAA0000A', '', DATE '2020-04-01', 1);

INSERT INTO tblparameter (cgetldclientcode, cfrankingbeforeverify, cthirdpartyldsoftware, cbackofficecdsl,
    cthirdpartydpnsdlsoftware, cthirdpartydpcdslsoftware, ccompanyspecific, cdirectcdsl, cdirectnsdl,
    cautogenerateldcode, callbenid, cfinancialyear, cassigndummyfordpdetails, cmultifirm, cpancheckinginallldfirm,
    cdefaultfirm, nidletimeforreconnect, cpancheckinginldforucc, ccliententrythruinward, nexclddigit,
    ndefaultposcode, cjvdetails, cconfirmmobile, cmobilemandatory, cemailmandatory, cbrokslabcheckermaker,
    creflectcommonbrcode, creflectbranchfamilyinmf, ctransmitinldbyfirmname, nfirmnumber)
VALUES ('N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', '2026-2027', 'N', 'N', 'N',
    '1', 300, 'N', 'N', 0, 0, 'N', 'N', 'N', 'N', 'N', 'N', 'N', 'N', 1);

INSERT INTO softcontrol (encryptedprofile, financialyear, defaultfirm, singledatabase)
VALUES ('N', '2026-2027', '1', 'Y');

INSERT INTO tbluserlevel (coperator, cuserlevel, cdesignation, cuseremail, cmobilenumber, cbranchloginasho, cunmaskdata)
VALUES ('CCMADMIN', 'A', 'ADMINISTRATOR', 'admin@localhost', '0000000000', 'N', 'Y');

INSERT INTO tblutiuser (cuserid, cusername, cgroupid, cdepartment, cuserbranch, cuseremailid, cloginstatus,
    cpswdexpired, cuserlock, cuseridstatus, capproved, ccreatedby, dcreateddate)
VALUES ('CCMADMIN', 'ADMINISTRATOR', 'ADMIN', 'ADMIN', 'HO', 'admin@localhost', 'N', 'N', 'N', 'A', 'Y',
    'CCMADMIN', DATE '2020-04-01');

INSERT INTO tblutigroup (cgroupid, cgroupname, cmenurole, nmenuroleindex, capproved)
VALUES ('ADMIN', 'ADMINISTRATORS', 'M', 0, 'Y');
