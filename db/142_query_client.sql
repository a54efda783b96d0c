-- Client Query (frmQueryClient, group A2-verify-transmit): its firm look-up reads another program's firm master,
-- MFIRM (firmcode, firmname); here it is the L&D firms of ldprdmast (db/118) that are active.
CREATE VIEW zensatro.mfirm AS SELECT acprcode AS firmcode, acprname AS firmname FROM zensatro.ldprdmast WHERE active = 'Y';
