-- What the service operations read.

-- ZENSATRO_LoginDet: CCMADMIN may log in to the common branch HO (tblccmiesubbranch), whose LD, CDSL and NSDL
-- branch codes and LD firm tblcommonbrmast gives, as the client's branch filters map them (generalmodule.14.vb).
INSERT INTO tblccmiesubbranch (coperator, cbranchcode, callowdplogin) VALUES ('CCMADMIN', 'HO', 'Y');
INSERT INTO tblcommonbrmast (ccommonbranchcode, cfirmname, cldbranchcode, cldfirmcode, ccdslbranchcode, cnsdlbranchcode)
VALUES ('HO', 'LOCAL TEST COMPANY', 'HO', '1', 'CDSLHO', 'NSDLHO');

-- AutoProcessaccount (DataService.6.vb): the status of a charge code (current, else history; codes are CHAR(10) as
-- the code pads them), the account rows it reads (every column it selects), and its two account procedures.
CREATE TABLE zensatro.ccm_acccharge (baccchargecode char(10), status varchar(4000));
CREATE TABLE zensatro.ccm_acccharge_his (baccchargecode char(10), status varchar(4000));
CREATE TABLE zensatro.ccm_aracc (
    baccchargecode char(10), status varchar(4000), available varchar(4000), tobranchcode varchar(4000),
    itemid varchar(4000), quanclaimtemp varchar(4000), amtclaimtempvat varchar(4000), amtclaimtemp varchar(4000),
    brkclaimcode varchar(4000), bkquanclaimtemp varchar(4000), bkamtclaimtempvat varchar(4000),
    bkamtclaimtemp varchar(4000), quanclaim varchar(4000), quanapproved varchar(4000), amtclaimvat varchar(4000),
    amtclaim varchar(4000), custacccode varchar(4000), fr_date varchar(4000), to_date varchar(4000),
    document varchar(4000), brand varchar(4000), brandname varchar(4000), reroutetoagency varchar(4000),
    keyacccode varchar(4000), parentcode varchar(4000), behalfof varchar(4000), polevvendor varchar(4000),
    bonusschemeid varchar(4000), promolevel varchar(4000), promoweight varchar(4000), promoamountvat varchar(4000),
    promoamount varchar(4000), promoid varchar(4000), startdate varchar(4000), enddate varchar(4000),
    bonusschemetype varchar(4000), distrdiscamtvat varchar(4000), distrdiscamt varchar(4000),
    bonusschemelevel varchar(4000), custacccodecharge varchar(4000), custacccodevendor varchar(4000),
    tobranchcodevendor varchar(4000), rebateschemeid varchar(4000), rebateschemetype varchar(4000),
    rebateapplicability varchar(4000), rebateschemepriority varchar(4000), amtdistrvat varchar(4000),
    amtdistr varchar(4000), amountrebatevat varchar(4000), amountrebate varchar(4000), promotionlevel varchar(4000),
    vendorcostlevel varchar(4000), basequanlevel varchar(4000), baseweightlevel varchar(4000),
    baseamountlevel varchar(4000), cycletriggeramt varchar(4000), rebatequanty varchar(4000),
    rebateweight varchar(4000), cyclevalue varchar(4000), cyclefromdate varchar(4000), cycletodate varchar(4000),
    resultinc varchar(4000), resultrebateamtvat varchar(4000), resultrebateamt varchar(4000),
    resultrebateamtunitvat varchar(4000), resultrebateamtunit varchar(4000), impcode varchar(4000),
    newquanhavetax varchar(4000), newvatrate varchar(4000), newretailprice varchar(4000),
    currentretailprice varchar(4000), minretailprice varchar(4000), refitem varchar(4000), itembrand varchar(4000),
    itemdescr varchar(4000), itempackking varchar(4000), fr_cost varchar(4000), distributioncostid varchar(4000),
    sccode varchar(4000), oldrate varchar(4000), sale_bk_quant varchar(4000), sale_norm_quant varchar(4000),
    sale_value varchar(4000), rebateamount varchar(4000), margin varchar(4000), oldcostprice varchar(4000),
    "level" varchar(4000), approveddate varchar(4000), approvedstaff varchar(4000), resultcustaccode varchar(4000),
    resulttobranchcode varchar(4000), resultitemid varchar(4000), itemcode_tkms varchar(4000),
    reroutebrand varchar(4000), cip varchar(4000), vendprice varchar(4000), freeitem varchar(4000),
    suggestnewvendprice varchar(4000), reason varchar(4000), promoprice varchar(4000),
    pricechangefromdate varchar(4000), pricechangetodate varchar(4000), makingpricelist varchar(4000),
    pricetoacccode varchar(4000), pricetobranch varchar(4000), vendorcostid varchar(4000),
    newquanhavetaxapprov varchar(4000), resultincapprov varchar(4000), reroutecode varchar(4000),
    rrtype varchar(4000), suggestdiscountamt varchar(4000), usediscountamt varchar(4000),
    percentrebate varchar(4000), percenttarget varchar(4000), amtachievenovat varchar(4000),
    amtremainnovat varchar(4000), quanachieve varchar(4000), remainquan varchar(4000), weightachieve varchar(4000),
    remainweight varchar(4000), valueachieve varchar(4000), remainvalue varchar(4000), bonuslevel varchar(4000),
    rebatelevel varchar(4000), discamt varchar(4000), discamtvat varchar(4000), rebateamt varchar(4000),
    rebateamtvat varchar(4000), minlevel varchar(4000), minquan varchar(4000), minweight varchar(4000),
    minval varchar(4000), totalquanadjust varchar(4000), totalweightadjust varchar(4000),
    totalvalueadjust varchar(4000), totaldiscadjustquan varchar(4000), totaldiscadjustweight varchar(4000),
    totaldiscadjustvalue varchar(4000), mindiscamt varchar(4000), mindiscamtunit varchar(4000),
    minrebateamt varchar(4000), minrebateamtunit varchar(4000), advquan varchar(4000), advweight varchar(4000),
    advamt varchar(4000), resultsale_value_vat varchar(4000), vendorrebate varchar(4000),
    vendoradvquan varchar(4000), vendoradvweight varchar(4000), vendoradvamt varchar(4000),
    resultfixedamt varchar(4000), resultfixedamtvat varchar(4000), resultincamt varchar(4000),
    resultincamtvat varchar(4000), totalresultincamt varchar(4000), totalresultincamtvat varchar(4000),
    incamt varchar(4000), incamtvat varchar(4000), totalincamt varchar(4000), totalincamtvat varchar(4000),
    fixedamt varchar(4000), fixedamtvat varchar(4000), totalfixedamt varchar(4000), totalfixedamtvat varchar(4000),
    otheramt varchar(4000), otheramtvat varchar(4000), totalotheramt varchar(4000), totalotheramtvat varchar(4000),
    totalamt varchar(4000), totalamtvat varchar(4000), newquantotaladjust varchar(4000),
    newweighttotaladjust varchar(4000), newvaluetotaladjust varchar(4000), monthachieve varchar(4000),
    quarterachieve varchar(4000), monthdepend varchar(4000), cyclelevel varchar(4000), cyclepromoamt varchar(4000),
    cyclepromoquan varchar(4000), toaccode varchar(4000), agreementcode varchar(4000), departmentcode varchar(4000),
    newitem varchar(4000), descr varchar(4000), lastdate varchar(4000), serviceid varchar(4000),
    staffid varchar(4000), itemprostatus varchar(4000), systemcode varchar(4000), smbrandcode varchar(4000),
    addvatin varchar(4000), excvatin varchar(4000), purchasetype varchar(4000), vendoracccode varchar(4000),
    sbrand varchar(4000), distrdiscamtvatven varchar(4000), distrdiscamtven varchar(4000),
    amtdistrvatven varchar(4000), amtdistrven varchar(4000), quanapproved_his varchar(4000),
    serviceidinit varchar(4000), keyacccodevendor varchar(4000), distrtax varchar(4000), totaldistrtax varchar(4000),
    discbttven varchar(4000), amtdistrvatbttven varchar(4000), amtdistrbttven varchar(4000),
    quanapproved_btt varchar(4000), quantitypn varchar(4000), freescheme varchar(4000), discategory varchar(4000),
    amtdi varchar(4000)
);
INSERT INTO ccm_acccharge VALUES ('AC00000001', 'A');
INSERT INTO ccm_acccharge_his VALUES ('AC00000002', 'C');
INSERT INTO ccm_aracc (baccchargecode, status, tobranchcode, itemid, custacccode, brand)
VALUES ('AC00000001', 'N', 'HO', 'ITEM0001', 'CUST0001', 'BRAND01');
-- ARACC (tcModify "ARACC") and HISARACC (any other): the account rows take the charge's status; the answer is
-- "OK" with the rows set.
CREATE PROCEDURE zensatro.aracc(OUT p_result varchar, IN p_status varchar, IN p_modify varchar)
LANGUAGE plpgsql AS $$
DECLARE n integer;
BEGIN
  UPDATE zensatro.ccm_aracc SET status = p_status;
  GET DIAGNOSTICS n = ROW_COUNT;
  p_result := 'OK ' || n || ' account row(s) ' || p_status || ' (' || p_modify || ')';
