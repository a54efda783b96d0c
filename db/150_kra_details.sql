-- The KRA modification screen (FrmKRADetails, group A2-KYC-modification): the look-up tables its built pieces' builders
-- (TORVEDOR.clsMasterLookup) name, with the L&D builders' "{0}" schema prefix filled with none, in the columns those
-- queries select. Seeded where the piece binds the columns the query gives: nationality (.10, getNationality 3),
-- other nationality (.10, getNationality 2), PAN exemption category (.13, getPanexempted 4) and company status
-- (.13, getcompanystatus 1). The others' pieces bind columns their queries do not select (occupation, account,
-- address and risk types: another program's columns), so they stay empty.
CREATE TABLE zensatro.nationality (country_code varchar(10), country_nationality varchar(60));
INSERT INTO zensatro.nationality (country_code, country_nationality) VALUES ('IN', 'INDIAN'), ('US', 'AMERICAN');

CREATE TABLE zensatro.ldcompnationality (lookvalue varchar(60), country_name varchar(10), country_fullname varchar(60));
INSERT INTO zensatro.ldcompnationality (lookvalue, country_name, country_fullname) VALUES
('INDIA', 'IN', 'INDIA'), ('UNITED STATES', 'US', 'UNITED STATES OF AMERICA');

CREATE TABLE zensatro.tfn_lov (additionaldesc varchar(10), pancode varchar(60));
INSERT INTO zensatro.tfn_lov (additionaldesc, pancode) VALUES ('01', 'SIKKIM RESIDENT'), ('02', 'CENTRAL GOVERNMENT');

CREATE TABLE zensatro.ldcompcompnaystatus (cat_code varchar(10), cat_desc varchar(60));
INSERT INTO zensatro.ldcompcompnaystatus (cat_code, cat_desc) VALUES ('01', 'PRIVATE LIMITED'), ('02', 'PUBLIC LIMITED');

CREATE TABLE zensatro.ldcompoccupation (occup_code varchar(10), occup_desc varchar(60), occup_id numeric, occsegment varchar(10));
CREATE TABLE zensatro.accounts (accdesc varchar(10), accountdescription varchar(60));
CREATE TABLE zensatro.ldaddresstype (type_id numeric, type_code varchar(10), type_desc varchar(60), inactive varchar(1),
  cr_by varchar(30), cr_dt date, md_by varchar(30), md_dt date);
CREATE TABLE zensatro.ldcompriskcatmst (id numeric, risk_cat_code varchar(10), risk_cat_desc varchar(60), inactive varchar(1),
  cr_by varchar(30), cr_dt date, md_by varchar(30), md_dt date);
