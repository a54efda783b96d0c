-- Client master modification (client screen group A2-clmast-modification-PCR, its modification half): the KRA look-ups
-- that frmClmastModification's getdata reads for its request controls (nationality, occupation, marital status,
-- annual income) and the L&D relationship look-up it reads over CMLDLINK (schema ldbo).

CREATE TABLE zensatro.tblccmkranationality (cnationalitycode varchar(2) PRIMARY KEY, cnationalitydesc varchar(60));
INSERT INTO zensatro.tblccmkranationality (cnationalitycode, cnationalitydesc) VALUES ('01', 'Indian'), ('02', 'Others');

CREATE TABLE zensatro.tblccmkraoccupation (coccupationcode varchar(2) PRIMARY KEY, coccupationdesc varchar(60));
INSERT INTO zensatro.tblccmkraoccupation (coccupationcode, coccupationdesc)
VALUES ('01', 'Private Sector Service'), ('02', 'Public Sector'), ('03', 'Business'), ('04', 'Professional'),
       ('05', 'Retired'), ('06', 'Housewife'), ('07', 'Student'), ('99', 'Others');

CREATE TABLE zensatro.tblccmkramaritalstatus (cmaritalstatuscode varchar(2) PRIMARY KEY, cmaritalstatusdesc varchar(30));
INSERT INTO zensatro.tblccmkramaritalstatus (cmaritalstatuscode, cmaritalstatusdesc) VALUES ('01', 'Married'), ('02', 'Unmarried');

CREATE TABLE zensatro.tblccmkraannualincome (caicode varchar(2) PRIMARY KEY, caidesc varchar(60));
INSERT INTO zensatro.tblccmkraannualincome (caicode, caidesc)
VALUES ('01', 'Below 1 Lac'), ('02', '1-5 Lac'), ('03', '5-10 Lac'), ('04', '10-25 Lac'), ('05', '> 25 Lac');

CREATE TABLE ldbo.tblldrelationshiplookup (crelationshipdesc varchar(30) PRIMARY KEY);
INSERT INTO ldbo.tblldrelationshiplookup (crelationshipdesc) VALUES ('Self'), ('Spouse'), ('Father'), ('Mother'), ('Son'), ('Daughter');
