-- L&D other masters driven by a user: what their screens read when a user leaves a box.

-- FII/IC XLS Field Master: leaving its client code runs its code-exists check, which reads the employer codes
-- (moCodeExistStruct: cemployercode of tblemployer@cmldlink); a code found there is refused as an existing one.
CREATE TABLE IF NOT EXISTS zensatro.tblemployer (cfirmnumber varchar(10), cemployercode varchar(20), cemployername varchar(100));

-- Its segment's exchanges read the back office's exchange rows of the firms ticked, by the segment's first letter
-- ("Cash Segment" reads C): each exchange is the first firm's, NSE and BSE cash ones, MCX a derivative one.
ALTER TABLE zensatro.exchange ADD COLUMN IF NOT EXISTS firmnumber varchar(10), ADD COLUMN IF NOT EXISTS exchange varchar(10);
UPDATE zensatro.exchange SET firmnumber = '1', exchange = code,
    csegmentpermitted = CASE WHEN code = 'MCX' THEN 'D' ELSE 'C' END;

-- Opening Balance: its Dr/Cr column picks from the debit and credit marks the kept balances hold ("Debit ", "Credit"),
-- so a user can mark a balance only once some are kept: the second firm's MCX balances of its head office.
INSERT INTO zensatro.tblopenbal (cfirmnumber, caccountcode, cexchcode, cbranch, nproductcode, nopening, cdebitcredit) VALUES
    ('2', 'C001', 'MCX', 'HO', 1, 2500, 'Debit '), ('2', 'C002', 'MCX', 'HO', 1, 2500, 'Credit');
