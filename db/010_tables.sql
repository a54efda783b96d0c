-- Tables that the client's login and menu and the service's login read, in schema zensatro (the
-- Oracle owner the SQL names); columns as the code reads them: c* text, n* number, d* date, p* binary.
CREATE TABLE zensatro.tblcompany (
    caddress1 varchar(4000),
    caddress2 varchar(4000),
    caddress3 varchar(4000),
    ccity varchar(4000),
    ccompanyname varchar(4000),
    ccompcd varchar(4000),
    cdpid varchar(4000),
    cemail varchar(4000),
    cfax varchar(4000),
    citpannumber varchar(4000),
    cpin varchar(4000),
    crocode varchar(4000),
    csebinumber varchar(4000),
    cstate varchar(4000),
    cstregnumber varchar(4000),
    ctelephone varchar(4000),
    cwebsite varchar(4000),
    dstregddate date,
    ndpid numeric,
    nfirmnumber numeric
);
CREATE TABLE zensatro.tblparameter (
    cacforjvimport varchar(4000),
    callbenid varchar(4000),
    cassigndummyfordpdetails varchar(4000),
    cautogenerateldcode varchar(4000),
    cautoupdatepath varchar(4000),
    cbackofficecdsl varchar(4000),
    cbackofficensdl varchar(4000),
    cbrokslabcheckermaker varchar(4000),
    ccliententrythruinward varchar(4000),
    ccompanyspecific varchar(4000),
    cconfirmmobile varchar(4000),
    cdefaultfirm varchar(4000),
    cdirectcdsl varchar(4000),
    cdirectnsdl varchar(4000),
    cemailmandatory varchar(4000),
    cfinancialyear varchar(4000),
    cfrankingbeforeverify varchar(4000),
    cftppath varchar(4000),
    cftppwd varchar(4000),
    cftpuserid varchar(4000),
    cgetldclientcode varchar(4000),
    chostname varchar(4000),
    cjvdetails varchar(4000),
    ckraposcode varchar(4000),
    cloginpassword varchar(4000),
    cloginuser varchar(4000),
    cmobilemandatory varchar(4000),
    cmultifirm varchar(4000),
    cnsdlposcode varchar(4000),
    cpancheckinginallldfirm varchar(4000),
    cpancheckinginldforucc varchar(4000),
    creflectbranchfamilyinmf varchar(4000),
    creflectcommonbrcode varchar(4000),
    csecuritydisclaimer varchar(4000),
    csponsorbankcode varchar(4000),
    cthirdpartydpcdslsoftware varchar(4000),
    cthirdpartydpnsdlsoftware varchar(4000),
    cthirdpartyldsoftware varchar(4000),
    ctransmitinldbyfirmname varchar(4000),
    cusernumberfornach varchar(4000),
    ndefaultposcode numeric,
    nexclddigit numeric,
    nfirmnumber numeric,
    nidletimeforreconnect numeric,
    nportnumber numeric
);
CREATE TABLE zensatro.tblmenu (
    ccansetquicklaunch varchar(4000),
    ccaptionprompt varchar(4000),
    ccompcd varchar(4000),
    ccontrolname varchar(4000),
    cmenulevel varchar(4000),
    coperator varchar(4000),
    crestrict varchar(4000),
    nmenuindex numeric,
    nmenuroleindex numeric,
    nparentindex numeric
);
CREATE TABLE zensatro.tbluserlevel (
    cbranchloginasho varchar(4000),
    cdesignation varchar(4000),
    cmobilenumber varchar(4000),
    coperator varchar(4000),
    cpassword varchar(4000),
    cunmaskdata varchar(4000),
    cuseremail varchar(4000),
    cuserlevel varchar(4000)
);
CREATE TABLE zensatro.tblutiuser (
    capproved varchar(4000),
    capprovedby varchar(4000),
    ccreatedby varchar(4000),
    cdepartment varchar(4000),
    cgroupid varchar(4000),
    cloginstatus varchar(4000),
    cpswdexpired varchar(4000),
    cuserbankid varchar(4000),
    cuserbranch varchar(4000),
    cuseremailid varchar(4000),
    cuserid varchar(4000),
    cuseridstatus varchar(4000),
    cuserlock varchar(4000),
    cusername varchar(4000),
    dapproveddate date,
    dcreateddate date,
    dlastlogin date
);
CREATE TABLE zensatro.tblutigroup (
    capproved varchar(4000),
    cgroupid varchar(4000),
    cgroupname varchar(4000),
    cmenurole varchar(4000),
    nmenuroleindex numeric
);
CREATE TABLE zensatro.tblprofile (
    cldcdslconnectstring varchar(4000),
    cldcdslpassword varchar(4000),
    cldcdslusername varchar(4000),
    cldconnectstring varchar(4000),
    cldndslusername varchar(4000),
    cldnsdlconnectstring varchar(4000),
    cldnsdlpassword varchar(4000),
    cldpassword varchar(4000),
    cldusername varchar(4000)
);
CREATE TABLE zensatro.tblcmroleslookup (
    crolecode varchar(4000),
    croledescription varchar(4000),
    croletype varchar(4000),
    nmenuindex numeric,
    nroleindex numeric
);
CREATE TABLE zensatro.softcontrol (
    defaultfirm varchar(4000),
    encryptedprofile varchar(4000),
    financialyear varchar(4000),
    singledatabase varchar(4000)
);
CREATE TABLE zensatro.tblccmieother (
    callowlogin varchar(4000),
    coperator varchar(4000),
    cowncode varchar(4000)
);
CREATE TABLE zensatro.tblccmiesubbranch (
    callowdplogin varchar(4000),
    cbranchcode varchar(4000),
    coperator varchar(4000)
);
CREATE TABLE zensatro.tblcommonbrmast (
    ccdslbranchcode varchar(4000),
    ccommonbranchcode varchar(4000),
    cfirmname varchar(4000),
    cldbranchcode varchar(4000),
    cldfirmcode varchar(4000),
    cnsdlbranchcode varchar(4000),
    cnsdldpid varchar(4000),
    ncdsldpid numeric
);
CREATE TABLE zensatro.tblccmlayout (
    cisdefault varchar(4000),
    coperator varchar(4000),
    creportlayout varchar(4000),
    creportname varchar(4000),
    nreportcode numeric
);
CREATE TABLE zensatro.tblwatermark (
    cfontname varchar(4000),
    plogofile bytea,
    pxmlfile bytea
);
CREATE TABLE zensatro.tblerrors (
    cemailid varchar(4000),
    cemailtext varchar(4000),
    dsenddate date
);
CREATE TABLE zensatro.tblactionaudit (
    ceventname varchar(4000),
    cloginuser varchar(4000),
    cmachineip varchar(4000),
    cmenupath varchar(4000),
    coptionname varchar(4000),
    cversionno varchar(4000),
    dtrandate date
);
CREATE TABLE zensatro.tblccmieuserbrok (
    callowbrok varchar(4000),
    callowdplogin varchar(4000),
    cbrokcode varchar(4000),
    cbrokstring varchar(4000),
    cfirmnumber varchar(4000),
    cldbranchcode varchar(4000),
    coperator varchar(4000)
);
CREATE TABLE zensatro.tblccmlic (
    plicense bytea
);
