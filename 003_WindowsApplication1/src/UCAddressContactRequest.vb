' Edits one address-and-contact change request held in a single AddressContRequest object. The
' constructor creates that object and binds the fields of the permanent address, correspondence
' address, contact, ID-proof and uckradetails child controls to its properties, so screen edits
' and loaded data meet in one place. Each address control is given a delegate that copies the
' other address into the request object. LoadRequestData runs two queries built by
' GetDisplayQuery, hands each result to AssignValue and ticks the sub-contact checklist items
' found in the stored text. Option Compare Text makes the plain string comparisons in this file
' case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common

Public Partial Class UCAddressContactRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations

#Region "propertyandmemberdefinition"

    ''' <summary>
    ''' Created once in InitializeComponents and used as the data source of every binding. Assigning
    ''' a new instance later would leave the controls bound to the old one.
    ''' </summary>
    Private RequestInfo As AddressContRequest


#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because InitializeComponents reads the designer-created
    ''' child controls to attach delegates and bindings.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeComponents()
    End Sub

#Region "Overrides"


    ''' <summary>
    ''' Hides one layout item in the correspondence address control and one layout group in the
    ''' permanent address control each time this control loads.
    ''' </summary>
    Private Sub UC_Load(sender As Object, e As EventArgs) Handles Me.Load
        ucCorrAddress.LayoutControlItem13.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ucPermAddress.LayoutControlGroup2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End Sub

    ''' <summary>
    ''' Returns the request object built in the constructor, so it is not Nothing once construction
    ''' has finished.
    ''' </summary>
    Public Overrides ReadOnly Property Entity As RequestStructBase
        Get
            Return RequestInfo
        End Get
    End Property


    Public Overrides ReadOnly Property RequestType As Integer
        Get
            Return 2
        End Get
    End Property

    Public Overrides ReadOnly Property NoofImageTab As Integer
        Get
            Return 2
        End Get
    End Property


#End Region

#Region "InitializeAndLoadComponents"

    Private Sub InitializeComponents()
        ucCorrAddress.CopyAddress = AddressOf CopyPermAddressToCorrAddress
        ucPermAddress.CopyAddress = AddressOf CopyCorrAddressToPermAddress
        RequestInfo = New AddressContRequest
        DataBindControls()

    End Sub


    ''' <summary>
    ''' Binds each child control to a property of RequestInfo by name. Text boxes use "text", while
    ''' lookups, check boxes and date edits mostly use "editvalue". Each string must name a property
    ''' that RequestInfo exposes.
    ''' </summary>
    Private Sub DataBindControls()
        '  Copy From CorrAddress
        Dim bind As Binding
        bind = ucPermAddress.ctxtAdd1.DataBindings.Add("text", RequestInfo, "PermAddress1")
        bind = ucPermAddress.ctxtAdd2.DataBindings.Add("text", RequestInfo, "PermAddress2")
        bind = ucPermAddress.ctxtAdd3.DataBindings.Add("text", RequestInfo, "PermAddress3")
        bind = ucPermAddress.LocationCombo.TxtEditCountry.DataBindings.Add("text", RequestInfo, "PermCountry")
        bind = ucPermAddress.LocationCombo.TxtEditState.DataBindings.Add("text", RequestInfo, "PermState")
        bind = ucPermAddress.LocationCombo.TxtEditCity.DataBindings.Add("text", RequestInfo, "PermCity")
        bind = ucPermAddress.ntxtPinCode.DataBindings.Add("text", RequestInfo, "PermPinCode")
        '  Copy Till here From CorrAddress 
        '  End binding for PermanentAddress
        bind = ucPermAddress.chkpreferenceflag.DataBindings.Add("editvalue", RequestInfo, "preferencePermanent")
        bind = ucPermAddress.leAddDocProof.DataBindings.Add("editvalue", RequestInfo, "PermProofCode")
        bind = ucPermAddress.ctxtProofId.DataBindings.Add("text", RequestInfo, "PermProofId")

        bind = ucPermAddress.dteProofIssueDt.DataBindings.Add("editvalue", RequestInfo, "PermProofDateOfissue")

        bind = ucPermAddress.dteProofExpiryDt.DataBindings.Add("editvalue", RequestInfo, "PermProofDateOfexpiry")

        '  Here you Go for The Corr Address
        bind = ucCorrAddress.ctxtAdd1.DataBindings.Add("text", RequestInfo, "CorrAddress1")
        bind = ucCorrAddress.ctxtAdd2.DataBindings.Add("text", RequestInfo, "CorrAddress2")
        bind = ucCorrAddress.ctxtAdd3.DataBindings.Add("text", RequestInfo, "CorrAddress3")
        bind = ucCorrAddress.LocationCombo.TxtEditCountry.DataBindings.Add("text", RequestInfo, "CorrCountry")
        bind = ucCorrAddress.LocationCombo.TxtEditState.DataBindings.Add("text", RequestInfo, "CorrState")
        bind = ucCorrAddress.LocationCombo.TxtEditCity.DataBindings.Add("text", RequestInfo, "CorrCity")
        bind = ucCorrAddress.ntxtPinCode.DataBindings.Add("text", RequestInfo, "CorrPinCode")
        bind = ucCorrAddress.leAddDocProof.DataBindings.Add("editvalue", RequestInfo, "CorrProofCode")
        bind = ucCorrAddress.ctxtProofId.DataBindings.Add("text", RequestInfo, "CorrProofId")

        bind = ucCorrAddress.dteProofIssueDt.DataBindings.Add("editvalue", RequestInfo, "CorrProofDateOfIssue")

        bind = ucCorrAddress.dteProofExpiryDt.DataBindings.Add("editvalue", RequestInfo, "CorrProofDateOfExpiry")

        bind = ucCorrAddress.ctxtgstno.DataBindings.Add("text", RequestInfo, "CorrGstNumber")
        bind = ucCorrAddress.leservicestate.DataBindings.Add("editvalue", RequestInfo, "CorrGstCode")
        ' Contact Details

        bind = ucContact.ntxtResNo.DataBindings.Add("text", RequestInfo, "CorrResTelNo")
        bind = ucContact.ntxtOffNo.DataBindings.Add("text", RequestInfo, "CorrOffTelNo")
        bind = ucContact.ntxtMobNo.DataBindings.Add("text", RequestInfo, "CorrMobNo")
        bind = ucContact.ntxtFaxNo.DataBindings.Add("text", RequestInfo, "CorrFaxNo")
        bind = ucContact.ctxtEmail.DataBindings.Add("text", RequestInfo, "CorrEmail")
        bind = ucContact.ctxtEmailCC.DataBindings.Add("text", RequestInfo, "CorrEmailCC")
        bind = ucContact.ntxtMobNo1.DataBindings.Add("text", RequestInfo, "CorrMobNo1")
        bind = ucContact.cTxtStdCode.DataBindings.Add("text", RequestInfo, "ResStdCode")
        bind = ucContact.leMobileRelation.DataBindings.Add("editvalue", RequestInfo, "CorrMobRelation")
        bind = ucContact.leEmailRelation.DataBindings.Add("editvalue", RequestInfo, "CorrEmailRelation")
        bind = ucContact.chkMobile.DataBindings.Add("editvalue", RequestInfo, "BlankMobilePhn")
        bind = ucContact.chkEmail.DataBindings.Add("editvalue", RequestInfo, "BlankEmailId")
        ' The checked combo's text is bound to subContact. LoadRequestData also sets the item
        ' check states from the same stored value.
        bind = ucContact.ctxtSubContactDetails.DataBindings.Add("text", RequestInfo, "subContact")
        '  End IT for Contact details


        '    Id Proof-Kit
        bind = UcidProofRequest1.leIdDocProof.DataBindings.Add("editvalue", RequestInfo, "KitProofCode")
        bind = UcidProofRequest1.ctxtIdNo.DataBindings.Add("text", RequestInfo, "KitProofId")

        bind = UcidProofRequest1.ctxtPlaceofIssue.DataBindings.Add("text", RequestInfo, "KitProofPlaceOfIssue")


        ' Unlike the address proof dates, both kit proof dates bind through "text" rather than
        ' "editvalue".
        bind = UcidProofRequest1.dteDateofIssue.DataBindings.Add("text", RequestInfo, "KitProofDOI")

        bind = UcidProofRequest1.dteDateofExpiry.DataBindings.Add("text", RequestInfo, "KitProofDOE")


        '  End id proof-kit
        '  Kraddress
        bind = uckradetails.ctxtFatherName.DataBindings.Add("text", RequestInfo, "fatherName")
        bind = uckradetails.leGender.DataBindings.Add("editvalue", RequestInfo, "gender")
        bind = uckradetails.leMaritalStatus.DataBindings.Add("editvalue", RequestInfo, "maritalStatus")


        bind = uckradetails.ddpDob.DataBindings.Add("editvalue", RequestInfo, "Dob")
        bind = uckradetails.leNationalityCode.DataBindings.Add("editvalue", RequestInfo, "citizenship")
        bind = uckradetails.leNationalityother.DataBindings.Add("editvalue", RequestInfo, "citizenshipOther")
        bind = uckradetails.leOccupationCode.DataBindings.Add("editvalue", RequestInfo, "occupationCode")
        bind = uckradetails.ctxtOccupationOther.DataBindings.Add("text", RequestInfo, "OccupationOther")
        bind = uckradetails.leDocsub.DataBindings.Add("editvalue", RequestInfo, "docSubCode")

        bind = uckradetails.ctxtIPVName.DataBindings.Add("text", RequestInfo, "IPVName")
        bind = uckradetails.ctxtIPVDesignation.DataBindings.Add("text", RequestInfo, "IPVDesignation")
        bind = uckradetails.ctxtIPVOrganization.DataBindings.Add("text", RequestInfo, "IPVOrg")

        'Body Corporate/Entity
        bind = uckradetails.ctxtplaceofincorporation.DataBindings.Add("text", RequestInfo, "placeOfIncorp")
        ' Binds to the same Dob property as ddpDob, so the incorporation date and the date of
        ' birth edit one shared value.
        bind = uckradetails.ddpdtofincorporation.DataBindings.Add("editvalue", RequestInfo, "Dob")

    End Sub

    ''' <summary>
    ''' Does not write to the correspondence controls directly. It copies the permanent address,
    ''' including proof code, proof id and proof dates, into RequestInfo's Corr properties, the
    ''' object both controls are bound to.
    ''' </summary>
    Private Sub CopyPermAddressToCorrAddress()
        RequestInfo.CorrAddress1 = ucPermAddress.ctxtAdd1.Text
        RequestInfo.CorrAddress2 = ucPermAddress.ctxtAdd2.Text
        RequestInfo.CorrAddress3 = ucPermAddress.ctxtAdd3.Text
        RequestInfo.CorrCountry = ucPermAddress.LocationCombo.TxtEditCountry.Text
        RequestInfo.CorrState = ucPermAddress.LocationCombo.TxtEditState.Text
        RequestInfo.CorrCity = ucPermAddress.LocationCombo.TxtEditCity.Text
        RequestInfo.CorrPinCode = ucPermAddress.ntxtPinCode.Text
        RequestInfo.CorrProofCode = CStr(ucPermAddress.leAddDocProof.EditValue)
        RequestInfo.CorrProofId = ucPermAddress.ctxtProofId.Text
        ' A blank or whitespace-only date becomes Nothing. Other text goes through CDate, which
        ' parses with the current culture and throws on text it cannot read as a date.
        If ucPermAddress.dteProofIssueDt.Text.Trim() = "" Then
            RequestInfo.CorrProofDateOfIssue = Nothing
        Else
            RequestInfo.CorrProofDateOfIssue = CDate(ucPermAddress.dteProofIssueDt.Text)
        End If
        If ucPermAddress.dteProofExpiryDt.Text.Trim() = "" Then
            RequestInfo.CorrProofDateOfExpiry = Nothing
        Else
            RequestInfo.CorrProofDateOfExpiry = CDate(ucPermAddress.dteProofExpiryDt.Text)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CopyPermAddressToCorrAddress. It reads the correspondence controls and writes
    ''' RequestInfo's Perm properties, with the same blank-date handling.
    ''' </summary>
    Private Sub CopyCorrAddressToPermAddress()
        RequestInfo.PermAddress1 = ucCorrAddress.ctxtAdd1.Text
        RequestInfo.PermAddress2 = ucCorrAddress.ctxtAdd2.Text
        RequestInfo.PermAddress3 = ucCorrAddress.ctxtAdd3.Text
        RequestInfo.PermCountry = ucCorrAddress.LocationCombo.TxtEditCountry.Text
        RequestInfo.PermState = ucCorrAddress.LocationCombo.TxtEditState.Text
        RequestInfo.PermCity = ucCorrAddress.LocationCombo.TxtEditCity.Text
        RequestInfo.PermPinCode = ucCorrAddress.ntxtPinCode.Text
        RequestInfo.PermProofCode = CStr(ucCorrAddress.leAddDocProof.EditValue)
        RequestInfo.PermProofId = ucCorrAddress.ctxtProofId.Text
        If ucCorrAddress.dteProofIssueDt.Text.Trim() = "" Then
            RequestInfo.PermProofDateOfIssue = Nothing
        Else
            RequestInfo.PermProofDateOfIssue = CDate(ucCorrAddress.dteProofIssueDt.Text)
        End If
        If ucCorrAddress.dteProofExpiryDt.Text.Trim() = "" Then
            RequestInfo.PermProofDateOfExpiry = Nothing
        Else
            RequestInfo.PermProofDateOfExpiry = CDate(ucCorrAddress.dteProofExpiryDt.Text)
        End If
    End Sub

    Private Sub Disposed_(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Me.RecreatingHandle Then Me.Finalize()
    End Sub

#End Region

    ''' <summary>
    ''' Builds the SQL for the current client, transaction and firm taken from FrmDalvezoPCR. A
    ''' queryType of -1 selects every column and 0 selects the key columns plus subcontact. Any
    ''' other value leaves the text empty before the optional step below.
    ''' </summary>
    Public Function GetDisplayQuery(Optional queryType As Int32 = -1) As String
        ' If queryType=-1 means load, queryType=0 mean deal columns sel query
        Dim sqlStr As String = String.Empty
        If queryType = -1 Then
            ' The transaction number is wrapped in gstrEncPrefix and gstrEncVal, and reqtype is
            ' compared with CurrentFirmNumber. The statement ends with end_quotes.
            sqlStr =
                "select * from crt_addresscont    where " & _
                   " reqcommonclientnumber=" & FrmDalvezoPCR.CurrentCommonClientNumber & " and reqtransnumber=" & gstrEncPrefix & gstrEncVal & FrmDalvezoPCR.CurrentTransNumber & gstrEncVal & " and reqtype=" & _
                   FrmDalvezoPCR.CurrentFirmNumber & " " & end_quotes
        ElseIf queryType = 0 Then
            sqlStr = "Select reqcommonclientnumber, reqtransnumber, reqtype, subcontact from crt_addresscont where " & _
            " reqcommonclientnumber=" & FrmDalvezoPCR.CurrentCommonClientNumber & " and reqtransnumber=" & gstrEncPrefix & gstrEncVal & FrmDalvezoPCR.CurrentTransNumber & gstrEncVal & " and reqtype=" & _
                   FrmDalvezoPCR.CurrentFirmNumber & " " & end_quotes
        End If
        ' Runs only when gstrFormPCR equals gstrEncrChkVal. It appends a condition comparing
        ' gstrRndmChkVal with a fresh Rnd() value, which is kept in the global gstrRndmVal. It
        ' then passes the whole statement through CommonCryptoEngine.EncryptSql and logs it both
        ' before and after encryption.
        If gstrFormPCR = gstrEncrChkVal Then
            gstrRndmVal = CStr(Rnd())
            sqlStr &= " and " & gstrRndmChkVal & "=" & gstrRndmVal
            Logger.WriteLog(LogCategory.Debug, "GetDisplayQuery: Rendm No added" & sqlStr)
            sqlStr = CommonCryptoEngine.EncryptSql(sqlStr, "")
            Logger.WriteLog(LogCategory.Debug, "GetDisplayQuery:Encrypted  " & sqlStr)
        End If
        Return sqlStr
    End Function

    ''' <summary>
    ''' The order of steps matters: the full row is assigned first, then the checklist is ticked
    ''' from it, then the subcontact query is assigned over the same object. The function returns
    ''' True whenever it completes.
    ''' </summary>
    Public Function LoadRequestData() As Boolean
        ' Create a query string passing the common client number, reqtype1, reqtransnumber
        ' In Common Data Loader Function
        Dim ldt As DataTable
        Dim SubConStr As String = ""
        Dim sqlStrings As String = ""
        ' The same gstrFormPCR value that chose encryption in GetDisplayQuery is passed to the
        ' loader with the query.
        ldt = CommonDataLoader.LoadDataTable(GetDisplayQuery(), gstrFormPCR)
        RequestInfo.AssignValue(ldt, RequestInfo)
        ' Expects the first query to return at least one row, since Rows.Item(0) throws on an
        ' empty table.
        SubConStr = ldt.Rows.Item(0)("subContact").ToString

        ' Each checklist item whose text occurs anywhere in the stored string is checked, ignoring
        ' case. For example, with a stored value of "Email, Mobile", items "Email" and "mobile"
        ' are both checked. An item whose text is part of a longer stored word also matches. Items
        ' that do not match keep their current state.
        For i As Integer = 0 To ucContact.ctxtSubContactDetails.Properties.Items.Count - 1
            sqlStrings = ucContact.ctxtSubContactDetails.Properties.Items(i).ToString
            If InStr(SubConStr, sqlStrings, CompareMethod.Text) > 0 Then
                ucContact.ctxtSubContactDetails.Properties.Items(i).CheckState = CheckState.Checked
            End If
        Next
        ' contact

        ldt = CommonDataLoader.LoadDataTable(GetDisplayQuery(0), gstrFormPCR)
        ' Assigns the second result, which holds only the four selected columns, to the request
        ' object after the checklist has been set. The table is then disposed.
        RequestInfo.AssignValue(ldt, RequestInfo)
        ldt.Dispose()

        Return True
    End Function

    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        'validation
        Return True
    End Function

    ''' <summary>
    ''' Delegates to GetDocImgQueryCommon with a fixed comma-separated list of four codes.
    ''' </summary>
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon("1,2,3,4")
    End Function

End Class
