-- The report screens beside the common report and the criteria screen: the account summary
-- (frmRptAccountSummary) counts the clients punched, opened (transmitted) and rejected and the inward forms of its
-- dates by zone, region, branch, user or day, each client placed by its branch in the branch, region and zone
-- masters of its back office: L&D's over @cmldlink (branch, tblregionmaster, tblzonalmaster in ldbo), CDSL's and
-- NSDL's over their links. The masters' files hold these tables with fewer columns, hence ADD COLUMN IF NOT EXISTS;
-- the depositories' region and zone masters no file held.
ALTER TABLE zensatro.branch ADD COLUMN IF NOT EXISTS crocode varchar(20), ADD COLUMN IF NOT EXISTS firmnumber varchar(10);
ALTER TABLE ldbo.tblregionmaster ADD COLUMN IF NOT EXISTS croname varchar(100), ADD COLUMN IF NOT EXISTS czocode varchar(10);
ALTER TABLE dpcdsl.tblbranchmaster ADD COLUMN IF NOT EXISTS crocode varchar(20);
ALTER TABLE dpnsdl.tblbranchmaster ADD COLUMN IF NOT EXISTS crocode varchar(20);
CREATE TABLE dpcdsl.tblregionmaster (nfirmnumber numeric, crocode varchar(20), croname varchar(100), czocode varchar(10));
CREATE TABLE dpcdsl.tblzonemaster (nfirmnumber numeric, czocode varchar(10), czoname varchar(100));
CREATE TABLE dpnsdl.tblregionmaster (nfirmnumber numeric, crocode varchar(20), croname varchar(100), czocode varchar(10));
CREATE TABLE dpnsdl.tblzonemaster (nfirmnumber numeric, czocode varchar(10), czoname varchar(100));

-- Firm 1's report zone, its region and branch, where the account summary's test places its client.
INSERT INTO ldbo.tblzonalmaster (czocode, czoname, cfirmnumber) VALUES ('RZ1', 'REPORT ZONE', '1');
INSERT INTO ldbo.tblregionmaster (cfirmnumber, crocode, croname, czocode) VALUES ('1', 'RR1', 'REPORT REGION', 'RZ1');
INSERT INTO zensatro.branch (branchcode, branchname, crocode, firmnumber) VALUES ('RB1', 'REPORT BRANCH', 'RR1', '1');
