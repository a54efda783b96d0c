-- The PCR screens (group A2-clmast-modification-PCR, issue 26): the PCR group master pairs a form type of
-- tblpcrformtypelookup with a request type of tblclrequestdesc (db/129), whose form number it sets; the PCR request
-- master ticks which request types are confirmed (cconfirm). The form numbers are compared trimmed, so both are text.
ALTER TABLE zensatro.tblclrequestdesc ADD COLUMN IF NOT EXISTS nformno varchar(10);
CREATE TABLE zensatro.tblpcrformtypelookup (nformno varchar(10), cformtype varchar(100));
INSERT INTO zensatro.tblpcrformtypelookup (nformno, cformtype) VALUES
('1', 'ADDRESS CHANGE FORM'),
('2', 'BANK CHANGE FORM');
INSERT INTO zensatro.tblclrequestdesc (nrequestno, crequestdesc, cconfirm) VALUES
(131, 'PCR Group Request', 'N'),
(132, 'PCR Confirm Request', 'N');
