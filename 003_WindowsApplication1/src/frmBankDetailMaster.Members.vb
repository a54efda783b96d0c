' Members that frmBankDetailMaster's load, display, save and close pieces (.3, .4, .5, .22) call and no file declares: the
' names of the other programs these pieces come from, each with only what its callers use, handing on to this
' program's own helpers. The client's bank rows are the client master's (tblldclbankdetails), read and changed
' through db/135_bank_modification.sql.
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraEditors

Partial Public Class frmBankDetailMaster
    ' The other program's settings (16: relationship id and bank status shown), which this program does not give.
    Private ReadOnly gobjSettings(16) As String
    ' The default mode image combo's items and the blank row text of the look-ups.
    Private Const gstrDEFAULTMODE As String = "Y"
    Private Const gstrDEFAULTMODEDESC As String = "Default"
    Private Const gstrNONDEFAULTMODE As String = "N"
    Private Const gstrNONDEFAULTMODEDESC As String = "Non Default"
    Private Const gstrBLANKROW As String = ""
    Private Const gstrNO As String = "No"
    ' The save's look-up source, other DP id and server addresses: the page is this program's procedure
    ' (trnasactionxmlrcv), reached through its own connection.
    Private gLookupSource As DataTable
    Private strDPID As String = ""
    Private ReadOnly ServiceIPAddress As String = ""
    Private ReadOnly strUserBackenIP As String = ""
    Private ReadOnly strServerList() As String = {""}

    ' The close and browse piece (.3): its close flags, the screen's own connection of the other program (never opened
    ' here: this program's screens share the login's), its toolbar and common functions under other names, its
    ' multi-firm builder (TORVEDOR's) and the other program's database name.
    Private FlagtoCloseForm As Boolean
    Private exitFlag As Boolean
    Private mainFlag As Boolean
    Private M_WhereCondition_Report As String
    Private objPropert As Object
    Private m_Property As New LDcommonFunctions
    Private objComm As New LDToolBar
    Private ReadOnly objConnection As New TORVEDOR.clsconnection
    Private ReadOnly ClsLDVAR As New TORVEDOR.clsClientMaster
    Private ReadOnly gb_CCMDB As String = ""
    Private cfeildbankaccnoenter As String = ""
    Private lgenrateinsertmultifirm As Boolean
    Private cfunselectdbfirm As String
    Private ReadOnly repeditldfirmnamechkBOX As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private gc_CELEID_CODE As String
    Private mcStatusString As String
    Private mcEditBankAccNo As String
    Private mcCurrentBankAccNo As String

    ''' <summary>The client of the code chosen in the browse or search, shown as the code box shows it.</summary>
    Private Sub CallMainBrow(ByVal pcCode As String)
        FillClientDetails(pcCode)
    End Sub

    ''' <summary>The rows of the other program's query through this program's connection.</summary>
    Private Function Fnar_FillDataTable(ByVal pcSql As String, ByVal pcDatabase As String) As DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), "")
    End Function

    ''' <summary>The signed-in user, the maker the status bar shows.</summary>
    Private ReadOnly Property gstrLoginName As String
        Get
            Return gcUserId
        End Get
    End Property

    ''' <summary>
    ''' The client entered in the code box: its name and account type from the client master's record and its bank
    ''' rows; Edit is offered once a client is shown.
    ''' </summary>
    Private Sub FillClientDetails(ByVal pcClientCode As String)
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & pcClientCode.Trim(), "ocurclient¥O¥R¥"}
        Dim ldtClient = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmasterrecord", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        mcclientcode = ""
        ctxtClientName.Text = ""
        leAcType.EditValue = Nothing
        If ldtClient IsNot Nothing AndAlso ldtClient.Rows.Count > 0 Then
            mcclientcode = ldtClient.Rows(0).Item("cclientcode").ToString()
            ctxtClientName.Text = ldtClient.Rows(0).Item("cclientname").ToString()
            leAcType.EditValue = ldtClient.Rows(0).Item("naccounttype")
        End If
        bh_fillgrid(mcclientcode)
        bh_setbuttonstatus()
    End Sub

    ''' <summary>The client's bank rows in the grid, the first shown in the L&amp;D bank fields as the save reads them.</summary>
    Private Sub bh_fillgrid(ByVal pcClientCode As String)
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & pcClientCode, "ocurbank¥O¥R¥"}
        Dim ldtBanks = TryCast(LD_ExecProcedure("ZENSATRO.sp_bankmodificationrows", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        grConldbankdetails.DataSource = ldtBanks
        If ldtBanks Is Nothing OrElse ldtBanks.Rows.Count = 0 Then Exit Sub
        With ldtBanks.Rows(0)
            leldBankName.EditValue = .Item("LEBAD_BENEF_BANK_CODE").ToString()
            leldBankName.Text = .Item("LEBAD_BENEF_BANK_NAME").ToString()
            ctxtldbankacno.Text = .Item("LEBAD_BENEF_ACCT_NO").ToString()
            leldbankactype.EditValue = .Item("LEBAD_BENEF_ACCT_TYPE").ToString()
            leldbankactype.Text = .Item("LEBAD_BENEF_ACCT_TYPE").ToString()
            ctxtldbrcode.Text = .Item("LEBAD_BENEF_ACCT_IFSC_CODE").ToString()
            ctxtldbankmicr.Text = .Item("LEBAD_BENEF_MICR_CODE").ToString()
            leldbankpoaflag.EditValue = .Item("LEBAD_BENEF_POA_FLAG").ToString()
            leldbankpoaflag.Text = .Item("LEBAD_BENEF_POA_FLAG").ToString()
            leldproddesc.EditValue = .Item("LEBAD_BNFRY_PROD_NEW_EXISTING")
            leldbankdefaultmode.EditValue = .Item("LEBAD_BENEF_BANK_DEFAULT_MODE").ToString()
            leldbankdefaultmode.Text = .Item("LEBAD_BENEF_BANK_DEFAULT_MODE").ToString()
            CtxtClientNameasprBank.Text = .Item("LEBAD_BENEF_BANK_NAME_ASPER_DATABASE").ToString()
        End With
    End Sub

    ''' <summary>Edit is offered while a client is shown and no change is open.</summary>
    Private Sub bh_setbuttonstatus()
        For Each loItem As DevExpress.XtraBars.BarItem In brMainMenu.Items
            If loItem.Caption = "Edit" Then loItem.Enabled = (Pstate = "" AndAlso mcclientcode <> "")
        Next
    End Sub

    ''' <summary>Add (A) or Edit (E) opens the bank fields of the client shown for a change; Escape or Cancel drops it.</summary>
    Private Sub bh_openchange(ByVal pcState As String)
        If mcclientcode = "" Then Exit Sub
        Pstate = pcState
        LdComFunc.LD_EnableChange(Me, True)
        LdMenuToolbar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        ctxtclientcode.Enabled = False
        ctxtClientName.Enabled = False
        leAcType.Enabled = False
        DNFillDisplay.Enabled = False
        If pcState = "A" Then
            For Each loBox As BaseEdit In {ctxtldbankacno, ctxtldbrcode, ctxtldbankmicr, CtxtClientNameasprBank, leldBankName, leldbankactype, leldbankpoaflag, leldbankdefaultmode, leldproddesc}
                loBox.EditValue = Nothing
            Next
        End If
    End Sub
    Private Sub frmBankDetailMaster_Add() Handles Me.RaiseCadd
        bh_openchange("A")
    End Sub
    Private Sub frmBankDetailMaster_Edit() Handles Me.RaiseCedit
        bh_openchange("E")
    End Sub

    ''' <summary>Validates every field open for entry before the save, as each field's own check does.</summary>
    Private Sub ch_validateall()
        ValidateChildren(ValidationConstraints.Enabled)
    End Sub

    ''' <summary>A value typed in a look-up's box is one of its list (the first column), or none is typed.</summary>
    Private Function LD_Validatetextboxlookup(ByVal pdtSource As DataTable, ByVal pcValue As String) As Boolean
        If String.IsNullOrEmpty(pcValue) Then Return True
        Return pdtSource IsNot Nothing AndAlso pdtSource.Rows.Cast(Of DataRow).Any(Function(r) r(0).ToString() = pcValue)
    End Function

    ''' <summary>
    ''' The other program's server page (InsertUpdate.aspx): this program's procedure of the page's name, given the
    ''' entries in order (the tag, then each NAME=value field's value), through the signed-in connection.
    ''' </summary>
    Private Function trnasactionxmlrcv(ByVal pcPage As String, ByVal paFields As ArrayList, ByVal pcServiceIP As String,
                                       ByVal pcBackendIP As String, ByVal pcServer As String, ByVal pnMode As Integer) As String
        Return ExecProcedure("ZENSATRO." & IO.Path.GetFileNameWithoutExtension(pcPage), paFields, gcUserId, gcUserPass, gcDataString(0), pnMode)
    End Function

    ''' <summary>The mutual fund banks, which this program keeps in no table apart from the client's banks: none.</summary>
    Private Sub MFBankdetailsload()
        tbBankDetailmast = New DataTable
    End Sub
    ''' <summary>The mutual fund bank of this code in its box.</summary>
    Private Sub MFBankdetailsdisp(ByVal pcBankCode As String)
        leMFBankName.EditValue = pcBankCode
    End Sub
    ' The bank status box and the customer UID look-ups show only under the other program's setting 16, which this
    ' program does not give (gobjSettings): the load has no list to give them.
    Private Sub cdslBankStatusload()
    End Sub
    Private Sub AddCustUIDControlsToLookup(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    ' loadclientdetail (.5), which nothing calls, loads an account's multi-firm, POA and bank grids of the other
    ' program; this program keeps a client's banks only (bankdetails shows them), so the others have nothing to load.
    Private Sub bankdetails(ByVal pnAccount As Integer)
        bh_fillgrid(mcclientcode)
    End Sub
    Private Sub gridviewmultiload(ByVal pnAccount As Integer)
    End Sub
    Private Sub getmultifirmdetail()
    End Sub
    Private Sub Mulitifirm_multi(ByVal pnAccount As Integer)
    End Sub
    Private Sub poaflag_multi(ByVal pnAccount As Integer)
    End Sub
    Private Sub poadetail(ByVal pnAccount As Integer)
    End Sub
    Private Sub GridItemsAdded(ByVal pnAccount As Integer)
    End Sub

    ' The CDSL MICR check (.22) while a mode is open (strMode, which no piece sets): a MICR is nine digits.
    Private Function GetMicrValue(ByVal pcMicr As String) As String
        Return pcMicr.Trim()
    End Function
    Private Function ValidateMicr(ByVal pcQuery As String, ByVal pcMicr As String, ByRef pcResult As String) As Boolean
        pcResult = pcMicr
        Return pcMicr Like "#########"
    End Function

    ' The other program's error handler class of .22: the program's own error handling.
    Private NotInheritable Class ErrorHandler
        Friend Shared Sub ShowError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    Private Sub CatchExceptionToErrorlog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub CloseWaitForm()
        WaitForm.Instance = False
    End Sub
End Class

' The other program's error hand-off from a piece: the program's own error handling.
Friend Module BankDetailMasterExtensions
    <Extension()>
    Friend Sub Sending(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Module
