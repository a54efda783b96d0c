-- Tables that several families of screens read and write: one definition each, with the columns that every
-- family's SQL names; each family's db file adds its own rows, naming its columns.

-- The schemas of the users the database links log in as (user_db_links): the L&D back office LDBO, the CDSL and NSDL
-- depositories DPCDSL and DPNSDL, the master data LDMDM. A name over a link is in its user's schema; what a schema
-- lacks is this database's own table of that name (db/990_link_schemas.sql).
CREATE SCHEMA ldbo;
CREATE SCHEMA dpcdsl;
CREATE SCHEMA dpnsdl;
CREATE SCHEMA ldmdm;
GRANT USAGE ON SCHEMA ldbo, dpcdsl, dpnsdl, ldmdm TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA ldbo, dpcdsl, dpnsdl, ldmdm GRANT ALL ON TABLES TO dba;
ALTER DEFAULT PRIVILEGES IN SCHEMA ldbo, dpcdsl, dpnsdl, ldmdm GRANT ALL ON SEQUENCES TO dba;

-- State and city look-ups.
CREATE TABLE zensatro.tblstatelookup (cstate varchar(50) PRIMARY KEY);
CREATE TABLE zensatro.tblcitylookup (ccity varchar(50) PRIMARY KEY);
INSERT INTO zensatro.tblstatelookup VALUES ('MAHARASHTRA'), ('KARNATAKA');
INSERT INTO zensatro.tblcitylookup VALUES ('MUMBAI'), ('BANGALORE');

-- The exchanges and the segment each trades.
CREATE TABLE zensatro.exchange (code varchar(10), cexchangename varchar(100), csegmentpermitted varchar(20));
INSERT INTO zensatro.exchange VALUES ('NSE', 'NATIONAL STOCK EXCHANGE', 'CASH'), ('BSE', 'BOMBAY STOCK EXCHANGE', 'CASH'),
  ('MCX', 'MULTI COMMODITY EXCHANGE', 'COMMODITY');

-- The back office's accounts: clients, banks (fibstype "Bank ..."), terminals (ctermcode) and its own accounts (code "Fa...",
-- with their branch, restricted branch access Y/N and GST type).
CREATE TABLE zensatro.ldfibs (
  firmnumber varchar(10), code varchar(20), oowncode varchar(20), fibsacct varchar(100), fibstype varchar(30),
  ctermcode varchar(20), cbranchcode varchar(20), family varchar(20), groupcode varchar(20), subcode varchar(20),
  brcode varchar(20), crestrict varchar(1), naccounttype numeric
);

-- Products: an L&D firm's products by number, and the product master's products by code.
CREATE TABLE zensatro.tblproduct (
  cfirmnumber varchar(10), nproductcode numeric, cproductdescription varchar(100), cproductcode varchar(10) UNIQUE,
  cproductname varchar(100), dstartdate date, denddate date, capprovedby varchar(50), cremarks varchar(200)
);

-- The client master's fields by program (LD, CDSL, NSDL): the report screens list their captions and columns, the
-- mandatory-field screens mark them mandatory (cmandatory Y/N), Set Dummy Fields disables them (cdummyfield Y/N).
CREATE TABLE zensatro.tblcolumns (
  coperator varchar(4000), cprogramselected varchar(4000), ccompcd varchar(4000), ctablename varchar(4000),
  ccolumnname varchar(4000), ccontrolcaption varchar(4000), ccontrolname varchar(100), ccontroltype varchar(10),
  ncolumnindex numeric, cmandatory varchar(1) DEFAULT 'N', cdummyfield varchar(1) DEFAULT 'N'
);
