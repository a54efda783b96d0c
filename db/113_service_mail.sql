-- The data service's SMS and mail look-ups (DataService.3.svc.vb's datatable, read by SendSMS, SendEmail and
-- SendEkycEmail) and EmailUpdate.aspx: the tables they read, with a seed row each, and the logs they write.

-- SendSMS: the customer's mobile number, the provider that the SMS link names, its gateway row (table_desc is the
-- gateway URL, table_desc2 the plan that shapes the URL), and the log of messages. The seeded customer 9999 (the
-- client number SendSMS takes when none is given) has SendSMS's own number +233000000000, which it logs without
-- calling a gateway.
CREATE TABLE zensatro.customerinfo (
  subscriptionid numeric, comcl_no varchar(20), mobilephone varchar(20)
);
INSERT INTO zensatro.customerinfo VALUES (1, '9999', '+233000000000');

CREATE TABLE zensatro.ccmlink (
  cclink_typ varchar(20), cclink_comtyp varchar(20)
);
INSERT INTO zensatro.ccmlink VALUES ('SMS', 'SMS');

CREATE TABLE zensatro.gxref (
  table_code varchar(20), table_desc varchar(500), table_desc2 varchar(100), table_defa varchar(1), active varchar(1),
  field_value1 varchar(200), field_value2 varchar(200), field_value3 varchar(200), field_value4 varchar(200),
  field_value5 varchar(200), field_value6 varchar(200), field_value7 varchar(200), field_value8 varchar(200)
);
INSERT INTO zensatro.gxref VALUES ('SMS', 'http://127.0.0.1:8734/sms?', '1', 'Y', 'Y', '', 'SMS', '', '', '', '', '', '');

-- The look-ups' NVL for a column of gxref.
CREATE FUNCTION zensatro.f_nvl(text, text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2)';

CREATE TABLE zensatro.smsinfo (
  cre_dte date, client_no varchar(20), phonenumber varchar(20), serviceplan varchar(100), message varchar(4000),
  msgid varchar(100), cre_user varchar(50), smsstatus varchar(500), reqid varchar(100)
);

-- SendEmail: the body of each mail type (ccm_remarkscode), the client's address, the mail account (the mail itself
-- goes to the site's pickup folder, Web.config) and the history of mails.
CREATE TABLE zensatro.cfiles24_ccm_com_generic_mailbody (
  ccm_remarkscode varchar(50), ccm_mail_body varchar(4000), ccm_mailbodyactiveflag varchar(1), ccm_javascript_call varchar(50)
);
INSERT INTO zensatro.cfiles24_ccm_com_generic_mailbody VALUES ('GENERAL', 'Dear customer, ##MESSAGE##', 'Y', '');

CREATE TABLE zensatro.cfican_cl_master (
  ccm_com_cl_no varchar(20), ccm_username varchar(100), ccm_lastname varchar(100), ccm_mail varchar(200)
);
INSERT INTO zensatro.cfican_cl_master VALUES ('1', 'CUSTOMER', 'CUSTOMER', 'customer@localhost');

CREATE TABLE zensatro.cfiles24_mail_master (
  ccm_mail_username varchar(200), ccm_mail_pwd varchar(200), ccm_mail_servername varchar(200),
  ccm_mail_server_port numeric, ccm_mail_from_address varchar(200), ccm_emailcc varchar(200)
);
INSERT INTO zensatro.cfiles24_mail_master VALUES ('', '', '127.0.0.1', 25, 'ccm@localhost', '');

CREATE TABLE zensatro.cfiles24_mail_history (
  ccm_com_cl_no varchar(20), ccm_mail_to varchar(500), ccm_mail_cc varchar(500), ccm_mail_body varchar(4000),
  ccm_mail_status numeric, ccm_created_by varchar(50), ccm_failure_reason varchar(1000), ccm_mail_from varchar(500),
  ccm_created_date date, ccm_effective_from_date date
);

-- SendEkycEmail: who gets the e-KYC mail (email_code B).
CREATE TABLE zensatro.ccm_email_dest_config_t (
  email_code varchar(10), to_destination varchar(500), cc_destination varchar(500), active varchar(1),
  start_date date, end_date date
);
INSERT INTO zensatro.ccm_email_dest_config_t VALUES ('B', 'ekyc@localhost', '', '1', DATE '2020-04-01', NULL);

-- EmailUpdate.aspx: a subscriber's mail address (free_text7) takes the new one (free_text9).
CREATE TABLE zensatro.subscribers (
  subscriber_no varchar(20), free_text7 varchar(200), free_text9 varchar(200)
);
INSERT INTO zensatro.subscribers VALUES ('1', 'old@localhost', 'customer@localhost');

-- AutoCDSLdispin (DataService.14): the CDSL back office it reads as the encryptUsername login: the CDSL DIS API's
-- address and key (an outside host, here 127.0.0.1:8735), and the beneficiary accounts whose DIS request it follows
-- up; the accounts are also named without the owner, as the login's own.
CREATE SCHEMA cdslond;
GRANT USAGE ON SCHEMA cdslond TO dba;
CREATE VIEW cdslond.vw_autodpyn AS
  SELECT NULL::varchar AS act_no, 'http://127.0.0.1:8735/cdsl/dis'::varchar AS api_url,
         '0123456789abcdef0123456789abcdef'::varchar AS api_key;
CREATE TABLE cdslond.beneficiary_account (
  dpam_sba_no varchar(16), account_status varchar(20), rrn varchar(50), ack_no varchar(50), dept_code numeric,
  cdsl_app_status varchar(10), dis_flag varchar(1), ben_account_no varchar(16)
);
INSERT INTO cdslond.beneficiary_account VALUES ('1200000000000001', 'Pending', 'RRN0001', 'ACK0001', 101, 'P', 'N', NULL);
GRANT ALL ON ALL TABLES IN SCHEMA cdslond TO dba;
CREATE VIEW zensatro.beneficiary_account AS SELECT * FROM cdslond.beneficiary_account;
