-- Email Report (FrmEmail_Entry): the sent e-mails that the screen lists by type (ctype) and send date, with
-- the PDF that was sent (cxmlfile) under its file name.
CREATE TABLE IF NOT EXISTS zensatro.tblsendemail (ncommonclientnumber numeric, cclientcode varchar(30), ntrannumber numeric,
    cemailaddress varchar(200), cfilename varchar(200), cxmlfile bytea, ctype varchar(50), cusername varchar(30),
    dsenddate timestamp DEFAULT localtimestamp);
-- The mails are sent by another program, which writes this table; nothing here does, so two sent account-opening
-- letters of clients 1 and 2 (db/129's C0001 and C0002) are given for a user's listing (one-page PDFs).
INSERT INTO zensatro.tblsendemail (ncommonclientnumber, cclientcode, ntrannumber, cemailaddress, cfilename, cxmlfile,
    ctype, cusername, dsenddate) VALUES
(1, 'C0001', 1, 'c0001@localhost', 'C0001_opening', convert_to('%PDF-1.1' || chr(10) || '%%EOF', 'UTF8'), 'ACCOUNT OPENING', 'CCMADMIN', TIMESTAMP '2026-12-01 10:00:00'),
(2, 'C0002', 2, 'c0002@localhost', 'C0002_opening', convert_to('%PDF-1.1' || chr(10) || '%%EOF', 'UTF8'), 'ACCOUNT OPENING', 'CCMADMIN', TIMESTAMP '2026-12-02 10:00:00');
