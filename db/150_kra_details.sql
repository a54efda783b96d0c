-- The KRA modification screen (FrmKRADetails): the look-up tables its built pieces' builders
-- (TORVEDOR.clsMasterLookup) name, with the L&D builders' "{0}" schema prefix filled with none, in the columns those
-- queries select. Seeded where the piece binds the columns the query gives: nationality (.10, getNationality 3),
-- other nationality (.10, getNationality 2), PAN exemption category (.13, getPanexempted 4), company status
-- (.13, getcompanystatus 1), state (.8, getStateLookup 7), residence and document proofs (.9), residential status, PAN exemption and PAN copy (.11), political connection
-- and PAN exemption (.12). The others' pieces bind columns their queries do not select (occupation, account,
-- address and risk types, gender: another program's columns), so they stay empty.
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

CREATE TABLE zensatro.ldcompstatemaster (ststatename varchar(60), stat_no varchar(10), stat_name varchar(60));
INSERT INTO zensatro.ldcompstatemaster (ststatename, stat_no, stat_name) VALUES
('MAHARASHTRA', '27', 'MAHARASHTRA'), ('KARNATAKA', '29', 'KARNATAKA');

CREATE TABLE zensatro.res_proof_lkup (resid varchar(10), description varchar(60));
INSERT INTO zensatro.res_proof_lkup (resid, description) VALUES ('01', 'PASSPORT'), ('02', 'VOTER ID');
CREATE TABLE zensatro.adoc_subm_proof_lkup (resid varchar(10), description varchar(60));
INSERT INTO zensatro.adoc_subm_proof_lkup (resid, description) VALUES ('01', 'BANK STATEMENT'), ('02', 'UTILITY BILL');
CREATE TABLE zensatro.ldcompgender (gender_code varchar(1), gender_desc varchar(20));

CREATE TABLE zensatro.ldpoliticalconn (poli_code varchar(10), poli_desc varchar(60));
INSERT INTO zensatro.ldpoliticalconn (poli_code, poli_desc) VALUES ('NA', 'NOT APPLICABLE'), ('PEP', 'POLITICALLY EXPOSED PERSON');
CREATE TABLE zensatro.panexemption (panx_code varchar(10), panx_desc varchar(60));
INSERT INTO zensatro.panexemption (panx_code, panx_desc) VALUES ('Y', 'PAN EXEMPTED'), ('N', 'PAN NOT EXEMPTED');

CREATE TABLE zensatro.ldcompcdslresident (resstatus_id varchar(10), resstatus varchar(60));
INSERT INTO zensatro.ldcompcdslresident (resstatus_id, resstatus) VALUES ('R', 'RESIDENT INDIVIDUAL'), ('N', 'NON RESIDENT INDIAN');
CREATE TABLE zensatro.exemptioncategory (panexempted varchar(10));
INSERT INTO zensatro.exemptioncategory (panexempted) VALUES ('Y'), ('N');
CREATE TABLE zensatro.panexemplookup (panattached varchar(10));
INSERT INTO zensatro.panexemplookup (panattached) VALUES ('Y'), ('N');
