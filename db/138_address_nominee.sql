-- Client address modification and nominee details: two clients entered as the client master keeps them (common
-- client numbers 1381-1382), which the address change's navigator pages through.
INSERT INTO zensatro.tblclmast (ncommonclientnumber, cclientcode, cclientname, daccountopendon, naccounttype,
    cclientstatus) VALUES
(1381, 'AC1381', 'KAVITA DESHPANDE', current_date, 1, 'T'),
(1382, 'AC1382', 'ANIL JOSHI', current_date, 1, 'T');
INSERT INTO zensatro.tblcldetails (ncommonclientnumber, cfirstname, clastname, cpannumber, cmobilenumber, cemailid) VALUES
(1381, 'KAVITA', 'DESHPANDE', 'ABCPD1381K', '9800001381', 'kavita.d@localhost'),
(1382, 'ANIL', 'JOSHI', 'ABCPJ1382L', '9800001382', 'anil.j@localhost');
INSERT INTO zensatro.tblcdslcldetails (ncommonclientnumber, cbranchcode, cclientboid) VALUES (1381, 'HO', '1201090000001381');
INSERT INTO zensatro.tblldcldetails (ncommonclientnumber, cbranchcode, cfirmnumber) VALUES (1381, 'HO', ''), (1382, 'HO', '');
-- The role Nominee Details Modification checks (Checkrole), on its menu row; the seeded user holds it through DBA.
INSERT INTO zensatro.tblcmroleslookup (nroleindex, crolecode, croledescription, nmenuindex, croletype) VALUES
(1381, 'NOMINEEDETAILUPDATION', 'Nominee Details Updation', 217, 'EDIT');
-- The first client's CDSL and NSDL tab fields as the client master's save keeps them (sp_saveclientmastertab).
INSERT INTO zensatro.tblclmasttabfields (cclientcode, ctab, cfield, cvalue) VALUES
('AC1381', 'UsrCDSLDetails', 'ctxtcdslcorraddress1', '12 LAKE VIEW ROAD'),
('AC1381', 'UsrCDSLDetails', 'ctxtcdslcorrcity', 'PUNE'),
('AC1381', 'UsrCDSLDetails', 'ctxtcdslcorrpincode', '411001'),
('AC1381', 'UsrNSDLDetails', 'ctxtnsdladdress1', '12 LAKE VIEW ROAD');
