-- Client modifications of institutional clients (group A1-client-modification, h23b's screens).
-- The brokerage change (FrmCyteVoforInstclient from mnuldclbrokchange) looks its L&D client up in ldfibs: one
-- institutional client, INST01 of firm 1; its test sets the client's brokerage in the tables of db/129 and removes it.
INSERT INTO zensatro.ldfibs (firmnumber, code, oowncode, fibsacct, fibstype, brcode)
VALUES ('1', 'INST01', 'INST01', 'INSTITUTION ONE FUND', 'Client', 'HO');
