-- The UCC registration (FrmRalsaRioRegistration from mnulduccregistration).
-- Its firm lookup reads another program's firm views in schema ezccm: here views over this program's firms. Its UCC
-- category lookup (for the bulk option "Modification") reads trxfo.cpalc: the exchanges' client categories.
CREATE SCHEMA ezccm;
CREATE SCHEMA trxfo;
GRANT USAGE ON SCHEMA ezccm, trxfo TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA ezccm, trxfo GRANT ALL ON TABLES TO dba;
CREATE VIEW ezccm.ld_master_rw_v AS
    SELECT cuserfirmcode::numeric AS ldm_firm_no, cfirmname AS ldm_firm_name_1 FROM zensatro.tblfirmcreation;
CREATE VIEW ezccm.ld_setup_rw_v AS
    SELECT cuserfirmcode::numeric AS lds_firm_no FROM zensatro.tblfirmcreation;

CREATE TABLE trxfo.cpalc (catcode varchar(10), catname varchar(100), active varchar(1));
INSERT INTO trxfo.cpalc (catcode, catname, active) VALUES
    ('01', 'INDIVIDUAL', 'Y'), ('02', 'PARTNERSHIP FIRM', 'Y'), ('03', 'HUF', 'Y'), ('04', 'PUBLIC AND PRIVATE COMPANIES', 'Y'),
    ('05', 'TRUST', 'Y'), ('06', 'NRI', 'N');

-- A UCC file the exchange sent back, imported by the registration's Import: P_INS_INFULEARCHDTL keeps its login
-- details, the user, the file's name and the day it was sent (the items in that order) and answers "99".
CREATE TABLE zensatro.tblinfulearchdtl (clogindetails varchar(100), cloginname varchar(30), cfilename varchar(260),
    csentlogin varchar(100), dentrydate timestamp DEFAULT now());
CREATE PROCEDURE zensatro.p_ins_infulearchdtl(OUT oresult varchar, IN iclogindetails varchar, IN icloginname varchar,
  IN icfilename varchar, IN icsentlogin varchar)
LANGUAGE plpgsql AS $$
BEGIN
  INSERT INTO zensatro.tblinfulearchdtl (clogindetails, cloginname, cfilename, csentlogin)
  VALUES (iclogindetails, icloginname, icfilename, icsentlogin);
  oresult := '99~UCC file recorded';
END $$;
