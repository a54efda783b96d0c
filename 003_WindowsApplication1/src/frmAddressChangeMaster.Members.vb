' Members that frmAddressChangeMaster (Client Address Modification) calls and no file
' declares: each with only what its callers use.
Partial Public Class frmAddressChangeMaster
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Public Delegate Sub CustomEvent1EventHandler()
    Public Delegate Sub CustomEvent2EventHandler()
    Public Delegate Sub CustomEvent3EventHandler()
    Public Delegate Sub CustomEvent4EventHandler()
    Public Delegate Sub CustomEvent5EventHandler()
    Public Delegate Sub CustomEvent6EventHandler()
    ' The toolbar events the form's ItemClick (frmAddressChangeMaster.8) raises: Add and Exit are handled below, the
    ' others by no piece.
    Private Event cmdAdd_Click()
    Private Event cmdCancel_Click()
    Private Event cmdRefresh_Click()
    Private Event CmdPreview_Click()
    Private Event cmdexit_Click()
    ' The save (frmAddressChangeMaster.6) handles it.
    Private Event SaveClick()

    ' The menu item that opens the screen (IMenuDetails); Exit (and frmAddressChangeMaster.4, which waits) enables it
    ' again as the screen closes.
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuAddressMast
        End Get
    End Property

    ' The form's set-up after InitializeComponent: the controls are made and laid out there, and the Load
    ' (frmAddressChangeMaster.8) builds the toolbar and the navigator's list, so nothing is left to it.
    Private Sub InitForm()
    End Sub

    ' The other program's names the Load and its keys call for this program's toolbar and screen helpers.
    Private ReadOnly Property clsmnu As LDToolBar
        Get
            Return ToolBar
        End Get
    End Property
    Private ReadOnly Property clsdlgmodify As LDcommonFunctions
        Get
            Return lc
        End Get
    End Property
    Private ReadOnly clspk As New AddressChangeSettings
    Private ReadOnly clscom As AddressChangeSettings = clspk
    Private ReadOnly fcommon As AddressChangeSettings = clspk
    Private ReadOnly asgnmodifycommon As AddressChangeSettings = clspk
    ' The edit mode (clspk.msgm, clspk.msgadd, or blank), the client shown and the navigator's list of clients.
    ' The other program's names the save (frmAddressChangeMaster.6) reads: its settings and query helpers (clspk), the
    ' client's form id (its common client number) and SBU type (the parts it has: L&D 1, CDSL 2, NSDL 4, which
    ' SearchDetailsOnId finds), the builders' form, and the flags it sets where the CDSL and NSDL addresses are the L&D's.
    Private ReadOnly GV_Parameters As AddressChangeSettings = clspk
    Private ReadOnly objDBL As AddressChangeSettings = clspk
    Private ReadOnly objDBT As AddressChangeSettings = clspk
    Private ReadOnly P_FormID As String = "frmAddressChangeMaster"
    Private P_SBUTYPE As Integer
    Private pcdslpermaddress, pcdslcorraddress, pnsdlpermaddress, pnsdlcorraddress As String
    Private ReadOnly Property RTAFormId As Integer
        Get
            Return CInt(Val(mcclientid))
        End Get
    End Property
    Private mcobjectmode As String = ""
    Private mcclientid As String = ""
    Private intmainidentry As Integer
    Private tblfilldisplay As DataTable

    ' Shows the client of this common client number from the navigator's list (the quick search's pick, the list's
    ' first row or the client shown before a cancel) as the client master keeps it: its code, name, mobile number,
    ' e-mail and CDSL BO id (sp_clientmasterrecord), its L&D address and contact (sp_addresschangerecord), and its CDSL
    ' and NSDL addresses and contacts from the client master's CDSL and NSDL tabs' fields (sp_clientmastertabs), by the
    ' names this screen's fields share with those tabs'. The fields are cleared first (mksetblankvalues).
    Private Sub SearchDetailsOnId(ByVal pcClientId As String)
        mcclientid = pcClientId
        mksetblankvalues()
        For Each row As DataRow In tblfilldisplay.Rows
            If row(0).ToString() = pcClientId Then ctxtclientcode.Text = row(1).ToString()
        Next
        Dim loRecord As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtclientcode.Text.Trim(), "ocurclient¥O¥R¥"}
        Dim ldtClient = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmasterrecord", loRecord, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtClient Is Nothing OrElse ldtClient.Rows.Count = 0 Then Exit Sub
        With ldtClient.Rows(0)
            P_SBUTYPE = If(.Item("cbranchcode").ToString() <> "", 1, 0) + If(.Item("ccdslbranch").ToString() <> "", 2, 0) + If(.Item("cnsdlbranch").ToString() <> "", 4, 0)
            ctxtClientName.Text = .Item("cclientname").ToString()
            ctxtGenMobileNo.Text = .Item("cmobilenumber").ToString()
            ctxtGencorreemail.Text = .Item("cemailid").ToString()
            ctxtCdslBoId.Text = .Item("cclientboid").ToString()
        End With
        Dim loAddress As New ArrayList From {"oresult¥O¥C¥", "inclient¥I¥N¥" & mcclientid, "ocuraddress¥O¥R¥"}
        Dim ldtAddress = TryCast(LD_ExecProcedure("ZENSATRO.sp_addresschangerecord", loAddress, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtAddress IsNot Nothing AndAlso ldtAddress.Rows.Count > 0 Then
            For Each loColumn As DataColumn In ldtAddress.Columns
                CType(Controls.Find(loColumn.ColumnName, True)(0), DevExpress.XtraEditors.TextEdit).EditValue = ldtAddress.Rows(0)(loColumn).ToString()
            Next
        End If
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtclientcode.Text.Trim(), "ocurtabs¥O¥R¥"}
        Dim ldtFields = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmastertabs", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtFields Is Nothing Then Exit Sub
        For Each ldrField As DataRow In ldtFields.Select("ctab = 'UsrCDSLDetails' or ctab = 'UsrNSDLDetails'")
            Dim loField = TryCast(Controls.Find(ldrField("cfield").ToString(), True).FirstOrDefault(), DevExpress.XtraEditors.TextEdit)
            If loField IsNot Nothing AndAlso Not TypeOf loField Is DevExpress.XtraEditors.DateEdit Then loField.EditValue = ldrField("cvalue").ToString()
        Next
    End Sub

    ' Add (cmdAdd_Click, which the toolbar raises) opens the client shown for a change: its fields are freed and, as
    ' LD_EnableDisableToolBar sets them for an edit, Save, Refresh and Exit stay on; Escape (GarvivelCancel) ends it.
    Private Sub ModifyClient() Handles Me.cmdAdd_Click
        If mcclientid = "" Then Exit Sub
        mcobjectmode = clspk.msgm
        clsdlgmodify.LD_EnableChange(Me, True)
        clsmnu.LD_EnableDisableToolBar(brMainMenu, "Edit")
    End Sub

    ' Cancel (cmdCancel_Click) ends a change, as Escape does.
    Private Sub CancelChange() Handles Me.cmdCancel_Click
        GarvivelCancel()
    End Sub

    ' Exit closes the screen and gives its menu item back.
    Private Sub CloseScreen() Handles Me.cmdexit_Click
        Menu.Enabled = True
        Close()
    End Sub

    ''' <summary>
    ''' The save's own save (frmAddressChangeMaster.6) of one client, the one shown or, for the PAN-wise update, another
    ''' of its PAN: by its form id (common client number) and its SBU type, it keeps the screen's fields of the parts the
    ''' client has (the LD tab's address and contact, the CDSL and NSDL tabs' fields) through sp_addresschange. On a
    ''' refusal it shows the procedure's reason and answers False, so the save stops.
    ''' </summary>
    Private Function savecode(ByVal pnFormId As Integer, ByVal pnSbuType As Integer) As Boolean
        Dim TabFields = Function(poTab As TabPage, pnPart As Integer) If((pnSbuType And pnPart) = 0, "", String.Join(vbLf,
            poTab.Controls.OfType(Of DevExpress.XtraEditors.TextEdit)().Where(Function(f) Not TypeOf f Is DevExpress.XtraEditors.DateEdit).
            Select(Function(f) f.Name & "=" & Convert.ToString(f.EditValue).Replace(vbLf, " "))))
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "inclient¥I¥N¥" & pnFormId, "icldfields¥I¥C¥" & TabFields(TabLD, 1),
            "iccdslfields¥I¥C¥" & TabFields(TabCDSL, 2), "icnsdlfields¥I¥C¥" & TabFields(TabNSDL, 4)}
        Dim lcResult = CStr(LD_ExecProcedure("ZENSATRO.sp_addresschange", loFields, gcUserId, gcUserPass, gcDataString(0), 1))
        If Not lcResult.StartsWith("99") Then
            WaitForm.Instance("", Nothing) = False
            DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "Client Master - " & Text, MessageBoxButtons.OK)
            Return False
        End If
        Return True
    End Function

    ' After a save (or its Cancel) the screen leaves the change and shows the client as it is kept (GarvivelCancel).
    Private Sub refreshctrl()
        GarvivelCancel()
    End Sub

    ' A CDSL client's BO id: its 16 digits.
    Private Function checkBOID(ByVal pcBoId As String) As Boolean
        If pcBoId.Length = 16 AndAlso pcBoId.All(AddressOf Char.IsDigit) Then Return True
        DevExpress.XtraEditors.XtraMessageBox.Show("BO ID should be 16 digits", "Client Master - " & Text, MessageBoxButtons.OK)
        ctxtCdslBoId.Focus()
        Return False
    End Function

    ' The GST number checks the save makes when a GST number is given are frmAddressChangeMaster.23's, which waits: they
    ' read another program's state list (lms_master_state) under its settings (CommonConfig).
    Private Function checkgstno(ByVal gstno As String) As Boolean
        Throw New NotSupportedException("checkgstno: another program's state list")
    End Function
    Private Function checkCDSLgstno(ByVal gstno As String) As Boolean
        Return checkgstno(gstno)
    End Function
    Private Function checkNSDLgstno(ByVal gstno As String) As Boolean
        Return checkgstno(gstno)
    End Function

    ' Puts the navigator on the client shown.
    Private Sub DetailsDisplay()
        For i = 0 To tblfilldisplay.Rows.Count - 1
            If tblfilldisplay.Rows(i)(0).ToString() = mcclientid Then DnFillDisplay.Position = i
        Next
    End Sub
