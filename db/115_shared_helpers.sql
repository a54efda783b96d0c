-- Data of the client's shared helpers.
-- Grid layouts: FrmLayout saves a grid's layout file into tblccmlayout.creportlayout as a BLOB (bound as binary),
-- and clsShortCutMenu.GetDefaultLayout and frmMenu read it back as bytes, so the column holds bytes.
ALTER TABLE zensatro.tblccmlayout ALTER COLUMN creportlayout TYPE bytea USING convert_to(creportlayout, 'UTF8');

-- E-mail domains: LDcommonFunctions' e-mail check looks a domain up here, and the domain screen browses them
-- through FrmCommonBrowse.
CREATE TABLE IF NOT EXISTS zensatro.tbldomain (
    cdomainname varchar(100)
);
INSERT INTO zensatro.tbldomain (cdomainname) VALUES ('ccm.example.com'), ('mail.example.org'), ('bank.example.net');
