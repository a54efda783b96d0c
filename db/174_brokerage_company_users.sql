-- What the brokerage and company screens' users need that no earlier seed holds.
-- The brokerage reduction's clients (db/124: 2401-2403, L&D branch HO) are clients of branch HO, and a Branch login
-- finds a client of the branches its operator may log in to (tblccmiesubbranch, the client master's common branch):
-- they had none, so a Branch login's reduction answered "Client Does not Exist" for each, and the client fees
-- modification, which reads the client its quick search hands it with the same branch filter, "There is no row at position 0".
UPDATE zensatro.tblclmast SET ccommonbranchcode = 'HO' WHERE ncommonclientnumber IN (2401, 2402, 2403) AND ccommonbranchcode IS NULL;
