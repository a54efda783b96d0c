-- The NSDL corporate signatories that frmNsdlSignatory lists for a client (its .2 version's
-- plain SQL): the client's BO id (zensatro.tblnsdlcldetails) joins the NSDL back office's corporate client
-- signatures and signatories (dpnsdl, over cmnsdllink) and this program's signatory members with their scanned
-- signatures. Seeded: NSDL client 3301 (BO id 33010001) with two signatories; client 3302 with none.
CREATE TABLE IF NOT EXISTS dpnsdl.tblcorporateclientsignature (
  cclientboid varchar(4000),
  ncorporatesignatoryid numeric
);
CREATE TABLE IF NOT EXISTS dpnsdl.tblcorporatesignatory (
  ncorporatesignatoryid numeric,
  nsignatoryid numeric
);
CREATE TABLE IF NOT EXISTS zensatro.tblnsdlcorposignatorymember (
  nsignatoryid numeric PRIMARY KEY,
  csignatoryname varchar(4000),
  pscannedimage bytea
);

INSERT INTO zensatro.tblnsdlcldetails (ncommonclientnumber, cdpid, cclientboid) VALUES
  (3301, 'IN300001', '33010001'), (3302, 'IN300001', '33020001');
INSERT INTO dpnsdl.tblcorporateclientsignature (cclientboid, ncorporatesignatoryid) VALUES
  ('33010001', 33011), ('33010001', 33012);
INSERT INTO dpnsdl.tblcorporatesignatory (ncorporatesignatoryid, nsignatoryid) VALUES
  (33011, 3301), (33012, 3302);
-- the signatures: 1x1 PNG pictures
INSERT INTO zensatro.tblnsdlcorposignatorymember (nsignatoryid, csignatoryname, pscannedimage) VALUES
  (3301, 'ANIL MEHTA', decode('89504e470d0a1a0a0000000d4948445200000001000000010802000000907753de0000000c49444154789c63606060000000040001f61738550000000049454e44ae426082', 'hex')),
  (3302, 'RITA DESAI', decode('89504e470d0a1a0a0000000d4948445200000001000000010802000000907753de0000000c49444154789c636060f80f00010301000889c2ec0000000049454e44ae426082', 'hex'));
