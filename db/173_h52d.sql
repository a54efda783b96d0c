-- The client fees modification's clients (db/124's 2401-2403) hold their branch in the client master too, as a
-- client the client master saves does: a Branch login's screens list and show only the clients of the user's branches
-- (Branchfilter on tblclmast.ccommonbranchcode), and these clients' L&D branch is HO.
UPDATE zensatro.tblclmast SET ccommonbranchcode = 'HO' WHERE ncommonclientnumber IN (2401, 2402, 2403) AND ccommonbranchcode IS NULL;
