-- The CDSL group master (FrmCDSLGroupMaster): its code check, as the code box is left and
-- before a save, looks for the code in the other program's group table, CDSL_GROUP_TBL (GROUP_CODE), which its save's
-- data engine (not served) keeps.
CREATE TABLE zensatro.cdsl_group_tbl (group_code varchar(10) PRIMARY KEY);
