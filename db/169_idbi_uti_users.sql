-- What the IDBI and UTI masters' users need that no earlier seed holds.
-- NACH Registration Entry takes a transmitted L&D client by its UCC code (terminal id) with its contact, cheque print
-- name and a DP bank that its bank details hold: client NACH169 (terminal NACH169) of firm 1, which a user registers
-- and whose mandate SIP Details then takes.
INSERT INTO tblclmast (ncommonclientnumber, cclientcode, cclientname, cclientstatus) VALUES (16901, 'NACH169', 'KIRAN SHAH', 'T');
INSERT INTO tblcldetails (ncommonclientnumber, cmobilenumber, cemailaddress) VALUES (16901, '9820016901', 'kiran@example.com');
INSERT INTO tblldcldetails (ncommonclientnumber, cfirmnumber, cterminalid, cowncode, crocode) VALUES (16901, '1', 'NACH169', 'NACH169', 'RO1');
INSERT INTO tblldclchqprdet (ncommonclientnumber, cfirmnumber, cchequeprintname) VALUES (16901, '1', 'KIRAN SHAH');
INSERT INTO tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode, cbankcode, cbankname, cbankaccountnumber, nbankaccounttype, cbankmicrcode)
  VALUES (16901, '1', 'HO', 'SBI', 'STATE BANK', '30016901', 1, '400002169');
INSERT INTO tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber, cbankmicrcode, cifsccode, crtgsname)
  VALUES (16901, '1', 'SBI', 'STATE BANK', '30016901', '400002169', 'SBIN0000169', 'STATE BANK');