END $$;
CREATE PROCEDURE zensatro.hisaracc(OUT p_result varchar, IN p_status varchar, IN p_modify varchar)
LANGUAGE plpgsql AS $$
BEGIN
  CALL zensatro.aracc(p_result, p_status, p_modify);
END $$;

-- SendEkycEmail (Ekycmail.aspx): the e-KYC service requests uploaded from outside, the document file they were
-- generated into, and where the acknowledgement goes (the card's result addresses, the mail server's sender).
CREATE TABLE zensatro.ccm_sr_ekyc (
  sr_ref_no varchar(30), upload_date date, upload_user varchar(30), upload_branch varchar(20), channel varchar(20)
);
CREATE TABLE zensatro.cust_svc_req_t (
  sr_ref_no varchar(30), id_value_1 varchar(30), creation_user_id varchar(30), creation_date date, creation_branch_code varchar(20)
);
CREATE TABLE zensatro.ccm_sr_ekyc_document_t (sr_ref_no varchar(30), content_category varchar(30));
CREATE TABLE zensatro.ccm_sr_doc_generation_t (sr_ref_no varchar(30), file_path varchar(500));
CREATE TABLE zensatro.ccm_sr_card_var_config_t (
  result_to_email varchar(200), result_cc_email varchar(200), card_expiry_date date
);
CREATE TABLE zensatro.ccm_server_master_t (
  smtp_username varchar(100), smtp_password varchar(100), smtp_server varchar(100), smtp_port numeric,
  smtp_ssl_setting varchar(1), from_email varchar(200)
);
INSERT INTO zensatro.ccm_sr_ekyc VALUES ('SR0001', DATE '2026-12-01', 'CCMADMIN', 'HO', 'WEB');
INSERT INTO zensatro.cust_svc_req_t VALUES ('SR0001', '1200000000000001', 'CCMADMIN', DATE '2026-12-01', 'HO');
INSERT INTO zensatro.ccm_sr_ekyc_document_t VALUES ('SR0001', 'External');
INSERT INTO zensatro.ccm_sr_doc_generation_t VALUES ('SR0001', '/ekyc/EKYC20261201.xml');
INSERT INTO zensatro.ccm_sr_card_var_config_t VALUES ('ekyc@localhost', '', NULL);
INSERT INTO zensatro.ccm_server_master_t VALUES ('', '', '127.0.0.1', 25, 'N', 'ccm@localhost');
