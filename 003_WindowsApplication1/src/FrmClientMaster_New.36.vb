' Loads one depository-mode record from clientdpmodedt for the client number in
' mnpcommonclientnumber, joined to code-master, change-holder signing and upload-audit tables, and
' copies the first returned row into the NSDL detail controls, a few general-info controls and a
' status caption. ShowNSDLRecord prepares a lookup of Reject-type penny-drop codes, builds the
' SELECT text, may encrypt it, and fetches it into the shared field ltblnsdlbordr. An empty result
' resets four grids and stops. A filled one is copied field by field, then client details,
' signature image, nominees, guardians and other holders are loaded in that order.
Option Compare Text
Imports CCMService.Authentication
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraTab
Imports TORVEDOR
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Reads several members that the form must set before the call: mnpcommonclientnumber picks
    ''' the record, the KRA entity text on gfrmClientMaster picks deleted or live rows, Rateino
    ''' switches query encryption, lbltranskraedit decides which identity, contact and bank fields
    ''' are loaded, gaUserDetails(16) holds the account type, and cmnmntc enables the penny-drop
    ''' lookup. Errors are logged and never reach the caller, so a caller cannot tell from the
    ''' return whether the controls were filled.
    ''' </summary>
    Public Sub ShowNSDLRecord()
        Dim idtinfrows As Integer = 0
        Dim lstr As String = ""
        ' Stays empty here and is passed to FetchRecordTable unchanged as its fifth argument.
        Dim lstrdpentityname As String = ""
        Dim loCommon As New TORVEDOR.LDcommonFunctions
        ' The outer handler covers query building, the fetch and the follow-up loaders after the
        ' copy. The copy itself has its own inner handler, so a failure there logs and leaves
        ' before the follow-up loaders run, while a failure in a follow-up loader lands here.
        Try
            Dim lcfieldName As String = "pennydrorpdcode"
            ' The table argument carries its own WHERE clause, so the lookup is built only from
            ' PennyDropRpdMaster rows whose pennydroptype equals 'Reject'. The code field doubles
            ' as both display field and index field, and the index name is left empty.
            Dim lctablename As String = "PennyDropRpdMaster where pennydroptype='Reject'"
            Dim lcindexfield As String = "pennydrorpdcode"
            Dim lcindexName As String = ""
            ' Runs before the record is fetched, so the reject-code repository lookup is set up
            ' even when the later fetch returns nothing or fails.
            SetRepoGridLookupEdit(lcfieldName, lctablename, lcindexfield, lcindexName)

            ' The SELECT list is assembled one column per statement. The population code below
            ' reads every value by column name, so a column renamed or dropped here makes the
            ' matching Rows(0)("...") read throw. That exception goes to the inner Catch, which
            ' logs and leaves, so every control after the failing line keeps its old value.
            lstr = String.Empty
            lstr = lstr + "SELECT "
            lstr = lstr + "b.collsubcode,"
            lstr = lstr + "b.nsdldpentityname, "
            lstr = lstr + "b.nsdldpmstfax,"
            lstr = lstr + "b.nsdldpmstpin,"
            lstr = lstr + "b.nsdldpmsttelephone,"
            lstr = lstr + "b.nsdldpmstmobile,"
            lstr = lstr + "b.nsdldpmstemail,"
            lstr = lstr + "b.nsdlmobilefamflag,"
            lstr = lstr + "b.nsdlemailfamflag,"
            lstr = lstr + "b.nsdlautopledge,"
            lstr = lstr + "b.nsdlestatement,"
            lstr = lstr + "b.nsdlrecannlreport,"
            lstr = lstr + "b.nsdlposconf,"
            lstr = lstr + "b.nsdlshreceiveannualrpt,"
            lstr = lstr + "b.nsdlthreceiveannualrpt,"
            lstr = lstr + "b.nsdlsaral,"
            lstr = lstr + "b.nsdlproofaddsub,"
            lstr = lstr + "b.nsdlshemailfamflag,"
            lstr = lstr + "b.nsdlshmobilefamflag,"
            lstr = lstr + "b.nsdlthmobilefamflag,"
            lstr = lstr + "b.nsdlthemailfamflag,"
            lstr = lstr + "b.nsdlbankstatus,"
            lstr = lstr + "b.nsdlbankacnumber,"
            lstr = lstr + "b.nsdlbankname,"
            lstr = lstr + "b.nsdlbankaddress1,"
            lstr = lstr + "b.nsdlbankmicr,"
            lstr = lstr + "b.nsdlchargebkcode,"
            lstr = lstr + "b.nsdl2ndaltemailid,"
            lstr = lstr + "b.nsdl3rdaltemailid,"
            lstr = lstr + "b.nsdl2ndnomname,"
            lstr = lstr + "b.nsdl3rdnomname,"
            lstr = lstr + "b.nsdl2ndnomshareper,"
            lstr = lstr + "b.nsdl3rdnomshareper,"
            lstr = lstr + "b.nsdl2ndnomaadharid,"
            lstr = lstr + "b.nsdl3rdnomaadharid,"
            lstr = lstr + "b.nsdl1stnompan,"
            lstr = lstr + "b.nsdl2ndnompan,"
            lstr = lstr + "b.nsdl3rdnompan,"
            lstr = lstr + "b.nsdl2ndnomaddress1,"
            lstr = lstr + "b.nsdl2ndnomaddress2,"
            lstr = lstr + "b.nsdl2ndnomaddress3,"
            lstr = lstr + "b.nsdl2ndnomcity,"
            lstr = lstr + "b.nsdl2ndnompincode,"
            lstr = lstr + "b.nsdl3rdnomaddress1,"
            lstr = lstr + "b.nsdl3rdnomaddress2,"
            lstr = lstr + "b.nsdl3rdnomaddress3,"
            lstr = lstr + "b.nsdl3rdnomcity,"
            lstr = lstr + "b.nsdl3rdnompincode,"
            lstr = lstr + "b.nsdl1stnommobileno,"
            lstr = lstr + "b.nsdl1stnomtelno,"
            lstr = lstr + "b.nsdl1stnomemailid,"
            lstr = lstr + "b.nsdl2ndnommobileno,"
            lstr = lstr + "b.nsdl2ndnomtelno,"
            lstr = lstr + "b.nsdl2ndnomemailid,"
            lstr = lstr + "b.nsdl3rdnommobileno,"
            lstr = lstr + "b.nsdl3rdnomtelno,"
            lstr = lstr + "b.nsdl3rdnomemailid,"
            lstr = lstr + "b.nsdl2ndguardianname,"
            lstr = lstr + "b.nsdl3rdguardianname,"
            lstr = lstr + "b.nsdl2ndguardianaddress1,"
            lstr = lstr + "b.nsdl2ndguardianaddress2,"
            lstr = lstr + "b.nsdl2ndguardianaddress3,"
            lstr = lstr + "b.nsdl2ndguardiancity,"
            lstr = lstr + "b.nsdl2ndguardianpincode,"
            lstr = lstr + "b.nsdl3rdguardianaddress1,"
            lstr = lstr + "b.nsdl3rdguardianaddress2,"
            lstr = lstr + "b.nsdl3rdguardianaddress3,"
            lstr = lstr + "b.nsdl3rdguardiancity,"
            lstr = lstr + "b.nsdl3rdguardianpincode,"
            lstr = lstr + "b.nsdl1stguardianmobileno,"
            lstr = lstr + "b.nsdl1stguardiantelno,"
            lstr = lstr + "b.nsdl1stguardianemailid,"
            lstr = lstr + "b.nsdl2ndguardianmobileno,"
            lstr = lstr + "b.nsdl2ndguardiantelno,"
            lstr = lstr + "b.nsdl2ndguardianemailid,"
            lstr = lstr + "b.nsdl3rdguardianmobileno,"
            lstr = lstr + "b.nsdl3rdguardiantelno,"
            lstr = lstr + "b.nsdl3rdguardianemailid,"
            lstr = lstr + "b.nsdlcustodialflag,"
            lstr = lstr + "b.nsdlflagforshareper,"
            lstr = lstr + "b.nsdl2rdnmgursameas1st,"
            lstr = lstr + "b.nsdl3rdnmgursameas1st,"
            lstr = lstr + "b.nsdl2ndminornomdob,"
            lstr = lstr + "b.nsdl3rdminornomdob,"
            lstr = lstr + "b.nsdlfreezeacremark,"
            lstr = lstr + "b.nsdlservicebranch,"
            lstr = lstr + "b.nsdlfreezeac,"
            lstr = lstr + "b.nsdl1stnomrelid,"
            lstr = lstr + "b.nsdl2ndnomrelid,"
            lstr = lstr + "b.nsdl3rdnomrelid,"
            lstr = lstr + "b.nsdl1stguarrelid,"
            lstr = lstr + "b.nsdl2ndguarrelid,"
            lstr = lstr + "b.nsdl3rdguarrelid,"
            lstr = lstr + "b.nsdl1stguarpan,"
            lstr = lstr + "b.nsdl2ndguarpan,"
            lstr = lstr + "b.nsdl3rdguarpan,"
            lstr = lstr + "b.nsdlupid,"
            lstr = lstr + "b.nsdl1stnomvid,"
            lstr = lstr + "b.nsdl2ndnomvid,"
            lstr = lstr + "b.nsdl3rdnomvid,"
            lstr = lstr + "b.nsdl1stdrivinglicence,"
            lstr = lstr + "b.nsdl1stpassportoci,"
            lstr = lstr + "b.nsdl2nddrivinglicence,"
            lstr = lstr + "b.nsdl2ndpassportoci,"
            lstr = lstr + "b.nsdl3rddrivinglicence,"
            lstr = lstr + "b.nsdl3rdpassportoci,"
            lstr = lstr + "b.nsdlgstnumber,"
            lstr = lstr + "b.nsdlnominorflag,"
            lstr = lstr + "b.nsdlshauthoflag,"
            lstr = lstr + "b.nsdlthauthoflag,"
            lstr = lstr + "b.nsdlbsdaflag,"
            lstr = lstr + "b.nsdlregssflag,"
            lstr = lstr + "b.nsdlinstructionflag,"
            lstr = lstr + "b.nsdlsmsflag,"
            lstr = lstr + "b.nsdlnomineeminor,"
            lstr = lstr + "b.nsdlauthoflag,"
            lstr = lstr + "b.nsdlcommodityflag,"
            lstr = lstr + "b.nsdlshsmsflag,"
            lstr = lstr + "b.nsdlthsmsflag,"
            lstr = lstr + "b.nsdlpoaflag,"
            lstr = lstr + "b.nsdlifsccode,"
            lstr = lstr + "b.nsdlbankpin,"
            lstr = lstr + "b.nsdl1stnompan,"
            lstr = lstr + "b.nsdlshname,"
            lstr = lstr + "b.nsdlshmapin,"
            lstr = lstr + "b.nsdlshmobile,"
            lstr = lstr + "b.nsdlshemail,"
            lstr = lstr + "b.nsdlshfatherhusband,"
            lstr = lstr + "b.nsdlshpan,"
            lstr = lstr + "b.nsdlnmguardianpin,"
            lstr = lstr + "b.nsdlthname,"
            lstr = lstr + "b.nsdlthemail,"
            lstr = lstr + "b.nsdlthmobile,"
            lstr = lstr + "b.nsdlthfatherhusband,"
            lstr = lstr + "b.nsdlthpan,"
            lstr = lstr + "b.nsdlforeignaddress1,"
            lstr = lstr + "b.nsdlforeignaddress2,"
            lstr = lstr + "b.nsdlforeignaddress3,"
            lstr = lstr + "b.nsdlforeigncity,"
            lstr = lstr + "b.nsdlforeignpin,"
            lstr = lstr + "b.nsdlforeignphone,"
            lstr = lstr + "b.nsdlothersholdstatus,"
            lstr = lstr + "b.nsdlthnoofauthsign,"
            lstr = lstr + "b.nsdlitdeductionstatus,"
            lstr = lstr + "b.nsdlsebiregno,"
            lstr = lstr + "b.nsdlinterestrate,"
            lstr = lstr + "b.nsdlnoofgraceperiod,"
            lstr = lstr + "b.nsdlfaxnumbershares,"
            lstr = lstr + "b.nsdlaltemailid,"
            ' dpid is read from the base table without the nsdl prefix, and it is the value shown
            ' in the DP id box; nsdldpid further down is a separate column.
            lstr = lstr + "b.dpid,"
            lstr = lstr + "b.nsdlacopeningdt,"
            lstr = lstr + "b.nsdlcategory,"
            lstr = lstr + "b.nsdlcategorytype,"
            lstr = lstr + "b.nsdlcategorysubtype,"
            lstr = lstr + "b.nsdlfintranftold,"
            lstr = lstr + "b.nsdloccupation,"
            lstr = lstr + "b.nsdlomitbill,"
            lstr = lstr + "b.nsdlomitholdstmt,"
            lstr = lstr + "b.nsdlomittranstmt,"
            lstr = lstr + "b.nsdlspeedesmartcarduser,"
            lstr = lstr + "b.nsdlspeedeuserpsw,"
            lstr = lstr + "b.nsdlspeedeactivationdt,"
            lstr = lstr + "b.nsdlbillingfrequency,"
            lstr = lstr + "b.nsdlcountry,"
            ' This is the only column taken from alias c. The result column named nsdlbankactype
            ' therefore holds the code-master description, not the account-type code stored in b,
            ' which is used only in the join. When no code-master row matches, the value is null
            ' and the bank account type lookup receives an empty string.
            lstr = lstr + "c.nsdlbankactype,"
            lstr = lstr + "b.nsdlgroupcode,"
            lstr = lstr + "b.nsdlforeigncountry,"
            lstr = lstr + "b.nsdlforeignstate,"
            lstr = lstr + "b.nsdlstate,"
            ' Comes from alias d, the code-master row matched on the other-holding code, so it is
            ' null when b.nsdlothersholdcode has no match.
            lstr = lstr + "d.nsdltypeofacholdb,"
            lstr = lstr + "b.nsdlchangereason,"
            lstr = lstr + "b.nsdlshnoofauthsign,"
            lstr = lstr + "b.nsdlbranch,"
            lstr = lstr + "b.nsdlmapinid,"
            lstr = lstr + "b.nsdlothersholdcode,"
            lstr = lstr + "b.nsdlbpid,"
            lstr = lstr + "b.nsdlpan,"
            lstr = lstr + "b.nsdlrbirefno,"
            lstr = lstr + "b.nsdlboid,"
            lstr = lstr + "b.nsdldprefno,"
            lstr = lstr + "b.nsdlbooppdt,"
            lstr = lstr + "b.nsdlsubcode1,"
            lstr = lstr + "b.nsdlcitycode,"
            lstr = lstr + "b.nsdlidentitytype,"
            lstr = lstr + "b.nsdlincome,"
            lstr = lstr + "b.nsdlnmguardianname,"
            lstr = lstr + "b.nmguardianrefno,"
            lstr = lstr + "b.nmguardianpanexmp,"
            lstr = lstr + "b.nsdlthnoofauthsign,"
            lstr = lstr + "b.nsdl2ndnomPANExmp,"
            lstr = lstr + "b.nsdl2ndnomGuarPANExmp,"
            lstr = lstr + "b.nsdl3rdnomPANExmp,"
            lstr = lstr + "b.nsdl3rdnomGuarPANExmp,"
            lstr = lstr + "b.nsdlothsholdmoprflag,"
            lstr = lstr + "b.nsdlfamily,"
            lstr = lstr + "b.nsdlsubcode2,"
            lstr = lstr + "b.nsdlsubcode3,"
            lstr = lstr + "b.nsdlshdob,"
            lstr = lstr + "b.nsdlthdob,"
            lstr = lstr + "b.nsdlshaddr1,"
            lstr = lstr + "b.nsdlshaddr2,"
            lstr = lstr + "b.nsdlshaddr3,"
            lstr = lstr + "b.nsdlshcity,"
            lstr = lstr + "b.nsdlshpin,"
            lstr = lstr + "b.nsdlthaddr1,"
            lstr = lstr + "b.nsdlthaddr2,"
            lstr = lstr + "b.nsdlthaddr3,"
            lstr = lstr + "b.nsdlthcity,"
            lstr = lstr + "b.nsdlthpin,"
            lstr = lstr + "b.nsdlminorind,"
            lstr = lstr + "b.nsdlHUFName,"
            lstr = lstr + "b.nsdlHUFKartaName,"
            lstr = lstr + "b.nsdlHUFPAN,"
            lstr = lstr + "b.nsdlkarta1stName,"
            lstr = lstr + "b.nsdlkarta1stFatherName,"
            lstr = lstr + "b.nsdlkarta1stGender,"
            lstr = lstr + "b.nsdlkarta1stDOB,"
            lstr = lstr + "b.nsdlkarta1stPAN,"
            lstr = lstr + "b.nsdlkarta1stAadharNumber,"
            lstr = lstr + "b.nsdlNameProofType,"
            lstr = lstr + "b.nsdlHuf1stAuth,"
            lstr = lstr + "b.nsdlPMSallowedFlag,"
            lstr = lstr + "b.nsdlNSDLWhatsappflag,"
            lstr = lstr + "b.nsdlPMSRegNo,"
            lstr = lstr + "b.nsdlNSDLNomineeStatement,"
            lstr = lstr + "b.nsdlReasonBSDAMOD,"
            lstr = lstr + "b.nsdlConsentdateBSDAoptout,"
            lstr = lstr + "b.nsdl1stNomRelationship,"
            lstr = lstr + "b.nsdl2ndNomRelationship,"
            lstr = lstr + "b.nsdl3rdNomRelationship,"
            lstr = lstr + "b.nsdlReasonDelayInProcClosureReq,"
            lstr = lstr + "b.nsdlLabelIdentifier1,"
            lstr = lstr + "b.nsdlLabelIdentifier2,"
            lstr = lstr + "b.nsdlLabelIdentifier3,"
            lstr = lstr + "b.nsdlLabelIdentifier4,"
            lstr = lstr + "b.nsdlLabelIdentifier5,"
            lstr = lstr + "b.nsdlLabelIdentifier6,"
            lstr = lstr + "b.nsdlLabelIdentifier7,"
            lstr = lstr + "b.nsdlLabelIdentifier8,"
            lstr = lstr + "b.nsdlLabelIdentifier9,"
            lstr = lstr + "b.nsdlLabelIdentifier10,"
            lstr = lstr + "b.nsdlLabelIdentifier11,"
            lstr = lstr + "b.nsdlLabelIdentifier12,"
            lstr = lstr + "b.nsdlLabelIdentifier13,"
            lstr = lstr + "b.nsdlLabelIdentifier14,"
            lstr = lstr + "b.nsdlLabelIdentifier15,"
            lstr = lstr + "b.nsdlLabelIdentifier16,"
            lstr = lstr + "b.nsdlLabelIdentifier17,"
            lstr = lstr + "b.nsdlLabelIdentifier18,"
            lstr = lstr + "b.nsdlLabelIdentifier19,"
            lstr = lstr + "b.nsdlLabelIdentifier20,"
            lstr = lstr + "b.nsdlLabelIdentifier21,"
            lstr = lstr + "b.nsdlLabelIdentifier22,"
            lstr = lstr + "b.nsdlLabelIdentifier23,"
            lstr = lstr + "b.nsdlLabelIdentifier24,"
            lstr = lstr + "b.nsdlLabelIdentifier25,"
            lstr = lstr + "b.nsdlLabelIdentifier26,"
            lstr = lstr + "b.nsdlLabelIdentifier27,"
            lstr = lstr + "b.nsdlLabelIdentifier28,"
            lstr = lstr + "b.nsdlLabelIdentifier29,"
            lstr = lstr + "b.nsdlLabelIdentifier30,"
            lstr = lstr + "b.nsdlLabelIdentifier31,"
            lstr = lstr + "b.nsdlLabelIdentifier32,"
            lstr = lstr + "b.nsdlLabelIdentifier33,"
            lstr = lstr + "b.nsdlLabelIdentifier34,"
            lstr = lstr + "b.nsdlLabelIdentifier35,"
            lstr = lstr + "b.nsdlLabelIdentifier36,"
            lstr = lstr + "b.nsdlLabelIdentifier37,"
            lstr = lstr + "b.nsdlLabelIdentifier38,"
            lstr = lstr + "b.nsdlLabelIdentifier39,"
            lstr = lstr + "b.nsdlLabelIdentifier40,"
            lstr = lstr + "b.nsdlnomno,"
            lstr = lstr + "b.nsdlIncapDateFrom,"
            lstr = lstr + "b.nsdlIncapDateTo,"
            lstr = lstr + "b.nsdlAblimForIncap,"
            lstr = lstr + "b.nsdlPerlimForIncap,"
            lstr = lstr + "b.nsdlUtiablimForIncap,"
            lstr = lstr + "b.nsdlBalablimForIncap,"
            lstr = lstr + "b.nsdl1stnomincapind,"
            lstr = lstr + "b.nsdl2ndnomincapind,"
            lstr = lstr + "b.nsdl3rdnomincapind,"
            lstr = lstr + "b.nsdlbankbranch,"
            ' Also from alias d. Both d columns come from the same joined row, so they are either
            ' both filled or both null.
            lstr = lstr + "d.nsdlholdtype,"
            lstr = lstr + "b.nsdlbankname,"
            lstr = lstr + "b.nsdlbankcity,"
            lstr = lstr + "b.nsdlbankcountry,"
            lstr = lstr + "b.nsdlbankstatusdt,"
            lstr = lstr + "b.nsdlintroname,"
            lstr = lstr + "b.nsdlJointHolder1PanAadhar,"
            lstr = lstr + "b.nsdlJointHolder2PanAadhar,"
            lstr = lstr + "b.nsdlJointHolder3PanAadhar,"
            lstr = lstr + "b.nsdlNSDLNomineeStatement,"
            lstr = lstr + "b.nsdlReasonBSDAMOD,"
            lstr = lstr + "b.nsdlttlaccountstatus,"
            lstr = lstr + "b.nsdldpid,"
            lstr = lstr + "b.nsdlboname,"
            lstr = lstr + "b.nsdlbochangereasondesc,"
            lstr = lstr + "b.nsdlcdslldcode,"
            lstr = lstr + "b.nsdlshchangereason,"
            lstr = lstr + "b.nsdlthchangereason,"
            lstr = lstr + "b.nsdlbochangereason,"
            lstr = lstr + "b.nsdlentity,"
            lstr = lstr + "b.nsdl1stnomRelId,"
            lstr = lstr + "b.nsdl2ndnomRelId,"
            lstr = lstr + "b.nsdl3rdnomRelId,"
            lstr = lstr + "b.nsdl1stnomname,"
            lstr = lstr + "b.nsdl1stnomaddress1,"
            lstr = lstr + "b.nsdl1stnomaddress2,"
            lstr = lstr + "b.nsdl1stnomaddress3,"
            lstr = lstr + "b.nsdl1stnomcity,"
            lstr = lstr + "b.nsdl1stnompincode,"
            lstr = lstr + "b.nsdl1stguarname,"
            lstr = lstr + "b.nsdl1stguaraddress1,"
            lstr = lstr + "b.nsdl1stguaraddress2,"
            lstr = lstr + "b.nsdl1stguaraddress3,"
            lstr = lstr + "b.nsdl1stguarcity,"
            lstr = lstr + "b.nsdl1stguarpincode,"
            lstr = lstr + "b.nsdlPennyDropflag,"
            lstr = lstr + "b.nsdlPennyDropdate,"
            lstr = lstr + "b.nsdlPennyDropName,"
            lstr = lstr + "b.nsdlPennyDropsurname,"
            lstr = lstr + "b.Nsdlverification,"
            lstr = lstr + "b.NSDLnonkycreson,"
            lstr = lstr + "b.nsdlNofofcoparceners,"
            lstr = lstr + "b.nsdldateofformation,"
            lstr = lstr + "b.nsdlancestralflag,"
            lstr = lstr + "b.nsdlkartaname,"
            lstr = lstr + "b.nsdlkartafathersname,"
            lstr = lstr + "b.nsdlkartagender,"
            lstr = lstr + "b.nsdlkartadob,"
            lstr = lstr + "b.nsdlkartapan,"
            lstr = lstr + "b.nsdlkartaadharno,"
            lstr = lstr + "b.nsdlhufchangenamereason,"
            lstr = lstr + "b.nsdlshverification,"
            lstr = lstr + "b.nsdlshnonkycreason,"
            lstr = lstr + "b.nsdlthverification,"
            lstr = lstr + "b.nsdlthnonkycreason,"
            lstr = lstr + "b.nsdlgsecidt,"
            lstr = lstr + "b.nsdlkartavid,"
            lstr = lstr + "b.nsdlannualincome,"
            lstr = lstr + "b.nsdl2ndguardianname2ndsignatory,"
            lstr = lstr + "b.nsdl2ndguardianaddress12ndsig,"
            lstr = lstr + "b.nsdl2ndguardianaddress22ndsig,"
            lstr = lstr + "b.nsdl2ndguardianaddress32ndsig,"
            lstr = lstr + "b.nsdl2ndguardiancity2ndsig,"
            lstr = lstr + "b.nsdl2ndguardianpincode2ndsig,"
            lstr = lstr + "b.nsdl2ndguardianmobileno2ndsig,"
            lstr = lstr + "b.nsdl2ndguardiantelno2ndsig,"
            lstr = lstr + "b.nsdl2ndguardianemailid2ndsig,"
            lstr = lstr + "b.nsdlPANofnom1,"
            lstr = lstr + "b.nsdlPANofnom2,"
            lstr = lstr + "b.nsdlPANofnom3,"
            lstr = lstr + "b.nsdldematgateway,"
            lstr = lstr + "b.nsdlisdcode,"
            lstr = lstr + "b.nsdlLeiNumber,"
            lstr = lstr + "b.nsdlshisdcode,"
            lstr = lstr + "b.nsdlshpanflag,"
            lstr = lstr + "b.dshjoint1PAN,"
            lstr = lstr + "b.dshjoint2PAN,"
            lstr = lstr + "b.dshjoint3PAN,"
            lstr = lstr + "b.nsdlthisdcode,"
            lstr = lstr + "b.nsdlthpanflag,"
            lstr = lstr + "b.dnthjoint1PAN,"
            lstr = lstr + "b.dnthjoint2PAN,"
            lstr = lstr + "b.dnthjoint3PAN,"
            lstr = lstr + "b.nsdlmodeofoperation,"
            lstr = lstr + "b.nsdlcommunication,"
            lstr = lstr + "b.nsdlPMSflag,"
            lstr = lstr + "b.nsdlinstaflag,"
            lstr = lstr + "b.nsdlPMSRegNo,"
            lstr = lstr + "b.nsdlNomineeStatement,"
            lstr = lstr + "b.nsdlReasonBSDA,"
            lstr = lstr + "b.nsdlConsentdateBSDAoptout,"
            lstr = lstr + "b.nsdl1stnomRelationship,"
            lstr = lstr + "b.nsdl2ndnomRelationship,"
            lstr = lstr + "b.nsdl3rdnomRelationship,"
            lstr = lstr + "b.nsdlReasonDelayInProcClosureReq,"
            lstr = lstr + "b.nsdlEntityCategory,"
            lstr = lstr + "b.nsdlApprcheckFlg,"
            lstr = lstr + "b.nsdlConsentModeBSDA,"
            lstr = lstr + "b.nsdlSpecialPurposeflag,"
            lstr = lstr + "b.nsdlCheckCutoffdate,"
            ' The audit timestamp from alias f is turned into text inside the query and aliased
            ' nsdlupl_log_dttm. Because f is a left join keyed only on client code and DP mode
            ' code, several audit rows for the same record produce several result rows, and only
            ' the first is read below.
            lstr = lstr + "b.nsdlUploaded,to_char(f.nsdlupl_log_dttm) as nsdlupl_log_dttm,"
            lstr = lstr + "b.nsdlUploadedcheckflg,"
            lstr = lstr + "b.nsdlUploadedudflg,"
            lstr = lstr + "b.nsdlUploadedrecno,"
            lstr = lstr + "b.nsdlBackOfficeCode, "
            lstr = lstr + "b.nsdlOtherHolderid, "
            lstr = lstr + "b.nsdl1stnomgaurdiandob, "
            lstr = lstr + "b.nsdl2ndnomgaurdiandob, "
            lstr = lstr + "b.nsdl3rdnomgaurdiandob, "
            lstr = lstr + "b.NsdlNonuploadedReson,"
            lstr = lstr + "b.nsdlOANoOfNFOUnits,"
            lstr = lstr + "b.nsdlOANoOfFungibleunits,"
            lstr = lstr + "b.nsdlOAUnclaimedBalanceUnits,"
            lstr = lstr + "b.nsdlOABalanceUnits,"
            lstr = lstr + "b.NsdlShNonuploadedReson,"
            lstr = lstr + "b.NsdlThNonuploadedReson,"
            lstr = lstr + "b.nsdlOAStandbyInstruction,"
            lstr = lstr + "b.nsdlOAStandbyInstruction1,"
            lstr = lstr + "b.nsdlOAStandbyInstruction2,"
            lstr = lstr + "b.nsdlDepositoryCheckCutoffdate,"
            lstr = lstr + "b.nsdldepositoryuploaded,"
            lstr = lstr + "b.nsdl1stnomdrivinglic, "
            lstr = lstr + "b.nsdlNsdlHolderInception,"
            lstr = lstr + "b.nsdlNoOfHolder,"
            lstr = lstr + "b.nsdl2ndNomdrivinglic, "
            lstr = lstr + "b.nsdl3rdnomdrivinglic,"
            lstr = lstr + "b.nsdl1stnompassportoci,"
            lstr = lstr + "b.nsdl2ndnompassportoci,"
            lstr = lstr + "b.nsdl3rdnompassportoci,"
            lstr = lstr + "b.drecnonkycdt,"
            lstr = lstr + "b.nsdlNoReasonCode, "
            lstr = lstr + "b.nsdlNoReasonName, "
            lstr = lstr + "b.nsdlNRIDBONo, "
            lstr = lstr + "b.nsdlDeletedFlag, "
            lstr = lstr + "b.nsdlLockinFlag, "
            lstr = lstr + "b.nsdlHrNo, "
            lstr = lstr + "b.nsdlLockinType, "
            lstr = lstr + "b.nsdlLockinReason, "
            lstr = lstr + "b.nsdlfolderno, "
            lstr = lstr + "b.ndcSendFileFlag,"
            lstr = lstr + "b.dcVerificationFlag,"
            ' The last column has no trailing comma because the FROM clause follows. A column
            ' added after it needs a comma appended here, or the statement will not parse.
            lstr = lstr + "b.dcNonKycFlag"

            ' Left joins keep the clientdpmodedt row even when no code-master, signing or audit
            ' row matches; the joined columns are then null and read as empty strings through
            ' ToString.
            lstr = lstr + " FROM clientdpmodedt b left join DpCommonCodeMaster c "
            lstr = lstr + " on b.nsdlbankactype=c.nsdlbankactypecode "
            ' A code-master row is skipped only when both its code and its description read NA in
            ' any letter case. Code 'na' with description 'NA' gives false on both sides and is
            ' excluded. Code 'NA' with description 'Not Applicable' passes the second test and
            ' joins.
            lstr = lstr + " and (upper(c.nsdlbankactypecode) <> 'NA' or upper(c.nsdlbankactype) <> 'NA') "
            lstr = lstr + " Left join DpCommonCodeMaster d on b.nsdlothersholdcode=d.nsdlholdtypecode "
            ' Uses the same NA rule as the bank join, applied to the holding-type code and
            ' description.
            lstr = lstr + " and (upper(d.nsdlholdTypecode)<>'NA' or upper(d.nsdlholdtype) <> 'NA') "
            ' COALESCE maps nulls to '00' on both sides. A null second-holder change reason
            ' therefore matches signing rows whose reason code is null or '00', and a reason '01'
            ' matches only '01'. Only CHANGEHOLDER instructions qualify.
            lstr = lstr + " left join NSDL_CHOsignfileentry e on COALESCE(b.nsdlshchangereason, '00') = COALESCE(e.nsdlreasoncode, '00') "
            lstr = lstr + " and e.signinstruction ='CHANGEHOLDER'  "
            lstr = lstr + " Left join ClientUplAuditTrail f on  "
            ' Matches audit rows on both the client code and the DP mode code of the base row, so
            ' audit entries for another mode of the same client are not joined.
            lstr = lstr + " b.clientcode=f.nsdlclientcode and b.dpmodecode = f.nsdldpmcode "
            lstr = lstr + " where "
            ' The client number is inserted as literal text with no quotes, so the column is
            ' compared to it as a bare value.
            lstr = lstr + " b.dpmodecode=" & mnpcommonclientnumber & " "
            ' Under Option Compare Text, a KRA entity text of 'deleted' or 'DELETED' also selects
            ' only rows flagged Y. Any other text selects rows flagged N, so a row whose flag is
            ' neither Y nor N is never returned.
            If gfrmClientMaster.loUsrKRADetails.ctxtfhkraentity.Text = "Deleted" Then
                lstr = lstr + " and b.nsdlDeletedFlag='Y' "
            Else
                lstr = lstr + " and b.nsdlDeletedFlag='N' "
            End If
            ' When Rateino is 1, the query gets an extra condition and is encrypted before the
            ' fetch. For any other value, plain SQL is sent.
            If Rateino = 1 Then
                ' Rnd returns a Single from 0 up to but not including 1. It is stored in the
                ' shared field sid and appended as the rand_val value.
                sid = Rnd()
                lstr = lstr + " and rand_val='" & sid
                ' The query is logged at debug level before encryption, so the log holds the
                ' readable statement, prefixed Q1.
                Logger.WriteLog(LogCategory.Debug, "Q1:" & lstr)
                ' From here on lstr holds whatever EncryptSql returns for the fixed second
                ' argument, not SQL text. FetchRecordTable receives the same Rateino flag along
                ' with it.
                lstr = CommonCryptoEngine.EncryptSql(lstr, "54")
            End If

            ' The result goes into the form-level field ltblnsdlbordr, shared with other members
            ' of the class, and not into a local.
            ltblnsdlbordr = FetchRecordTable(lstr, gcDataSource, gcDataUser, gaDataParams(0), lstrdpentityname, Rateino)
            ' Both names refer to the same DataTable object, so the Dispose further down affects
            ' both. Most reads use the local name, and two of them use the field.
            Dim ltblnsdldpmodedt As DataTable = ltblnsdlbordr
            ' When the fetch returns Nothing, the whole block is skipped. No grids are reset and
            ' no follow-up loaders run, so the controls keep what they showed before.
            If ltblnsdlbordr IsNot Nothing Then
                ' Only row 0 is ever read. Extra rows produced by the joins are ignored.
                If ltblnsdldpmodedt.Rows.Count > 0 Then
                    ' Any exception while copying, such as a missing column or a value that cannot
                    ' be converted to a date, ends in the inner Catch below.
                    Try
                        ' In KRA edit mode, the primary name, reference number, DP id, contact
                        ' details and first address lines are left as they are instead of being
                        ' overwritten from the stored record.
                        If Not lbltranskraedit Then
                            loUsrNSDLDetails.ctxtnsdlprimaryname.Text = ltblnsdldpmodedt.Rows(0)("nsdldpentityname").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdldprefno.Text = ltblnsdldpmodedt.Rows(0)("nsdldprefno").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdldpid.Text = ltblnsdldpmodedt.Rows(0)("dpid").ToString.Trim
                            ' The father/husband name box is filled from the nsdlincome column.
                            loUsrNSDLDetails.ctxtnsdlfatherhusbandname.Text = ltblnsdldpmodedt.Rows(0)("nsdlincome").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlpin.Text = ltblnsdldpmodedt.Rows(0)("nsdldpmstpin").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdltelephone.Text = ltblnsdldpmodedt.Rows(0)("nsdldpmsttelephone").ToString.Trim
                            ' For encrypted fields, the control's AccessibleDescription receives
                            ' the stored value exactly as read, trimmed, and Text receives what
                            ' decryptInput returns for the given kind, here MOBILE. The same
                            ' two-step pattern is used for every mobile, email and PAN field
                            ' below.
                            loUsrNSDLDetails.ctxtnsdlmobile.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdldpmstmobile").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlmobile.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdldpmstmobile").ToString.Trim)
                            loUsrNSDLDetails.ctxtnsdlemail.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdldpmstemail").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlemail.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdldpmstemail").ToString.Trim)
                            loUsrNSDLDetails.ctxtnsdlfax.Text = ltblnsdldpmodedt.Rows(0)("nsdldpmstfax").ToString.Trim
                            ' The short name takes the same column as the primary name two fields
                            ' above, so both boxes start identical.
                            loUsrNSDLDetails.ctxtnsdlshortname.Text = ltblnsdldpmodedt.Rows(0)("nsdldpentityname").ToString.Trim
                            ' The first address lines and city are read from the foreign-address
                            ' columns. The same four columns also fill the foreign-address boxes
                            ' further down, outside the KRA-edit condition.
                            loUsrNSDLDetails.ctxtnsdladdress1.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignaddress1").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdladdress2.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignaddress2").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdladdress3.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignaddress3").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlcity.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeigncity").ToString.Trim
                        End If
                        ' Everything from here onward is loaded whether or not lbltranskraedit is
                        ' set, apart from the account-type branch rule and the bank block guarded
                        ' further down.
                        loUsrNSDLDetails.ctxtnsdlchangereason.Text = ltblnsdldpmodedt.Rows(0)("nsdlchangereason").ToString.Trim
                        loUsrNSDLDetails.txtReasonDesc.Text = ltblnsdldpmodedt.Rows(0)("nsdlbochangereasondesc").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlbpid.Text = ltblnsdldpmodedt.Rows(0)("nsdlbpid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlmapinid.Text = ltblnsdldpmodedt.Rows(0)("nsdlmapinid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshnoofauthsign.Text = ltblnsdldpmodedt.Rows(0)("nsdlshnoofauthsign").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlbankaddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlbankaddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlbankcity.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankcity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlbankpin.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankpin").ToString.Trim


                        ' Second-holder fields: name, IFSC, MAPIN, mobile, father/husband name,
                        ' PAN and number of signatories. Mobile and PAN use the raw-plus-decrypted
                        ' pattern.
                        loUsrNSDLDetails.ctxtnsdlshname.Text = ltblnsdldpmodedt.Rows(0)("nsdlshname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlifsccode.Text = ltblnsdldpmodedt.Rows(0)("nsdlifsccode").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshmapin.Text = ltblnsdldpmodedt.Rows(0)("nsdlshmapin").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshmobile.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlshmobile").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshmobile.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdlshmobile").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdlshfatherhusband.Text = ltblnsdldpmodedt.Rows(0)("nsdlshfatherhusband").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshpan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlshpan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshpan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdlshpan").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdlshnoofauthsign.Text = ltblnsdldpmodedt.Rows(0)("nsdlshnoofauthsign").ToString.Trim
                        ' Guardian fields come from single nmguardian columns rather than the
                        ' numbered guardian columns used for the 2nd and 3rd nominee guardians.
                        loUsrNSDLDetails.ctxtnsdlnmguardianname.Text = ltblnsdldpmodedt.Rows(0)("nsdlnmguardianname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnmguardianaddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdlnmguardianaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnmguardianaddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdlnmguardianaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnmguardianaddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdlnmguardianaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnmguardiancity.Text = ltblnsdldpmodedt.Rows(0)("nsdlnmguardiancity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnmguardianpin.Text = ltblnsdldpmodedt.Rows(0)("nsdlnmguardianpin").ToString.Trim
                        ' Third-holder name, then the third holder's email, mobile and PAN through
                        ' the same raw-plus-decrypted pattern.
                        loUsrNSDLDetails.ctxtnsdlthname.Text = ltblnsdldpmodedt.Rows(0)("nsdlthname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshemail.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlshemail").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshemail.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdlshemail").ToString.Trim)

                        loUsrNSDLDetails.ctxtnsdlthemail.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlthemail").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthemail.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdlthemail").ToString.Trim)

                        loUsrNSDLDetails.ctxtnsdlthmobile.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlthmobile").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthmobile.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdlthmobile").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdlthfatherhusband.Text = ltblnsdldpmodedt.Rows(0)("nsdlthfatherhusband").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthpan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlthpan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthpan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdlthpan").ToString.Trim)
                        ' First-nominee name and address come from nsdlnominee columns. The 2nd
                        ' and 3rd nominees use numbered columns further down.
                        loUsrNSDLDetails.ctxtnsdlnomineename.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomineename").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnomineeaddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomineeaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnomineeaddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomineeaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnomineeaddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomineeaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnomineecity.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomineecity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnomineepin.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomineepin").ToString.Trim


                        loUsrNSDLDetails.ctxtnsdlforeignaddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlforeignaddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlforeignaddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlforeigncity.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeigncity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlforeignpin.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignpin").ToString.Trim
                        ' The foreign fax box is filled from nsdlfaxnumbershares, not from a
                        ' foreign-fax column.
                        loUsrNSDLDetails.ctxtnsdlforeignfax.Text = ltblnsdldpmodedt.Rows(0)("nsdlfaxnumbershares").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlforeignphone.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignphone").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlgroupcode.Text = ltblnsdldpmodedt.Rows(0)("nsdlgroupcode").ToString.Trim
                        ' Lookup editors get the same trimmed string in both EditValue and Text.
                        ' The order of the two assignments varies between editors in this method.
                        loUsrNSDLDetails.lensdlforeignstate.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlforeignstate").ToString.Trim
                        loUsrNSDLDetails.lensdlforeignstate.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeignstate").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlotherdetstatus.Text = ltblnsdldpmodedt.Rows(0)("nsdlothersholdstatus").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlrbirefno.Text = ltblnsdldpmodedt.Rows(0)("nsdlrbirefno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthnoofauthsign.Text = ltblnsdldpmodedt.Rows(0)("nsdlthnoofauthsign").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlitdeductionstatus.Text = ltblnsdldpmodedt.Rows(0)("nsdlitdeductionstatus").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlsebiregno.Text = ltblnsdldpmodedt.Rows(0)("nsdlsebiregno").ToString.Trim
                        ' These three numeric boxes use ToString without Trim, so surrounding
                        ' spaces in the stored value stay. A null value shows as an empty box.
                        loUsrNSDLDetails.ntxtnsdladvanceamt.Text = ltblnsdldpmodedt.Rows(0)("nsdlaoclcode").ToString()
                        loUsrNSDLDetails.ntxtnsdlinterestrate.Text = ltblnsdldpmodedt.Rows(0)("nsdlinterestrate").ToString()
                        loUsrNSDLDetails.ntxtNoOfgraceperiod.Text = ltblnsdldpmodedt.Rows(0)("nsdlnoofgraceperiod").ToString()
                        ' Under Option Compare Text, a stored 'p' also matches, so the box then
                        ' shows upper-case 'P'. Any other value is shown trimmed as stored.
                        If ltblnsdldpmodedt.Rows(0)("nsdlboid").ToString.Trim = "P" Then
                            loUsrNSDLDetails.ctxtnsdlboid.Text = "P"
                        Else
                            loUsrNSDLDetails.ctxtnsdlboid.Text = ltblnsdldpmodedt.Rows(0)("nsdlboid").ToString.Trim
                        End If
                        ' For Branch Account and SubBroker Account users, the branch is loaded
                        ' only outside KRA edit mode. For every other account type, it is always
                        ' loaded. The comparison ignores letter case.
                        If gaUserDetails(16) = "Branch Account" Or gaUserDetails(16) = "SubBroker Account" Then
                            If Not lbltranskraedit Then
                                loUsrNSDLDetails.ctxtnsdlbranch.Text = ltblnsdldpmodedt.Rows(0)("nsdlbranch").ToString.Trim
                            End If
                        Else
                            loUsrNSDLDetails.ctxtnsdlbranch.Text = ltblnsdldpmodedt.Rows(0)("nsdlbranch").ToString.Trim
                        End If
                        loUsrNSDLDetails.ctxtnsdlfamily.Text = ltblnsdldpmodedt.Rows(0)("nsdlfamily").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshaddr1.Text = ltblnsdldpmodedt.Rows(0)("nsdlshaddr1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshaddr2.Text = ltblnsdldpmodedt.Rows(0)("nsdlshaddr2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshaddr3.Text = ltblnsdldpmodedt.Rows(0)("nsdlshaddr3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshcity.Text = ltblnsdldpmodedt.Rows(0)("nsdlshcity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlshpin.Text = ltblnsdldpmodedt.Rows(0)("nsdlshpin").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthaddr1.Text = ltblnsdldpmodedt.Rows(0)("nsdlthaddr1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthaddr2.Text = ltblnsdldpmodedt.Rows(0)("nsdlthaddr2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthaddr3.Text = ltblnsdldpmodedt.Rows(0)("nsdlthaddr3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthcity.Text = ltblnsdldpmodedt.Rows(0)("nsdlthcity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlthpin.Text = ltblnsdldpmodedt.Rows(0)("nsdlthpin").ToString.Trim
                        ' State, country, foreign country, billing frequency and category codes
                        ' are all set on lookup editors through both EditValue and Text.
                        loUsrNSDLDetails.lensdlstate.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlstate").ToString.Trim
                        loUsrNSDLDetails.lensdlstate.Text = ltblnsdldpmodedt.Rows(0)("nsdlstate").ToString.Trim
                        loUsrNSDLDetails.lensdlcountry.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlcountry").ToString.Trim
                        loUsrNSDLDetails.lensdlcountry.Text = ltblnsdldpmodedt.Rows(0)("nsdlcountry").ToString.Trim
                        loUsrNSDLDetails.lensdlforeigncountry.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlforeigncountry").ToString.Trim
                        loUsrNSDLDetails.lensdlforeigncountry.Text = ltblnsdldpmodedt.Rows(0)("nsdlforeigncountry").ToString.Trim
                        ' The value is the code-master description brought in by the left join, so
                        ' an unmatched account type leaves this lookup empty.
                        loUsrNSDLDetails.lensdlbankactype.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankactype").ToString.Trim
                        loUsrNSDLDetails.lensdlbankactype.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlbankactype").ToString.Trim
                        loUsrNSDLDetails.lensdlbillingfrequency.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlbillingfrequency").ToString.Trim
                        loUsrNSDLDetails.lensdlbillingfrequency.Text = ltblnsdldpmodedt.Rows(0)("nsdlbillingfrequency").ToString.Trim
                        loUsrNSDLDetails.lensdlcategory.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlcategory").ToString.Trim
                        loUsrNSDLDetails.lensdlcategory.Text = ltblnsdldpmodedt.Rows(0)("nsdlcategory").ToString.Trim
                        loUsrNSDLDetails.lensdlcategorytype.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlcategorytype").ToString.Trim
                        loUsrNSDLDetails.lensdlcategorytype.Text = ltblnsdldpmodedt.Rows(0)("nsdlcategorytype").ToString.Trim
                        ' Compares the text just placed in the category-type lookup. The HUF
                        ' details tab is only ever enabled here and never disabled, so the tab
                        ' state from an earlier call stays if this record is not H.U.F.
                        If loUsrNSDLDetails.lensdlcategorytype.Text.Trim = "H.U.F" Then
                            loUsrNSDLDetails.tabpagensdlHUFDetails.Enabled = True
                        End If
                        loUsrNSDLDetails.lensdlcategorysubtype.Text = ltblnsdldpmodedt.Rows(0)("nsdlcategorysubtype").ToString.Trim
                        loUsrNSDLDetails.lensdlcategorysubtype.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlcategorysubtype").ToString.Trim
                        loUsrNSDLDetails.lensdlfintranftold.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlfintranftold").ToString.Trim
                        loUsrNSDLDetails.lensdlfintranftold.Text = ltblnsdldpmodedt.Rows(0)("nsdlfintranftold").ToString.Trim
                        loUsrNSDLDetails.lensdloccupation.Text = ltblnsdldpmodedt.Rows(0)("nsdloccupation").ToString.Trim
                        loUsrNSDLDetails.lensdloccupation.EditValue = ltblnsdldpmodedt.Rows(0)("nsdloccupation").ToString.Trim
                        loUsrNSDLDetails.lensdlomitbill.Text = ltblnsdldpmodedt.Rows(0)("nsdlomitbill").ToString.Trim
                        loUsrNSDLDetails.lensdlomitbill.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlomitbill").ToString.Trim
                        loUsrNSDLDetails.lensdlomitholdstmt.Text = ltblnsdldpmodedt.Rows(0)("nsdlomitholdstmt").ToString.Trim
                        loUsrNSDLDetails.lensdlomitholdstmt.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlomitholdstmt").ToString.Trim
                        loUsrNSDLDetails.lensdlomittranstmt.Text = ltblnsdldpmodedt.Rows(0)("nsdlomittranstmt").ToString.Trim
                        loUsrNSDLDetails.lensdlomittranstmt.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlomittranstmt").ToString.Trim
                        loUsrNSDLDetails.lensdlspeedesmartcarduser.Text = ltblnsdldpmodedt.Rows(0)("nsdlspeedesmartcarduser").ToString.Trim
                        loUsrNSDLDetails.lensdlspeedesmartcarduser.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlspeedesmartcarduser").ToString.Trim
                        loUsrNSDLDetails.lensdlspeedeuserpsw.Text = ltblnsdldpmodedt.Rows(0)("nsdlspeedeuserpsw").ToString.Trim
                        loUsrNSDLDetails.lensdlspeedeuserpsw.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlspeedeuserpsw").ToString.Trim
                        ' Written into the general-info control, not the NSDL details control.
                        loUsrGenInfo.ctxtcdslldcode.Text = ltblnsdldpmodedt.Rows(0)("nsdlcdslldcode").ToString.Trim
                        ' These two reads use the field name ltblnsdlbordr, which still points at
                        ' the same table as the local. The description goes to Text and the reason
                        ' code to EditValue.
                        loUsrNSDLDetails.LeNSDLBONameChangeRea.Text = ltblnsdlbordr.Rows(0)("nsdlbochangereasondesc").ToString.Trim
                        loUsrNSDLDetails.LeNSDLBONameChangeRea.EditValue = ltblnsdlbordr.Rows(0)("nsdlbochangereason").ToString.Trim
                        ' The second- and third-holder change reasons place the same code in both
                        ' Text and EditValue.
                        loUsrNSDLDetails.LeNSDLShNameChRea.Text = ltblnsdldpmodedt.Rows(0)("nsdlShchangereason").ToString.Trim
                        loUsrNSDLDetails.LeNSDLShNameChRea.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlShchangereason").ToString.Trim
                        loUsrNSDLDetails.LeNSDLThNameChRea.Text = ltblnsdldpmodedt.Rows(0)("nsdlThchangereason").ToString.Trim
                        loUsrNSDLDetails.LeNSDLThNameChRea.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlThchangereason").ToString.Trim
                        ' Bank status is set through EditValue only.
                        loUsrNSDLDetails.lensdlbankstatus.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlbankstatus").ToString.Trim
                        ' Val reads the leading number of the text. An empty or null category
                        ' gives 0 and skips the lookup, '3' gives 3 and runs it, and '12abc' gives
                        ' 12.
                        If Val(ltblnsdldpmodedt.Rows(0)("NonKyccategory").ToString.Trim) <> 0 Then
                            Dim loVal As New clsValidate
                            Dim lcRes As String = ""
                            Dim lstr1 As String = ""
                            lstr1 = "Select nsdlNonKycCategoryReason from NsdlNonKycCategoryMaster group by nsdlNonKycCategoryReason"
                            ' The category value is placed unquoted after having, so the statement
                            ' compares the reason column with it as a bare value. Grouping by the
                            ' single reason column returns at most one row per distinct reason.
                            lstr1 = lstr1 + " having nsdlNonKycCategoryReason=" & ltblnsdldpmodedt.Rows(0)("NonKyccategory").ToString.Trim
                            ' Uses the same Rateino path as the main query: a random value
                            ' appended, the plain text logged, then encryption with the same fixed
                            ' second argument.
                            If Rateino = 1 Then
                                sid = Rnd()
                                lstr1 = lstr1 + " and rand_val='" & sid
                                Logger.WriteLog(LogCategory.Debug, "Q1:" & lstr1)
                                lstr1 = CommonCryptoEngine.EncryptSql(lstr1, "54")
                            End If
                            ' GetRecord runs the statement through a new clsValidate instance. Its
                            ' string result becomes the display text of the modify/closure reason
                            ' lookup.
                            lcRes = loVal.GetRecord(lstr1, 0)
                            loUsrNSDLDetails.LeNSDLModifyCloReas.Text = lcRes
                        Else
                            loUsrNSDLDetails.LeNSDLModifyCloReas.Text = ""
                        End If
                        ' The raw category code goes into EditValue in both branches, so a zero or
                        ' empty category still sets the editor's value while its text was cleared
                        ' above.
                        loUsrNSDLDetails.LeNSDLModifyCloReas.EditValue = ltblnsdldpmodedt.Rows(0)("NonKyccategory").ToString.Trim
                        ' Only FALSE, in any letter case, gives NO. Any other content, including
                        ' an empty or null value, gives YES.
                        If ltblnsdldpmodedt.Rows(0)("nsdlforeignpreference").ToString.Trim = "FALSE" Then
                            loUsrNSDLDetails.lensdlforeignpreference.EditValue = "NO"
                            loUsrNSDLDetails.lensdlforeignpreference.Text = "NO"
                        Else
                            loUsrNSDLDetails.lensdlforeignpreference.EditValue = "YES"
                            loUsrNSDLDetails.lensdlforeignpreference.Text = "YES"
                        End If

                        ' In KRA edit mode the opening date is today, written as
                        ' month/day/four-digit year. Otherwise the stored opening date is written
                        ' as day, abbreviated month name and four-digit year.
                        If lbltranskraedit Then
                            loUsrNSDLDetails.ddpnsdlacopeningdt.Text = Format(Now, "MM/dd/yyyy")
                        Else
                            loUsrNSDLDetails.ddpnsdlacopeningdt.Text = Format(ltblnsdldpmodedt.Rows(0)("nsdlacopeningdt"), "dd-MMM-yyyy").ToString
                        End If
                        ' Nullable dates follow one pattern: a database null clears the control's
                        ' Text, and any other value is converted implicitly into the DateTime
                        ' property. A value that cannot be converted throws and goes to the inner
                        ' Catch.
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlacclosingdt")) Then
                            loUsrNSDLDetails.ddpnsdlacclosingdt.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlacclosingdt.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlacclosingdt")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlnmguardianDOB")) Then
                            loUsrNSDLDetails.ddpnsdlnmguardianDOB.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlnmguardianDOB.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlnmguardianDOB")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdl1stnomdob")) Then
                            loUsrNSDLDetails.ddpnsdlnomineeDOB.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlnomineeDOB.DateTime = ltblnsdldpmodedt.Rows(0)("nsdl1stnomdob")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlrbiapprdt")) Then
                            loUsrNSDLDetails.ddpnsdlrbiapprdt.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlrbiapprdt.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlrbiapprdt")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlshdob")) Then
                            loUsrNSDLDetails.ddpnsdlshdob.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlshdob.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlshdob")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlspeedeactivationdt")) Then
                            loUsrNSDLDetails.ddpnsdlspeedeactivationdt.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlspeedeactivationdt.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlspeedeactivationdt")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlthdob")) Then
                            loUsrNSDLDetails.ddpnsdlthdob.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlthdob.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlthdob")
                        End If

                        ' The BO name is shown in a bar caption on the form itself, not in the
                        ' details control.
                        bsiNSDLBOStatus.Caption = ltblnsdldpmodedt.Rows(0)("nsdlboname").ToString.Trim

                        ' Flag columns are compared untrimmed with TRUE. Letter case does not
                        ' matter, but surrounding spaces prevent a match. A null value reads as
                        ' empty and leaves the box unchecked.
                        If ltblnsdldpmodedt.Rows(0)("nsdlminorind").ToString = "TRUE" Then
                            loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked
                        Else
                            loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlshsmsflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlshsmsflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlshsmsflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlthsmsflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlthsmsflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlthsmsflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlpoaflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlpoaflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlpoaflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlinstructionflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlinstructionflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlinstructionflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlsmsflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlsmsflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlsmsflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlnomineeminor").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlnomineeminor.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlauthoflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlauthoflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlauthoflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlcommodityflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlcommodityflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlcommodityflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlshauthoflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chkNsdlshAuthoflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chkNsdlshAuthoflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlthauthoflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chkNsdlthAuthoflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chkNsdlthAuthoflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlbsdaflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlbsdaflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlbsdaflag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlregssflag").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdlregssflag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdlregssflag.CheckState = CheckState.Unchecked
                        End If
                        ' The first alternate email follows the raw-plus-decrypted pattern used
                        ' for the other emails.
                        loUsrNSDLDetails.ctxtnsdlaltemailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlaltemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlaltemailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdlaltemailid").ToString.Trim)
                        ' IIf gives 1 or 0, which map to CheckState.Checked and
                        ' CheckState.Unchecked. It checks the box only when the untrimmed value
                        ' equals TRUE in any letter case.
                        loUsrNSDLDetails.chknsdlautopledge.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlautopledge").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlEstatement.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlestatement").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlrecannlreport.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlrecannlreport").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlemailfamflag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlemailfamflag").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chkNSDLMobFamFlag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlmobilefamflag").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlsaral.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlsaral").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.Chknsdlproofaddsub.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlproofaddsub").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlposconf.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlposconf").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlshreceiveannualrpt.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlshreceiveannualrpt").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.Chknsdlthreceiveannualrpt.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlthreceiveannualrpt").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlshemailfamflag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlshemailfamflag").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlshmobilefamflag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlshmobilefamflag").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlthemailfamflag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlthemailfamflag").ToString = "TRUE", 1, 0)
                        loUsrNSDLDetails.chknsdlthmobilefamflag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlthmobilefamflag").ToString = "TRUE", 1, 0)
                        ' Outside KRA edit mode, the bank account number, name, first address line
                        ' and MICR come from the record. Inside it, the Else branch clears them,
                        ' so the operator starts those four fields empty.
                        If Not lbltranskraedit Then
                            loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankacnumber").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlbankname.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankname").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlbankaddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankaddress1").ToString.Trim
                            loUsrNSDLDetails.ctxtnsdlbankmicr.Text = ltblnsdldpmodedt.Rows(0)("nsdlbankmicr").ToString.Trim
                            ' The penny-drop result is looked up only when cmnmntc is P, compared
                            ' without regard to letter case, and only outside KRA edit mode,
                            ' because it needs the stored account number and IFSC.
                            If cmnmntc = "P" Then
                                ' The account number and IFSC are taken from the record row, not
                                ' from the text boxes just filled, so decrypted or edited screen
                                ' values play no part in the lookup.
                                Dim lcsnfcmun As String = ltblnsdldpmodedt.Rows(0)("nsdlbankacnumber").ToString.Trim
                                Dim lcsnfifsccode As String = ltblnsdldpmodedt.Rows(0)("nsdlifsccode").ToString.Trim
                                Dim connectstring1 As Object = ldpennydropconnectionstring()
                                ' Prepares the cfC connection object with the penny-drop source,
                                ' user and credential members before the lookup. The
                                ' connection-string helper's result is kept in a local.
                                Dim Cnt22 As String = cfC.CCMInitconnection(tcSqlpennydropsource, tcSqlpennydropuser, tcSqlpennydropUsercredential)
                                ' Opens the connection under the name
                                ' Showbeneficiarystatusdetails. The matching call with False after
                                ' the query closes it, so the query must stay between these two
                                ' calls.
                                Dim lcconnection1 = loUsrLDDetails.checkconnection(True, "Showbeneficiarystatusdetails")
                                ' Queries through the prepared cfC connection with the stored
                                ' account number and IFSC, a True flag and an empty string. An
                                ' exception here goes to the inner Catch.
                                Dim ltblBankIsvalid As DataTable = LoClsNSDL_Beni.getPennydropcount(cfC, lcsnfcmun, lcsnfifsccode, True, "")
                                loUsrLDDetails.checkconnection(False, "Showbeneficiarystatusdetails")
                                ' When at least one row comes back, the first row's response
                                ' description, creation date and name at bank fill the penny-drop
                                ' fields. With no rows, those fields keep their previous text.
                                If ltblBankIsvalid.Rows.Count > 0 Then
                                    loUsrNSDLDetails.Ctxtnsdlpennydropflag.Text = ltblBankIsvalid.Rows(0)("respdescription")
                                    ' The creation date is placed in the date editor through its
                                    ' Text property, so it is shown as the conversion of the
                                    ' returned value to a string.
                                    loUsrNSDLDetails.Dtnsdlpennydropdate.Text = ltblBankIsvalid.Rows(0)("create_date")
                                    loUsrNSDLDetails.Ctxtnsdlpennydropname.Text = ltblBankIsvalid.Rows(0)("name_at_bank")
                                End If
                            End If


                        Else
                            loUsrNSDLDetails.ctxtnsdlbankacnumber.Text = ""
                            loUsrNSDLDetails.ctxtnsdlbankname.Text = ""
                            loUsrNSDLDetails.ctxtnsdlbankaddress1.Text = ""
                            loUsrNSDLDetails.ctxtnsdlbankmicr.Text = ""

                        End If
                        ' From here on, loading is again independent of KRA edit mode.
                        loUsrNSDLDetails.ctxtnsdlchargebkcode.Text = ltblnsdldpmodedt.Rows(0)("nsdlchargebkcode").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndaltemailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndaltemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndaltemailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl2ndaltemailid").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdaltemailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdaltemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdaltemailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl3rdaltemailid").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndnomname.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomname.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomname").ToString.Trim
                        ' Nominee share percentages are shown as plain trimmed text, with no
                        ' numeric check here.
                        loUsrNSDLDetails.ctxtnsdl1stnomshareper.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stnomshareper").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomshareper.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomshareper").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomshareper.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomshareper").ToString.Trim
                        ' Aadhaar numbers go through decryptAadhaarInput with the fixed second
                        ' argument. Unlike PAN, mobile and email, the stored value is not kept in
                        ' AccessibleDescription.
                        loUsrNSDLDetails.ctxtnsdl1stnomaadhaarid.Text = decryptAadhaarInput(ltblnsdldpmodedt.Rows(0)("nsdl1stnomaadharid").ToString.Trim, "MEDONE")
                        loUsrNSDLDetails.ctxtnsdl1stnompan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl1stnompan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stnompan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdl1stnompan").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndnomaadhaarid.Text = decryptAadhaarInput(ltblnsdldpmodedt.Rows(0)("nsdl2ndnomaadharid").ToString.Trim, "MEDONE")
                        loUsrNSDLDetails.ctxtnsdl2ndnompan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndnompan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnompan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdl2ndnompan").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdnomaadhaarid.Text = decryptAadhaarInput(ltblnsdldpmodedt.Rows(0)("nsdl3rdnomaadharid").ToString.Trim, "MEDONE")
                        loUsrNSDLDetails.ctxtnsdl3rdnompan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdnompan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnompan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdl3rdnompan").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndnomaddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomaddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomaddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomaddress3").ToString.Trim
                        ' The fourth address box of the 2nd nominee receives the city column. The
                        ' 3rd nominee and both guardians below follow the same mapping.
                        loUsrNSDLDetails.ctxtnsdl2ndnomaddress4.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomcity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnompincode.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnompincode").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomaddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomaddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomaddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomaddress4.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomcity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnompincode.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnompincode").ToString.Trim
                        ' Contact details for the three nominees: mobile and email use the
                        ' raw-plus-decrypted pattern, while telephone numbers are shown as stored.
                        loUsrNSDLDetails.ctxtnsdl1stnomnmobileno.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl1stnommobileno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stnomnmobileno.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdl1stnommobileno").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl1stnomntelno.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stnomtelno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stnomnemailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl1stnomemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stnomnemailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl1stnomemailid").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndnomnmobileno.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndnommobileno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomnmobileno.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdl2ndnommobileno").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndnomntelno.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomtelno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomnemailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomnemailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl2ndnomemailid").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdnomnmobileno.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdnommobileno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomnmobileno.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdl3rdnommobileno").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdnomntelno.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomtelno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomnemailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomnemailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl3rdnomemailid").ToString.Trim)
                        ' Guardian names for the 2nd and 3rd nominees, followed by their
                        ' addresses, with the city again going into the fourth address box.
                        loUsrNSDLDetails.ctxtnsdl2ndnomguarname.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomguarname.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguaraddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguaraddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguaraddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguaraddress4.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardiancity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguarpincode.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianpincode").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguaraddress1.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianaddress1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguaraddress2.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianaddress2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguaraddress3.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianaddress3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguaraddress4.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardiancity").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguarpincode.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianpincode").ToString.Trim
                        ' Guardian mobiles and emails use the raw-plus-decrypted pattern; guardian
                        ' telephone numbers are plain.
                        loUsrNSDLDetails.ctxtnsdl1stguarmobileno.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl1stguardianmobileno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stguarmobileno.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdl1stguardianmobileno").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl1stguartelno.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stguardiantelno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stguaremailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl1stguardianemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stguaremailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl1stguardianemailid").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndguarmobileno.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianmobileno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguarmobileno.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianmobileno").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndguartelno.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardiantelno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguaremailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguaremailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl2ndguardianemailid").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdguarmobileno.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianmobileno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguarmobileno.Text = decryptInput("MOBILE", ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianmobileno").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdguartelno.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardiantelno").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguaremailid.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianemailid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguaremailid.Text = decryptInput("EMAIL", ltblnsdldpmodedt.Rows(0)("nsdl3rdguardianemailid").ToString.Trim)
                        loUsrNSDLDetails.chknsdlcustodialflag.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlcustodialflag").ToString = "TRUE", 1, 0)
                        ' Val turns the value into a number, so 1 or 1.0 checks the box and 0, 2
                        ' or an empty string leaves it unchecked.
                        loUsrNSDLDetails.chknsdlflagforshareper.CheckState = IIf(Val(ltblnsdldpmodedt.Rows(0)("nsdlflagforshareper")) = 1, 1, 0)
                        ' The same-as-first-guardian flags for the 2nd and 3rd nominees follow the
                        ' untrimmed TRUE test.
                        If ltblnsdldpmodedt.Rows(0)("nsdl2rdnmgursameas1st").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdl2rdnmgursameas1st.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdl2rdnmgursameas1st.CheckState = CheckState.Unchecked
                        End If

                        If ltblnsdldpmodedt.Rows(0)("nsdl3rdnmgursameas1st").ToString = "TRUE" Then
                            loUsrNSDLDetails.chknsdl3rdnmgursameas1st.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chknsdl3rdnmgursameas1st.CheckState = CheckState.Unchecked
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdl2ndminornomdob")) Then
                            loUsrNSDLDetails.ddpnsdl2ndminornomdob.Text = ""
                        Else
                            ' After the date is placed, ValidDOB checks the text the control now
                            ' shows, captioned for the 2nd nominee. The load continues whatever it
                            ' returns.
                            loUsrNSDLDetails.ddpnsdl2ndminornomdob.DateTime = ltblnsdldpmodedt.Rows(0)("nsdl2ndminornomdob")
                            ValidDOB(loUsrNSDLDetails.ddpnsdl2ndminornomdob.Text, "2nd Nominee Date of Birth")
                        End If
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdl3rdminornomdob")) Then
                            loUsrNSDLDetails.ddpnsdl3rdminornomdob.Text = ""
                        Else
                            ' Same check for the 3rd nominee. The Boolean result is held in a
                            ' local and does not change what happens next.
                            loUsrNSDLDetails.ddpnsdl3rdminornomdob.DateTime = ltblnsdldpmodedt.Rows(0)("nsdl3rdminornomdob")
                            Dim lcValue1 As Boolean = ValidDOB(loUsrNSDLDetails.ddpnsdl3rdminornomdob.Text, "3rd Nominee Date of Birth")
                        End If
                        loUsrNSDLDetails.ctxtnsdlfreezeacremark.Text = ltblnsdldpmodedt.Rows(0)("nsdlfreezeacremark").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlgstnumber.Text = ltblnsdldpmodedt.Rows(0)("nsdlgstnumber").ToString.Trim
                        ' The service branch is a lookup filled through EditValue and Text,
                        ' separate from the branch text box loaded earlier.
                        loUsrNSDLDetails.lensdlservicebranch.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlservicebranch").ToString.Trim
                        loUsrNSDLDetails.lensdlservicebranch.Text = ltblnsdldpmodedt.Rows(0)("nsdlservicebranch").ToString.Trim
                        loUsrNSDLDetails.chknsdlfreezeac.CheckState = IIf(ltblnsdldpmodedt.Rows(0)("nsdlfreezeac").ToString = "TRUE", 1, 0)
                        ' Relationship ids for the three nominees and three guardians are plain
                        ' text. Guardian PANs that follow use the raw-plus-decrypted pattern.
                        loUsrNSDLDetails.ctxtnsdl1stnomrelid.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stnomrelid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomRelId.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomRelId").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomRelid.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomRelId").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stguarRelId.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stguarRelId").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguarRelId.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndguarRelId").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguarRelId.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdguarRelId").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stguarPAN.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl1stguarPan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stguarPAN.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdl1stguarPan").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl2ndguarPan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl2ndguarPan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndguarPan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdl2ndguarPan").ToString.Trim)
                        loUsrNSDLDetails.ctxtnsdl3rdguarPan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdl3rdguarPan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdguarPan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdl3rdguarPan").ToString.Trim)
                        ' UPI id, nominee VIDs, driving licence and passport/OCI numbers are shown
                        ' as stored, without decryption.
                        loUsrNSDLDetails.ctxtnsdlupid.Text = ltblnsdldpmodedt.Rows(0)("nsdlupid").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl1stnomVID.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stnomVID").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl2ndnomVID.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomVID").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdl3rdnomVID.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomVID").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDL1stDrivingLicence.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stdrivinglicence").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDL1stPassportOCI.Text = ltblnsdldpmodedt.Rows(0)("nsdl1stpassportoci").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDL2ndNomDrivinglic.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndNomdrivinglic").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDL2ndNomPassportOCI.Text = ltblnsdldpmodedt.Rows(0)("nsdl2ndNompassportoci").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDL3rdnomDrivinglic.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomdrivinglic").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDL3rdPassportOIC.Text = ltblnsdldpmodedt.Rows(0)("nsdl3rdNompassportoci").ToString.Trim
                        ' Verification columns use Y, not TRUE. Any other value, including empty,
                        ' clears the box.
                        If ltblnsdldpmodedt.Rows(0)("Nsdlverification").ToString.Trim = "Y" Then
                            loUsrNSDLDetails.chkNsdlVerification.Checked = True
                        Else
                            loUsrNSDLDetails.chkNsdlVerification.Checked = False
                        End If

                        ' Non-upload reason goes to a lookup by EditValue only, so its display
                        ' text depends on the lookup finding that key.
                        loUsrNSDLDetails.leNsdlNonuploadedReson.EditValue = ltblnsdldpmodedt.Rows(0)("NsdlNonuploadedReson").ToString.Trim

                        ' Uses the same null-date pattern as the other dates, for the document
                        ' received date.
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("drecdocrecddate")) Then
                            loUsrNSDLDetails.ddpDocumentReceivedDate.Text = ""
                        Else
                            loUsrNSDLDetails.ddpDocumentReceivedDate.DateTime = ltblnsdldpmodedt.Rows(0)("drecdocrecddate")
                        End If
                        ' Coparcener count, formation date, ancestral flag and the karta fields
                        ' below fill the HUF section whether or not the HUF tab was enabled above.
                        loUsrNSDLDetails.ctxtnoofcoparceners.Text = ltblnsdldpmodedt.Rows(0)("nsdlNofofcoparceners").ToString.Trim
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdldateofformation")) Then
                            loUsrNSDLDetails.ddpdateofformation.Text = ""
                        Else
                            loUsrNSDLDetails.ddpdateofformation.DateTime = ltblnsdldpmodedt.Rows(0)("nsdldateofformation")
                        End If

                        ' The ancestral flag is tested against TRUE after trimming, unlike the
                        ' untrimmed flag tests earlier.
                        If ltblnsdldpmodedt.Rows(0)("nsdlancestralflag").ToString.Trim = "TRUE" Then
                            loUsrNSDLDetails.chkancestralflag.Checked = True
                        Else
                            loUsrNSDLDetails.chkancestralflag.Checked = False
                        End If
                        loUsrNSDLDetails.ctxtnsdlkartaname.Text = ltblnsdldpmodedt.Rows(0)("nsdlkartaname").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlkartafathersname.Text = ltblnsdldpmodedt.Rows(0)("nsdlkartafathersname").ToString.Trim
                        ' The karta gender is passed as the raw column object, so a null value
                        ' reaches the editor as a database null rather than an empty string.
                        loUsrNSDLDetails.lensdlkartagender.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlkartagender")
                        If IsDBNull(ltblnsdldpmodedt.Rows(0)("nsdlkartadob")) Then
                            loUsrNSDLDetails.ddpnsdlkartadob.Text = ""
                        Else
                            loUsrNSDLDetails.ddpnsdlkartadob.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlkartadob")
                        End If
                        loUsrNSDLDetails.ctxtnsdlkartapan.Properties.AccessibleDescription = ltblnsdldpmodedt.Rows(0)("nsdlkartapan").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlkartapan.Text = decryptInput("PAN", ltblnsdldpmodedt.Rows(0)("nsdlkartapan").ToString.Trim)
                        ' The karta Aadhaar number is shown as stored, without the decryption used
                        ' for nominee Aadhaar numbers.
                        loUsrNSDLDetails.ctxtnsdlkartaaadharno.Text = ltblnsdldpmodedt.Rows(0)("nsdlkartaadharno").ToString.Trim
                        loUsrNSDLDetails.lensdlhufchangenamereason.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlhufchangenamereason").ToString.Trim


                        ' Second- and third-holder verification use Y like the first-holder check,
                        ' each followed by its own non-upload reason lookup.
                        If ltblnsdldpmodedt.Rows(0)("Nsdlshverification").ToString.Trim = "Y" Then
                            loUsrNSDLDetails.chkNsdlshVerification.Checked = True
                        Else
                            loUsrNSDLDetails.chkNsdlshVerification.Checked = False
                        End If
                        loUsrNSDLDetails.leNsdlshNonuploadedReson.EditValue = ltblnsdldpmodedt.Rows(0)("NsdlShNonuploadedReson").ToString.Trim
                        If ltblnsdldpmodedt.Rows(0)("Nsdlthverification").ToString.Trim = "Y" Then
                            loUsrNSDLDetails.chkNsdlthVerification.Checked = True
                        Else
                            loUsrNSDLDetails.chkNsdlthVerification.Checked = False
                        End If
                        loUsrNSDLDetails.leNsdlthNonuploadedReson.EditValue = ltblnsdldpmodedt.Rows(0)("NsdlThNonuploadedReson").ToString.Trim
                        ' The G-Sec IDT flag is also a Y test, not TRUE.
                        If ltblnsdldpmodedt.Rows(0)("nsdlgsecidt").ToString.Trim = "Y" Then
                            loUsrNSDLDetails.chkGsecidt.Checked = True
                        Else
                            loUsrNSDLDetails.chkGsecidt.Checked = False
                        End If
                        loUsrNSDLDetails.ctxtnsdlkartavid.Text = ltblnsdldpmodedt.Rows(0)("nsdlkartavid").ToString.Trim
                        ' EditValue gets the raw object while Text gets the trimmed string, so a
                        ' null income gives a database-null EditValue and empty text.
                        loUsrNSDLDetails.lensdlannualincome.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlannualincome")
                        loUsrNSDLDetails.lensdlannualincome.Text = ltblnsdldpmodedt.Rows(0)("nsdlannualincome").ToString.Trim
                        ' The demat gateway flag is trimmed before the TRUE test.
                        If ltblnsdldpmodedt.Rows(0)("nsdldematgateway").ToString.Trim = "TRUE" Then
                            loUsrNSDLDetails.chkdematgateway.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chkdematgateway.CheckState = CheckState.Unchecked
                        End If
                        ' ISD code and PAN flag lookups for the first, second and third holders
                        ' are set by EditValue only.
                        loUsrNSDLDetails.lefhnsdlisdcode.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlisdcode").ToString.Trim
                        loUsrNSDLDetails.lefhnsdlpanflag.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlpanflag").ToString.Trim
                        loUsrNSDLDetails.ctxtLeiNumber.Text = ltblnsdldpmodedt.Rows(0)("nsdlLeiNumber").ToString.Trim

                        loUsrNSDLDetails.leshnsdlisdcode.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlshisdcode").ToString.Trim
                        loUsrNSDLDetails.leshnsdlpanflag.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlshpanflag").ToString.Trim
                        loUsrNSDLDetails.lethnsdlisdcode.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlthisdcode").ToString.Trim
                        loUsrNSDLDetails.lethnsdlpanflag.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlthpanflag").ToString.Trim
                        ' Mode of operation and communication preference are also lookups set by
                        ' EditValue only.
                        loUsrNSDLDetails.lemodeofoperation.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlmodeofoperation").ToString.Trim
                        loUsrNSDLDetails.lensdlcommunication.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlcommunication").ToString.Trim
                        ' PMS and Insta flags use the trimmed TRUE test.
                        If ltblnsdldpmodedt.Rows(0)("nsdlPMSflag").ToString.Trim = "TRUE" Then
                            loUsrNSDLDetails.chkPMSFlag.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chkPMSFlag.CheckState = CheckState.Unchecked
                        End If
                        If ltblnsdldpmodedt.Rows(0)("nsdlinstaflag").ToString.Trim = "TRUE" Then
                            loUsrNSDLDetails.chkNSDlInsta.CheckState = CheckState.Checked
                        Else
                            loUsrNSDLDetails.chkNSDlInsta.CheckState = CheckState.Unchecked
                        End If
                        loUsrNSDLDetails.ctxtPMSRegNo.Text = ltblnsdldpmodedt.Rows(0)("nsdlPMSRegNo").ToString.Trim
                        loUsrNSDLDetails.leNSDLNomineeStatement.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlNomineeStatement").ToString.Trim
                        loUsrNSDLDetails.leNSDLReasonBSDAmod.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlReasonBSDA").ToString.Trim
                        ' IsDate is false for a database null and for text that does not parse as
                        ' a date, so both cases clear the consent date instead of throwing on
                        ' conversion.
                        If Not IsDate(ltblnsdldpmodedt.Rows(0)("nsdlConsentdateBSDAoptout")) Then
                            loUsrNSDLDetails.ddpNSDLConsentdateBSDAoptout.Text = ""
                        Else
                            loUsrNSDLDetails.ddpNSDLConsentdateBSDAoptout.DateTime = ltblnsdldpmodedt.Rows(0)("nsdlConsentdateBSDAoptout")
                        End If
                        ' Nominee relationship codes are set by EditValue on their lookups. The
                        ' delay reason below is free text.
                        loUsrNSDLDetails.leNSDL1stNomRelationship.EditValue = ltblnsdldpmodedt.Rows(0)("nsdl1stNomRelationship").ToString.Trim
                        loUsrNSDLDetails.leNSDL2ndNomRelationship.EditValue = ltblnsdldpmodedt.Rows(0)("nsdl2ndNomRelationship").ToString.Trim
                        loUsrNSDLDetails.leNSDL3rdNomRelationship.EditValue = ltblnsdldpmodedt.Rows(0)("nsdl3rdNomRelationship").ToString.Trim
                        loUsrNSDLDetails.ctxtNSDLReasondelayprocclosurereq.Text = ltblnsdldpmodedt.Rows(0)("nsdlReasonDelayInProcClosureReq").ToString.Trim
                        ' Forty label identifier boxes, numbered 1 to 40, map one-to-one to
                        ' columns of the same number. A column missing for any one of them stops
                        ' the copy at that line.
                        loUsrNSDLDetails.ctxtnsdllabelidentifier1.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier1").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier2.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier2").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier3.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier3").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier4.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier4").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier5.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier5").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier6.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier6").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier7.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier7").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier8.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier8").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier9.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier9").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier10.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier10").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier11.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier11").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier12.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier12").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier13.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier13").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier14.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier14").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier15.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier15").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier16.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier16").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier17.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier17").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier18.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier18").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier19.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier19").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier20.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier20").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier21.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier21").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier22.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier22").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier23.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier23").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier24.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier24").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier25.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier25").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier26.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier26").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier27.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier27").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier28.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier28").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier29.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier29").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier30.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier30").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier31.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier31").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier32.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier32").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier33.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier33").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier34.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier34").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier35.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier35").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier36.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier36").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier37.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier37").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier38.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier38").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier39.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier39").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdllabelidentifier40.Text = ltblnsdldpmodedt.Rows(0)("nsdlLabelIdentifier40").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlnomno.Text = ltblnsdldpmodedt.Rows(0)("nsdlnomno").ToString.Trim
                        ' Incapacity dates are set through Text from the column's string form, so
                        ' a null gives an empty control and a date is shown as its default string
                        ' conversion.
                        loUsrNSDLDetails.ddpnsdlincapdatefrom.Text = ltblnsdldpmodedt.Rows(0)("nsdlIncapDateFrom").ToString.Trim
                        loUsrNSDLDetails.ddpnsdlincapdateto.Text = ltblnsdldpmodedt.Rows(0)("nsdlIncapDateTo").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlablimforincap.Text = ltblnsdldpmodedt.Rows(0)("nsdlAblimForIncap").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlperlimforincap.Text = ltblnsdldpmodedt.Rows(0)("nsdlPerlimForIncap").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlutiablimforincap.Text = ltblnsdldpmodedt.Rows(0)("nsdlUtiablimForIncap").ToString.Trim
                        loUsrNSDLDetails.ctxtnsdlBalablimforincap.Text = ltblnsdldpmodedt.Rows(0)("nsdlBalablimForIncap").ToString.Trim
                        ' Incapacity indicators for the three nominees, then BSDA consent mode and
                        ' special-purpose flag, are set by EditValue on their lookups.
                        loUsrNSDLDetails.le1stnomincapind.EditValue = ltblnsdldpmodedt.Rows(0)("nsdl1stnomincapind").ToString.Trim
                        loUsrNSDLDetails.le2ndnomincapind.EditValue = ltblnsdldpmodedt.Rows(0)("nsdl2ndnomincapind").ToString.Trim
                        loUsrNSDLDetails.le3rdnomincapind.EditValue = ltblnsdldpmodedt.Rows(0)("nsdl3rdnomincapind").ToString.Trim
                        loUsrNSDLDetails.lensdlBSDAConsentMode.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlConsentModeBSDA").ToString.Trim
                        loUsrNSDLDetails.lensdlSpecialPurposeflag.EditValue = ltblnsdldpmodedt.Rows(0)("nsdlSpecialPurposeflag").ToString.Trim

                        ' The table is released once every value has been copied, and the shared
                        ' field is cleared, so no later code in this class can read the record
                        ' from it. The local name still refers to the disposed object until the
                        ' end of the method.
                        ltblnsdlbordr.Dispose()
                        ltblnsdlbordr = Nothing
                        ' Called only after every label identifier box above has been filled, with
                        ' an empty argument.
                        ShowNSDLLabelidentifier("")
                    Catch ex As Exception
                        ' A copy failure is logged and the method leaves here. The follow-up
                        ' loaders below do not run, and controls set before the failure keep the
                        ' new values while the rest keep their old ones.
                        LogException(ex, Nothing)
                        Exit Sub
                    End Try

                Else
                    ' With no matching row, four named grids are reset by name and the method
                    ' leaves, skipping the client details, signature and nominee loaders.
                    setNSDLGrids("nsdlbanktab")
                    setNSDLGrids("uplmaketab")
                    setNSDLGrids("recordtable")
                    setNSDLGrids("nsdlbankhist")
                    Exit Sub
                End If
                ' Runs only after a successful copy, with the same client number used in the query
                ' and the company code.
                fillClientDETails(mnpcommonclientnumber, gcCompanyCode)

                ' Removes the picture box's existing data bindings before the scanned signature is
                ' loaded, so no binding from an earlier record stays on it.
                loUsrNSDLDetails.imgnsdlbosign.DataBindings.Clear()

                ' Loads the scanned signature of the NSDLBOSIGN kind, using the client code box's
                ' trimmed text together with the client number.
                ShowscannedBosign(ctxtClientCode.Text.ToString.Trim, mnpcommonclientnumber, "NSDLBOSIGN", "")
                ' Nominee, guardian and other-holder records load last, after the main record and
                ' signature are in place.
                ShownsdlnomineeRecord()
                ShownsdlnmguardianRecord()
                ShowNSDLOtherHolderdt()
            Else
            End If
            ' Drops the local reference on the path where a table was returned.
            ltblnsdldpmodedt = Nothing
        Catch ex As Exception
            ' Logs failures from query building, the fetch or the follow-up loaders and returns
            ' normally, so the caller gets no error signal.
            LogException(ex, Nothing)
        End Try
    End Sub
End Class
