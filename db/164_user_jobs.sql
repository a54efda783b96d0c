-- What a user's jobs read that no earlier seed holds.
-- Account summary (frmRptAccountSummary): a client of firm 1's report branch RB1 (zone RZ1, region RR1, db/129) made by
-- CCMADMIN (kept padded to ten characters, as the report joins it), punched and opened on 15/01/2025, rejected that day,
-- with its inward form.
INSERT INTO tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, daccountopendon, dfirsttransmitdate, cmaker)
  VALUES (16401, 'ACSUM1', 'SUMMARY CLIENT', 1, 'T', date '2025-01-15', date '2025-01-15', 'CCMADMIN  ');
INSERT INTO tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) VALUES (16401, '1', 'RB1');
INSERT INTO tblauditclmast (ncommonclientnumber, dmoddate, coldformstatus, cnewformstatus) VALUES (16401, date '2025-01-15', 'P', 'R');
INSERT INTO tblclientinward (cclientcode, naccounttype, cbranchcode, cmaker, cdoctype, dentrydate) VALUES ('ACSUM1', 1, 'RB1', 'CCMADMIN  ', 1, date '2025-01-15');
-- Modify Upload and View Document (frmUploadDocuments): the CKYC modification 7 of the scanned client SCAN01 (db/143), whose
-- number the user types to upload its documents.
INSERT INTO zensatro.tblckycupdated (nedittrannumber, ncommonclientnumber, nholder, dupdatedon, cmaker, cstatusflag)
  VALUES (7, 14301, 1, now(), 'CCMADMIN', 'U');
-- Client Bulk Search (FrmDalvezoBulkSearch): two L&D clients of one PAN with the documents and cost rows its search joins,
-- which the PAN typed finds.
INSERT INTO tblclmast (ncommonclientnumber, cclientcode, cclientname) VALUES (16402, 'BULK1', 'BULK SEARCH ONE'), (16403, 'BULK2', 'BULK SEARCH TWO');
INSERT INTO tblcldetails (ncommonclientnumber, cpannumber, cclientcity) VALUES (16402, 'BLKPS1640K', 'PUNE'), (16403, 'BLKPS1640K', 'NASIK');
INSERT INTO tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode) VALUES (16402, 'F01', 'BULK1'), (16403, 'F01', 'BULK2');
INSERT INTO tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) VALUES (16402, 'F01', 'BR01'), (16403, 'F01', 'BR02');
INSERT INTO tblldclcontactinfo (ncommonclientnumber, cfirmnumber) VALUES (16402, 'F01'), (16403, 'F01');
INSERT INTO tblldcldocuments (ncommonclientnumber, cpassportno) VALUES (16402, 'P16402'), (16403, 'P16403');
INSERT INTO tblldclcostinfo (ncommonclientnumber, cstatus) VALUES (16402, 'A'), (16403, 'A');
-- PCR Direct Transfer (frmPcrDirectTransfer) and Profile Change Request (FrmDalvezoPCR): client PCRDT1's scan-verified
-- address change request of 1 December 2026 (PCR16404, form type 1), which the transfer lists from that date and moves on
-- and the request screen's Browse finds.
INSERT INTO tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype) VALUES (16404, 'PCRDT1', 'DIRECT TRANSFER CLIENT', 1);
INSERT INTO tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode, cfirmnumber, cbranchcode, cstatusflag, dtrandate, nformtype, caddressflag)
  VALUES (16404, 16404, 'PCR16404', 'FRM16404', 'PCRDT1', 'F01', 'BR01', 'S', date '2026-12-01', 1, 'Y');
INSERT INTO tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, cfirmnumber, cbranchcode, cstatusflag) VALUES (16404, 16404, 3, 'F01', 'BR01', 'S');
-- Client Master Modification (frmClmastModification): client CM16490's contact change requests of the day the database is
-- made, 16490 verified at its branch and 16491 punched, with their proposed mobile numbers, which Browse finds.
INSERT INTO tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, ccommonbranchcode) VALUES (16490, 'CM16490', 'MODIFIED CLIENT', 1, 'T', 'HO');
INSERT INTO tblcldetails (ncommonclientnumber, cclientfirstname, cclientlastname, cpannumber, cmobilenumber, cemailaddress)
  VALUES (16490, 'MODIFIED', 'CLIENT', 'MODZZ1649K', '9000016490', 'client16490@example.com');
INSERT INTO tblldcldetails (ncommonclientnumber, cfirmnumber, cbranchcode, cowncode, cterminalid) VALUES (16490, 'F30', 'B30', 'LD16490', 'UCC16490');
INSERT INTO tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode, cuccclientcategory) VALUES (16490, 'F30', 'B30', 'Individual');
INSERT INTO tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode, cfirmnumber, cbranchcode, cstatusflag, ccontactflag, dtrandate, nserialno)
  VALUES (16490, 16490, 'PCR016490', 'CM16490', 'CM16490', 'F30', 'B30', 'B', 'Y', current_date, 16490), (16491, 16490, 'PCR016491', 'CM16490', 'CM16490', 'F30', 'B30', 'A', 'Y', current_date, 16490);
INSERT INTO tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, cfirmnumber, cbranchcode, cstatusflag, cusername)
  VALUES (16490, 16490, 4, 'F30', 'B30', 'B', 'CCMADMIN'), (16491, 16490, 4, 'F30', 'B30', 'A', 'CCMADMIN');
INSERT INTO tblcladdressupdated (ntrannumber, ncommonclientnumber, cfirmnumber, cmobilenumber, cemailaddress, cmobilerelation, cemailrelation, cfamilyflag)
  VALUES (16490, 16490, 'F30', '9000016911', 'client16490@example.com', 'Self', 'Self', 'Y'), (16491, 16490, 'F30', '9000016922', 'client16490@example.com', 'Self', 'Self', 'Y');
INSERT INTO tblcldetailsupdated (ntrannumber, ncommonclientnumber, cfirmnumber, neconfirmation, cpannumber) VALUES (16490, 16490, 'F30', 1, 'MODZZ1649K'), (16491, 16490, 'F30', 1, 'MODZZ1649K');
