' Members that frmAddressChangeMaster (Client Address Modification, group A1-client-modification) calls and no file
' declares: each with only what its callers use.
Partial Public Class frmAddressChangeMaster
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Public Delegate Sub CustomEvent1EventHandler()
    Public Delegate Sub CustomEvent2EventHandler()
    Public Delegate Sub CustomEvent3EventHandler()
    Public Delegate Sub CustomEvent4EventHandler()
    Public Delegate Sub CustomEvent5EventHandler()
    Public Delegate Sub CustomEvent6EventHandler()
    ' The toolbar events the form's ItemClick (frmAddressChangeMaster.8) raises; no piece handles them.
    Private Event cmdAdd_Click()
    Private Event cmdCancel_Click()
    Private Event cmdRefresh_Click()
    Private Event CmdPreview_Click()
    Private Event cmdexit_Click()

    ' The menu item that opens the screen (IMenuDetails); frmAddressChangeMaster.4, which waits, enables it again as the
    ' screen closes.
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
    Private mcobjectmode As String = ""
    Private mcclientid As String = ""
    Private intmainidentry As Integer
    Private tblfilldisplay As DataTable

    ' Shows the client of this common client number from the navigator's list (the quick search's pick, the list's
    ' first row or the client shown before a cancel) as the client master keeps it: its code, name, mobile number,
    ' e-mail and CDSL BO id (sp_clientmasterrecord), and its CDSL and NSDL addresses and contacts from the client
    ' master's CDSL and NSDL tabs' fields (sp_clientmastertabs), by the names this screen's fields share with those tabs'.
    Private Sub SearchDetailsOnId(ByVal pcClientId As String)
        mcclientid = pcClientId
        For Each row As DataRow In tblfilldisplay.Rows
            If row(0).ToString() = pcClientId Then ctxtclientcode.Text = row(1).ToString()
        Next
        Dim loRecord As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtclientcode.Text.Trim(), "ocurclient¥O¥R¥"}
        Dim ldtClient = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmasterrecord", loRecord, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtClient Is Nothing OrElse ldtClient.Rows.Count = 0 Then Exit Sub
        With ldtClient.Rows(0)
            ctxtClientName.Text = .Item("cclientname").ToString()
            ctxtGenMobileNo.Text = .Item("cmobilenumber").ToString()
            ctxtGencorreemail.Text = .Item("cemailid").ToString()
            ctxtCdslBoId.Text = .Item("cclientboid").ToString()
        End With
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtclientcode.Text.Trim(), "ocurtabs¥O¥R¥"}
        Dim ldtFields = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmastertabs", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtFields Is Nothing Then Exit Sub
        For Each ldrField As DataRow In ldtFields.Select("ctab = 'UsrCDSLDetails' or ctab = 'UsrNSDLDetails'")
            Dim loField = TryCast(Controls.Find(ldrField("cfield").ToString(), True).FirstOrDefault(), DevExpress.XtraEditors.TextEdit)
            If loField IsNot Nothing AndAlso Not TypeOf loField Is DevExpress.XtraEditors.DateEdit Then loField.EditValue = ldrField("cvalue").ToString()
        Next
    End Sub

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

    Friend Function Skalmf_QueriesExecute(ByVal pcQuery As String, ByVal parameters As ArrayList, ByVal pcEmpty As String, ByVal pcParam As String, ByVal pcKey As String, ByVal pnOption As Integer) As Object
        Throw New NotSupportedException(pcQuery & ": another program's named query")
    End Function
End Class
