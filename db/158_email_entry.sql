-- Email Report (FrmEmail_Entry), issue 32: the sent e-mails that the screen lists by type (ctype) and send date, with
-- the PDF that was sent (cxmlfile) under its file name.
CREATE TABLE IF NOT EXISTS zensatro.tblsendemail (ncommonclientnumber numeric, cclientcode varchar(30), ntrannumber numeric,
    cemailaddress varchar(200), cfilename varchar(200), cxmlfile bytea, ctype varchar(50), cusername varchar(30),
    dsenddate timestamp DEFAULT localtimestamp);
