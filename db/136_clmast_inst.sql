-- The institutional client master (frmclmastinst): the tables its lookups' SQL
-- names (the L&D builders' "{0}" schema prefix filled with none) and the user table its Load's status query reads
-- (left empty: the Load reads a column of another program's user table, propvalueckyc, that its query does not select).
CREATE TABLE zensatro.ldrelation (spousefatherflag varchar(1));
INSERT INTO zensatro.ldrelation (spousefatherflag) VALUES ('F'), ('S');

CREATE TABLE zensatro.ldcouncompmst (ldstatemastername varchar(60), ldstatemasterinitials varchar(10), ldcompmastername varchar(60));
INSERT INTO zensatro.ldcouncompmst (ldstatemastername, ldstatemasterinitials, ldcompmastername)
VALUES ('MAHARASHTRA', 'MH', 'INDIA'), ('KARNATAKA', 'KA', 'INDIA');

CREATE SCHEMA ldc;
GRANT USAGE ON SCHEMA ldc TO dba;
CREATE TABLE ldc.ldcompreference_machmast (reference varchar(60), reference_description varchar(100), client_type varchar(20),
  reference_name varchar(60), reference_id varchar(20), reference_symbol varchar(20), reference_code varchar(20));
GRANT ALL ON ldc.ldcompreference_machmast TO dba;
INSERT INTO ldc.ldcompreference_machmast (reference, reference_description, client_type, reference_name, reference_id, reference_symbol, reference_code)
VALUES ('Stp Provider', 'NSE STP', 'I', 'NSESTP', '1', 'NSE', 'NSESTP');

CREATE TABLE zensatro.usermst (user_id varchar(30), user_name varchar(60));
