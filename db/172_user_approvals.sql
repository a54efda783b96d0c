-- User Group Approval and User Profile Approval (frmutiusergroupverify) list the groups and Oracle profiles that wait
-- (capproved 'N'). Another program makes them: User Group Master's save hands its rights to another program's
-- GenerateSql("USER_RIGHTS", ...) and User Profile Setting (FrmOracleProfile) has no save, so nothing here writes
-- tblutigroup or tblutioraprofile; one waiting group and one waiting profile are given for a user's approval.
INSERT INTO zensatro.tblutigroup (cgroupid, cgroupname, cmenurole, nmenuroleindex, capproved)
VALUES ('BROPS', 'BRANCH OPERATORS', 'M', 0, 'N');
INSERT INTO zensatro.tblutioraprofile (cprofileid, cfaillogattempt, cpwdlifetime, cpwdreusetime, cpwdreusemax,
    cpwdlocktime, cpwdgracetime, nminpswlength, cconcurrentsession, capproved)
VALUES ('BRPROFILE', '5', '90', '365', '10', '1', '7', 8, 'N', 'N');
