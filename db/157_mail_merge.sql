-- Mail merge master (FrmMailMergeMaster): the table its Save reads and writes, one row a
-- document type and sub category, with the letter's template and its e-mail body.
CREATE TABLE IF NOT EXISTS zensatro.mailmergeletters (id varchar(20), lettername varchar(100), letterdesc varchar(4000),
    subletter varchar(100), templatetext bytea, emailtemplate bytea);
