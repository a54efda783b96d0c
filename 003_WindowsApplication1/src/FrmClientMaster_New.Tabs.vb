' The client master's other tabs (General Info, CDSL, NSDL, KRA, FATCA, special, stock holding, Dalvezo, NORBENO, JV): their
' fields, which the save and find of FrmClientMaster_New.Save.vb keep and show beside the client's main fields. The
' pieces that read and wrote them wait (their SQL is another program's or hidden): each tab's fields are kept as
' they stand, by their controls' names, through sp_saveclientmastertab and sp_clientmastertabs
' (db/122_client_master_tabs.sql). So are the rows of the CDSL, NSDL and KRA tabs' grids (KeptGrids), a row a line.
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    ''' <summary>The tabs whose fields are kept this way, of those the load shows (the hidden ones are other entities').</summary>
    Private Function KeptTabs() As IEnumerable(Of Control)
        Return New Control() {loUsrGenInfo, loUsrCDSLDetails, loUsrNSDLDetails, loUsrKRADetails, loUsrFATCADet, loUsrSpecDetails, loUsrStockHolding,
                loUsrDalveZoDet, loUsrNORBENODetails, loUsrJVDetails}.Where(Function(t) CType(t.Parent, DevExpress.XtraTab.XtraTabPage).PageVisible)
    End Function

    ''' <summary>The tab's named editors, at any depth.</summary>
    Private Shared Function TabFields(poTab As Control) As IEnumerable(Of BaseEdit)
        Dim laFields As New List(Of BaseEdit)
        For Each loControl As Control In poTab.Controls
            If TypeOf loControl Is BaseEdit AndAlso loControl.Name <> "" Then laFields.Add(CType(loControl, BaseEdit))
            laFields.AddRange(TabFields(loControl))
        Next
        Return laFields
    End Function

    ''' <summary>Keeps each tab's filled fields ("name=value" lines) for the saved client.</summary>
    Private Sub SaveTabFields()
        For Each loTab In KeptTabs()
            Dim lcFields = String.Join(vbLf, TabFields(loTab).Where(Function(f) f.EditValue IsNot Nothing AndAlso CStr(f.EditValue) <> "").
                                                 Select(Function(f) f.Name & "=" & CStr(f.EditValue).Replace(vbLf, " ")))
            Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtClientCode.Text.Trim(), "ictab¥I¥C¥" & loTab.GetType().Name, "icfields¥I¥C¥" & lcFields}
            LD_ExecProcedure("ZENSATRO.sp_saveclientmastertab", loFields, gcUserId, gcUserPass, gcDataString(0), 1)
        Next
        For Each loGrid In KeptGrids()
            Dim lcRows = GridRows(loGrid.Grid)
            Dim lcLines = If(lcRows = "", "", String.Join(vbLf, lcRows.Split(CChar(vbLf)).Select(Function(r, i) i & "=" & r)))
            Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtClientCode.Text.Trim(), "ictab¥I¥C¥" & loGrid.Grid.Name, "icfields¥I¥C¥" & lcLines}
            LD_ExecProcedure("ZENSATRO.sp_saveclientmastertab", loFields, gcUserId, gcUserPass, gcDataString(0), 1)
        Next
    End Sub

    ''' <summary>
    ''' The grids of the CDSL, NSDL and KRA tabs whose rows are kept with the client, with the columns the program's
    ''' own pieces give them: the CDSL POA holders and master POAs (frmPOAmodification.3.Designer), co-applicant
    ''' holders, nominees and their guardians (the queries of FrmClientMaster_New.53), the MICR bank details, SMS options,
    ''' fees, BO AS names, freezes, automatic e-mails, exchange CM IDs, UCCs and HUF coparceners (the queries of .49), the
    ''' NSDL POA, SMS numbers, nominees, their guardians and coparceners (.57's setNSDLGrids) and the KRA directors
    ''' (UsrOtherDetails2.2.Designer, with the two columns the load shows).
    ''' </summary>
    Private Function KeptGrids() As (Grid As DevExpress.XtraGrid.GridControl, Columns As String)()
        Return {(loUsrCDSLDetails.grConcdslholder, "nholderno,cclientname,cmasterpoaid"),
            (loUsrCDSLDetails.grConcdslmasterpoa, "NHOLDER,CMASTERPOAID,CPOAID,DPOASETUPDATE,DEFFECTIVEFROMDATE,DEFFECTIVEENDDATE,CPOATOOPERATEACCOUNT,CGPABPAFLAG,CPOASTATUS," &
                "CREMARKS,CCDSLSTATUS,DEL"),
            (loUsrCDSLDetails.grconcdslholderdt, "COApplicantSrNO,COApplicantHolderSrno,COApplicantdpid,COapplicantClientid,COApplicantHolderName,COApplicantNSDLStatus,COApplicantCDSLStatus," &
                "COApplicantAddr1,COApplicantAddr2,COApplicantAddr3,COApplicantCity,COApplicantCityCode,COApplicantState,COApplicantStateCode,COApplicantPinCode,COApplicantCountryCode," &
                "COApplicantCountry,COApplicantPAN,COApplicantCITUIN,COApplicantHldHenEmail,COApplicantdob,COApplicantphone,COApplicantemail,COApplicantsrno1,COapplicantldphn1," &
                "COApplicantmobile1,COApplicantemail1,COApplicantsrno2,COApplicantldphn2,COApplicantmobile2,COApplicantemail2"),
            (loUsrCDSLDetails.grconcdslnominee, "NomineeSrNO,NomineeHolderSrno,NomineeRefNo,NomineeName,NomineeRegnNo,NomineeDPID,NomineeDPHoldername,NomineeClientid,NomineeDPTypeCDSL," &
                "NomineeRelationName,NomineeAddress1,NomineeAddress2,NomineeAddress3,NomineeCity,NomineeCityCode,NomineeState,NomineeStateCode,NomineeISDCode,NomineePhoneMobile," &
                "NomineePinCode,NomineeCountryCode,NomineeCountry,NomineeShareAlloc,nomineestatus,sameasapplicant,NomineeGrdName,NomineeLegGrdRelationName,NomineeLegGrdAddress1," &
                "NomineeLegGrdAddress2,NomineeLegGrdAddress3,NomineeLegGrdCity,NomineeLegGrdCityCode,NomineeLegGrdState,NomineeLegGrdStateCode,NomineeGrdISDCode,NomineeGrdPhoneMobile," &
                "NomineeLegGrdPinCode,NomineeLegGrdCountryCode,NomineeLegGrdCountry,proofDocument"),
            (loUsrCDSLDetails.grconcdslnmguardian, "GuardianSrNO,GuardianHolderSrno,GuardianRefNo,GuardianName,GuardianRegnNo,GuardianDPID,GuardianDPHoldername,GuardianClientid," &
                "GuardianDPTypeCDSL,GuardianRelationName,GuardianAddress1,GuardianAddress2,GuardianAddress3,GuardianCity,GuardianCityCode,GuardianState,GuardianStateCode,GuardianISDCode," &
                "GuardianPhoneMobile,GuardianPinCode,GuardianCountryCode,GuardianCountry,CoApplicantname,COApplicantSrNo,CoApplicantdpid,CoApplicantClientid,COApplicantHolderName," &
                "COAppISDCode,COAppPhoneMobile,COApplicantIDPAN,COApplicantCOstateid,COApplicantCOstate,COApplicantHDLId,COApplicantCITuin,COApplicantdob,COApplicantphone," &
                "COApplicantemail,COApplicantsrn1,COApplicantldphn1,COApplicantmob1,COApplicantemail1,COApplicantsrn2,COApplicantldphn2,COApplicantmob2,COApplicantemail2"),
            (loUsrCDSLDetails.grConcdslmicrbankdetails, "CDSL_MICRDETAILULD,CDSL_MICRID,CDSL_MICR,CDSL_MICRSTATUS,CDSL_CANCELLEDCHEQUESTAYSECURE,CDSL_SEQ,CDSL_SEQNO"),
            (loUsrCDSLDetails.grconcdslsmsoptions, "EBS_SMSSENDING,NO,EBS_SMSUPDFLAG,CDSL_BENNUMBER,ebs_seq,BENNAME"),
            (loUsrCDSLDetails.grConcdslfeesdetails, "EBS_FEE_NAME,EBS_FEE_RATEAMT,EBS_SEQ,EBS_SEQNO,EBS_FROMDT,EBS_TODT"),
            (loUsrCDSLDetails.grConcdslboasnames, "CDSL_NAME,CDSL_SEQ,CDSL_MODIFIEDDATE"),
            (loUsrCDSLDetails.grConCdslfreeze, "CDSL_BENACSUB,CDSL_FREEZEREEZE"),
            (loUsrCDSLDetails.grconcdslautoemail, "CDSL_SERVICETYPE,CDSL_SETUPFLAG,CDSL_EMAILFLAG,CDSL_AUTOEMAIL,SPL"),
            (loUsrCDSLDetails.grconcdslexchCMID, "CDSL_DPID,CDSL_BOID,CDSL_EXCHCODE,CDSL_SETTLEMENTNO,CDSL_SERIESGROUP,CDSL_SCRIPCODE,CDSL_HOLDFROMDT,CDSL_EXPIRYDT,CDSL_HOLDTODT," &
                "CDSL_HOLDREL,CDSL_CMID"),
            (loUsrCDSLDetails.grconUCCDetails, "CDSL_UCCNO,CDSL_UCCRECEIVEDFLAG,CDSL_SEQ,CDSL_SEQNO,CDSL_INACTIVEFDT,CDSL_INACTIVEEDT"),
            (loUsrCDSLDetails.grConCDSLHUFCoparceners, "CDSL_HUFCOHOLDERNAME,CDSL_HUFCOHOLDERPANNO,CDSL_HUFCOHOLDERDOB,CDSL_SEQ,CDSL_SEQNO"),
            (loUsrNSDLDetails.grConnsdlpoadet, "nsdlpoaspid,NSDLPOADELETE,nsdlpoaname,nsdlpoapincode,nsdlpoatelno,nsdlpoaemail,nsdlpoahoboId,PoaSpId,del,IIT_Status"),
            (loUsrNSDLDetails.grconnsdlclnomineedt, "nomineedtid,nomineetype,clientcd,Percentage,mobileno,deletenominee,Nominee_name,Nominee_adr1,Nominee_adr2,Nominee_adr3," &
                "Nominee_city,Nominee_state,Nominee_country,Nominee_PinCode,Nominee_rel,Nominee_minflag,Nominee_guardianflag,Nominee_G_name,Nominee_G_adr1,Nominee_G_adr2," &
                "Nominee_G_adr3,Nominee_G_city,Nominee_G_state,Nominee_G_country,Nominee_G_pincode,Nominee_breakupflag,PANnumber_NomG"),
            (loUsrNSDLDetails.grconnsdlnmguardian, "nomineedtid,nomineetype,clientcd,Percentage,mobileno,deletenominee,Nominee_name,Nominee_adr1,Nominee_adr2,Nominee_adr3," &
                "Nominee_city,Nominee_state,Nominee_country,Nominee_PinCode,Nominee_rel,Nominee_minflag,Nominee_guardianflag,Nominee_G_name,Nominee_G_adr1,Nominee_G_adr2," &
                "Nominee_G_adr3,Nominee_G_city,Nominee_G_state,Nominee_G_country,PANnumber_NomG"),
            (loUsrNSDLDetails.grconnsdlsmsdetails, "nsdlsmsid,NSDLSMSMOBILENO,NSDLSMSDELETEFLAG"),
            (loUsrNSDLDetails.grconnsdlcoparcener, "nsdlcopspid,DELETE,NSDLCOPDECCD,NSDLCOPNAME,NSDLCOPPER,NSDLCOPDECSTATUS,NSDLCOPR1,NSDLCOPR2,NSDLCOPR3,NSDLCOPCITY,NSDLCOPSTATECD," &
                "NSDLCOPPINCODE,NSDLCOPCONTRY,NSDLCOPDOB,NSDLCOPNATIONALTY,NSDLCOPOCCASIONAGE,NSDLCOPPHNO,NSDLCOPHPNO,NSDLCOPFAXBNO,NSDLCOPFAXRNO,NSDLCOPEMAIL,NSDLDEACTMODE"),
            (loUsrKRADetails.grConkradirector, "NHOLDER,NTRANSACTION,CUPDATECODE,CDINUID,CEIDNUMBER,CADDITIONALPAN,CADDITIONALNAME,CRELATIONSHIPDESC,CPEPSTATUSDESC,CRELATIONSHIPCODE," &
                "CPEPSTATUSCODE,CADDRESSPROOFDESC,CADDRESS1,CADDRESS2,CADDRESS3,CCITY,CPIN,CSTATE,COTHERSTATE,CCOUNTRY,CSTATECODE,COTHERRELATION,CDESIGNATION,CEMAILID,CMOBILE,CGENDER," &
                "CMARITIALSTATUS,CRESIDENTIALSTATUS,CNAMEASPERPAN,CRELID,strpantype3,strorgtype3")}
    End Function

    ''' <summary>
    ''' Binds each kept grid to the rows kept for the client (ldtFields: ctab the grid's name, cfield the row's number,
    ''' cvalue its cells split by tabs), or to no rows where ldtFields is Nothing.
    ''' </summary>
    Private Sub ShowTabGrids(ldtFields As DataTable)
        For Each loGrid In KeptGrids()
            Dim ldtRows As New DataTable(loGrid.Grid.Name)
            For Each lcColumn In loGrid.Columns.Split(","c)
                ldtRows.Columns.Add(lcColumn)
            Next
            If ldtFields IsNot Nothing Then
                For Each ldrRow In ldtFields.Select("ctab = '" & loGrid.Grid.Name & "'").OrderBy(Function(r) CInt(r("cfield")))
                    ldtRows.Rows.Add(ldrRow("cvalue").ToString().Split(CChar(vbTab)).Take(ldtRows.Columns.Count).ToArray())
                Next
            End If
            loGrid.Grid.DataSource = ldtRows.DefaultView
        Next
    End Sub

    ''' <summary>
    ''' The kept grids are emptied with the L&amp;D tab's grids, which the form binds afresh as it clears its tabs
    ''' (ESCfee, on New, Escape and before a client is found): a blank client code then gives them no rows.
    ''' </summary>
    Private Sub FrmClientMaster_KeepTabGrids(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each loGrid In KeptGrids()
            ClientMasterLayout.Fields(CType(loGrid.Grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView), loGrid.Columns.Split(","c))
        Next
        ' A user adds the rows that the save keeps through each grid's new-item row, typing into a column for each field
        ' of its rows (the views' columns were set up by the designer, which is lost).
        For Each loGrid In KeptGrids().Select(Function(g) g.Grid).Concat({loUsrLDDetails.grconldsegmentinformation, loUsrLDDetails.grconldjobbingbrokerage,
                loUsrLDDetails.grconlddeliverybrokerage, loUsrLDDetails.grconldturnoverbrokerage, loUsrLDDetails.grconldextrabrokerage,
                loUsrLDDetails.grconldcarryforwardbrokerage, loUsrMultiFirm.grConMultifirmDetails, loUsrLDDetails.grConldbankdetails, loUsrLDDetails.grConDpDetails,
                loUsrLDDetails.grconexchangerelatedsettings, loUsrLDDetails.grConldexchbase, loUsrLDDetails.grconldcommoditydet})
            CType(loGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            AddHandler loGrid.DataSourceChanged, Sub(s, a) ShowFieldColumns(CType(s, DevExpress.XtraGrid.GridControl))
        Next
        AddHandler loUsrLDDetails.grconldsegmentinformation.DataSourceChanged, Sub() If ctxtClientCode.Text.Trim() = "" Then ShowTabGrids(Nothing)
    End Sub

    ''' <summary>Shows a column for each field of the grid's rows.</summary>
    Private Shared Sub ShowFieldColumns(loGrid As DevExpress.XtraGrid.GridControl)
        Dim loView = CType(loGrid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim loRows = TryCast(loGrid.DataSource, DataView)
        If loRows Is Nothing Then Exit Sub
        For Each loField As DataColumn In loRows.Table.Columns
            Dim loColumn = If(loView.Columns.ColumnByFieldName(loField.ColumnName), loView.Columns.AddField(loField.ColumnName))
            loColumn.Visible = True
        Next
    End Sub

    ''' <summary>Shows the fields kept on each tab for the client found.</summary>
    Private Sub ShowTabFields(pcClientCode As String)
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & pcClientCode, "ocurtabs¥O¥R¥"}
        Dim ldtFields = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmastertabs", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtFields Is Nothing Then Exit Sub
        ShowTabGrids(ldtFields)
        For Each loTab In KeptTabs()
            Dim loTabFields = TabFields(loTab)
            For Each ldrField As DataRow In ldtFields.Select("ctab = '" & loTab.GetType().Name & "'")
                Dim loField = loTabFields.FirstOrDefault(Function(f) f.Name = ldrField("cfield").ToString())
                If loField Is Nothing Then Continue For
                If TypeOf loField Is CheckEdit Then
                    CType(loField, CheckEdit).Checked = CBool(ldrField("cvalue"))
                ElseIf TypeOf loField Is DateEdit Then
                    loField.EditValue = CDate(ldrField("cvalue"))
                Else
                    loField.EditValue = ldrField("cvalue").ToString()
                End If
            Next
        Next
    End Sub
End Class

Partial Public Class FrmClientMaster_New
    ''' <summary>The signed-in user the client master is open for, whom the KRA tab's handlers (UsrKRADetails.15) ask for.</summary>
    Friend ReadOnly Property UserName As String
        Get
            Return gcUserId
        End Get
    End Property
End Class