End Class

''' <summary>
''' The other program's settings and query helpers that the address change's Load (frmAddressChangeMaster.8) reads
''' under clspk, clscom, fcommon and asgnmodifycommon: the toolbar's button names, the edit modes, the client list the
''' navigator pages through (this program's tblclmast) and its settings, which this program never sets (setting 16
''' blank: the PAN-wise list shows). Its named queries (Skalmf) are that program's and don't run here.
''' </summary>
Friend Class AddressChangeSettings
    Friend ReadOnly blank As String = ""
    Friend ReadOnly strAdd As String = "Add"
    Friend ReadOnly strSave As String = "Save"
    Friend ReadOnly strCancel As String = "Cancel"
    Friend ReadOnly strRefresh As String = "Refresh"
    Friend ReadOnly strPreview As String = "Preview"
    Friend ReadOnly strExit As String = "Exit"
    Friend ReadOnly msgm As String = "M"
    Friend ReadOnly msgadd As String = "A"
    Friend ReadOnly messagelosechanges As String = ""
    Friend ReadOnly mcsettings As String() = Enumerable.Repeat("", 21).ToArray()
    Friend ReadOnly mcclientmst_table As String = "tblclmast"
    Friend ReadOnly fldclientid As String = "ncommonclientnumber"
    Friend ReadOnly intone As String = "01"
    Friend ReadOnly mcallledgerino As String = ""
    Friend ReadOnly mccompanynumber As String = ""
    Friend ReadOnly msgEmptyValue As String = ""
    Friend ReadOnly fldparam As String = ""
    Friend ReadOnly mcindikeys As String() = {""}
    Friend ReadOnly Odbc_update_clientmaster_fillbranchname As String = "Odbc_update_clientmaster_fillbranchname"
    Friend rewardTestSearchOption As String = ""

    Friend Sub MyGarvivel_GeneralException(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub

    ' The navigator's list: the table's clients by their key (the common client number), with code and name, by code.
    Friend Function getfilldnanddisplay(ByVal pcTable As String, ByVal pnOption As Integer, ByVal pcKey As String) As String
        Return "select " & pcKey & ", cclientcode, cclientname from zensatro." & pcTable & " order by cclientcode"
    End Function

    Friend Function dataretrieve(ByVal pcSql As String, ByVal pcKey As String) As DataTable
        Dim lcErr As String = ""
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
    End Function

    ' The save's connection: this program's database is Oracle, so the save sends its client query encrypted, salted
    ' with a trailing comment (OraHashValue); GetRecord reads it back and gives its first value.
    Friend ReadOnly CompCode As String = "ORACLE"
    Friend OraHashValue As Single
    Friend Function GetRecord(ByVal pcSql As String, ByVal pcCompCode As String) As String
        If pcCompCode = CompCode Then pcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSql)
        Dim ldt = dataretrieve(pcSql, "")
        Return If(ldt IsNot Nothing AndAlso ldt.Rows.Count > 0, ldt.Rows(0)(0).ToString(), "")
    End Function

    ' The save's duplicate check: the clients (their codes, as Clientcode) with this e-mail or mobile number; all of them
    ' where the family shares it (the save allows one), else the others than the client shown.
    Friend Function getDuplicateEmailMobile(ByVal pcFormId As String, ByVal pnOption As Integer, ByVal pcKind As String, ByVal pcValue As String,
                                            ByVal pcPan As String, ByVal pcClientCode As String, ByVal pnFormId As Integer, ByVal pcFamily As String, ByVal pcCompCode As String) As String
        Return "select m.cclientcode Clientcode from zensatro.tblclmast m join zensatro.tblcldetails d on d.ncommonclientnumber = m.ncommonclientnumber" &
            " where d." & If(pcKind = "Email", "cemailid", "cmobilenumber") & " = '" & pcValue.Replace("'", "''") & "'" & If(pcValue = "", " and 1 = 0", "") &
            If(pcFamily = "", " and m.cclientcode <> '" & pcClientCode.Replace("'", "''") & "'", "")
    End Function

    ' The PAN-wise update's clients: the form id (common client number) and SBU type of each client of this PAN.
    Friend Function getgeneralinfo(ByVal pcFormId As String, ByVal pnOption As Integer, ByVal pcPan As String, ByVal pnFormId As Integer, ByVal pcCompCode As String) As String
        Return "select rtaformid RTAFormId, sbutype SBUType from zensatro.wms_bseclientcodecreation where clientcode = '" & pcPan.Replace("'", "''") & "'"
    End Function

    Friend Function Skalmf_QueriesExecute(ByVal pcQuery As String, ByVal parameters As ArrayList, ByVal pcEmpty As String, ByVal pcParam As String, ByVal pcKey As String, ByVal pnOption As Integer) As Object
        Throw New NotSupportedException(pcQuery & ": another program's named query")
    End Function
End Class

Partial Public Class CCMSearchLookupEdit
    ' The keys ticked (its EditValue, comma-separated), as the PAN-wise update reads its PANs.
    Friend ReadOnly Property SelectedValues As String
        Get
            Return CStr(EditValue)
        End Get
    End Property
End Class
