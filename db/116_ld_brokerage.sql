-- Data of the L&D brokerage masters (group B-LD-brokerage). The screens name these tables over the database link
-- @CMLDLINK, which the Oracle stand-in drops (the link points back at this database).

-- Firms: the brokerage screens' firm list (FrmDpBase.GetFirmList) and firm check boxes.
CREATE TABLE IF NOT EXISTS zensatro.tblfirmcreation (
    cuserfirmcode varchar(10),
    cfirmname     varchar(100)
);
INSERT INTO zensatro.tblfirmcreation (cuserfirmcode, cfirmname) VALUES ('1', 'CCM SECURITIES LTD');

-- Product Scheme Master: the scheme and what it selects of DP schemes, trading platforms, charges, e-mail and SMS plans.
CREATE TABLE IF NOT EXISTS zensatro.tblproductscheme (
    cproductcode varchar(20), cproductname varchar(100), nvalidityperiod numeric, dfromdate date, denddate date,
    nsubscriptionamount numeric, caccounttype varchar(10), cfirmtype varchar(10), nreversalflag numeric, nsendtomarginschedular numeric
);
CREATE TABLE IF NOT EXISTS zensatro.tblplatform (cplatformcode varchar(20));
CREATE TABLE IF NOT EXISTS zensatro.tbldpscheme (cdpscheme varchar(20));
CREATE TABLE IF NOT EXISTS zensatro.tblchargesplan (cchargescode varchar(20), cchargesdescription varchar(100));
CREATE TABLE IF NOT EXISTS zensatro.tblemailsmsplan (cemailsmsscheme varchar(20), nduration numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductdp (cproductcode varchar(20), nselect numeric, caccounttype varchar(10), cdpscheme varchar(20), nchargeamount numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductplatform (cproductcode varchar(20), nselect numeric, caccounttype varchar(10), cplatformcode varchar(20), nchargeamount numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductcharge (cproductcode varchar(20), nselect numeric, caccounttype varchar(10), cchargescode varchar(20), cchargesdescription varchar(100), nchargeamount numeric, ninclusive numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductemail (cproductcode varchar(20), nselect numeric, cemailsmsscheme varchar(20), nduration numeric, nchargeamount numeric, ninclusive numeric);
CREATE TABLE IF NOT EXISTS zensatro.tblproductsms (cproductcode varchar(20), nselect numeric, cemailsmsscheme varchar(20), nduration numeric, nchargeamount numeric, ninclusive numeric);
INSERT INTO zensatro.tblplatform VALUES ('NSE'), ('BSE');
INSERT INTO zensatro.tbldpscheme VALUES ('BASIC');
INSERT INTO zensatro.tblchargesplan VALUES ('AMC', 'Annual maintenance');
INSERT INTO zensatro.tblemailsmsplan VALUES ('MONTHLY', 30);

-- Carry Forward Brokerage: the brokerage code per firm, with its minimum and whether it is the firm's default.
CREATE TABLE IF NOT EXISTS zensatro.tblcarryfwdbrokmaster (
    cfirmnumber varchar(10), cbrokcode varchar(20), cbrokname varchar(100), nbrokmin numeric, cbrokdefault varchar(1)
);

-- Error log (shared; the client's error handler writes each error it shows here).
CREATE TABLE IF NOT EXISTS zensatro.tblccmerrors (
    dtrandate timestamp, coption varchar(200), cerrorprocedure varchar(200), cerrorlineno varchar(20), cerrormessage varchar(4000),
    cloginuser varchar(30), cdbstring varchar(100), cversionno varchar(30), cmachineip varchar(50), csource varchar(10), cisemailed varchar(1)
);
-- Oracle's SYS_CONTEXT('USERENV', ...) as the error log asks it: the client's address, the session user.
CREATE OR REPLACE FUNCTION zensatro.sys_context(namespace varchar, parameter varchar) RETURNS varchar
LANGUAGE sql STABLE AS $$
  SELECT CASE lower(parameter) WHEN 'ip_address' THEN host(inet_client_addr()) WHEN 'session_user' THEN upper(session_user) END
$$;

-- Sub-Broker master (frmUtisubbrokerMast): the code and name, saved by its procedure as db/120's code masters are.
CREATE TABLE IF NOT EXISTS zensatro.tblutisubbrokermast (nsubbrokercode numeric PRIMARY KEY, csubbrokername varchar(100));
CREATE PROCEDURE zensatro.sp_utisubbrokermast(OUT oresult varchar, IN iuact varchar, IN insubbrokercode numeric, IN icsubbrokername varchar)
LANGUAGE plpgsql AS $$
BEGIN
  oresult := zensatro.save_code_master('tblutisubbrokermast', 'nsubbrokercode', 'csubbrokername', iuact, insubbrokercode, icsubbrokername);
END $$;
