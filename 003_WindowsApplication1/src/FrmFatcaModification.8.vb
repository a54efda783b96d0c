' Validates FATCA details for the displayed client, and optionally for several clients picked by
' PAN, through a remote service before transmission, and resets, searches and closes the form. The
' save and transmit handlers ask the user to confirm. They validate the current client, then each
' selected PAN client, and stop at the first rejection. Query text comes from
' mcclsModification.getFatcaModification with an operation code and runs through dfModule or
' dbModule. mcDopID, mcSheetName and mcClientIndex are shared form state that goes into every
' validation request. Option Compare Text makes the string comparisons here ("SC", "Locked")
' case-insensitive.
Option Compare Text
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Common
Imports System.ServiceModel
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraEditors.Repository
Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    Private mcLDToolbar As New LDToolBar
    Private mcCommonFunctions As New LDcommonFunctions
    Private mcBindingTable As DataTable
    ''' <summary>
    ''' Set to True only when the form is closed through the exit handler.
    ''' </summary>
    Private mcBlnView As Boolean
    ''' <summary>
    ''' Client number returned by the F10 quick search and passed to DisplayRecord.
    ''' </summary>
    Private mcComCLNo As Double
    Private mcClientIndex As Integer
    Private mcFatcaModificationIndex As Integer
    Private mcAccNo As String
    ''' <summary>
    ''' Sent as the "abcd" value in each validation request and cleared by ResetControls.
    ''' </summary>
    Private mcDopID As String
    ''' <summary>
    ''' Names the export file that Save deletes, and is appended to the "addr" value of each
    ''' validation request.
    ''' </summary>
    Private mcSheetName As String
    ''' <summary>
    ''' Produces query text for a numbered operation (1, 2 and 14 are used here), which the caller
    ''' then runs; set to Nothing on exit.
    ''' </summary>
    Private mcclsModification As New TORVEDOR.clsModification

    ''' <summary>
    ''' Save path: confirm, delete the existing export file, validate the current client, then
    ''' validate each PAN-selected client. Any failure exits without resetting the form.
    ''' </summary>
    Private Sub cmdTransmit_Click_1() Handles Me.SaveClicked
        Try

            DnFillDisplay_PositionChanged()

            ' The dialog result is matched against vbYes, vbNo and vbCancel, which share numeric
            ' values with DialogResult Yes, No and Cancel.
            Select Case CStr(XtraMessageBox.Show("", "" & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel))
                Case vbYes
                    ' A missing export file ends the save silently, before any validation runs.
                    If Not dfModule.CheckFileExists(dfModule.gcExportPath, mcSheetName) Then
                        Exit Sub
                    End If
                    ' The path is formed by direct concatenation, so any separator has to be part
                    ' of gcExportPath already.
                    Kill(dfModule.gcExportPath & "" & mcSheetName)
                    Dim bln As Boolean = validateFatca(mcClientIndex)
                    If Not bln Then Exit Sub
                    Dim PanlistItems As String = String.Empty
                    Dim dtPan As New DataTable
                    Dim cIndex As Integer = 0
                    Dim fIndex As Integer = 0
                    Dim cl_panNumber As String
                    Dim clarray() As String
                    If chkPANwiseUpdate.Checked = True Then
                        PanlistItems = lePANClientDetails.SelectedValues
                        If PanlistItems.Trim <> "" Then
                            ' SelectedValues is a comma-separated list, and the items are passed
                            ' on untrimmed, so "A, B" yields "A" and " B".
                            clarray = Split(PanlistItems, ",")
                            For Each itm As String In clarray
                                ' Operation 14 looks up the PAN item. Only the first returned
                                ' row's FClientIndex is validated, and a PAN with no rows is
                                ' skipped.
                                cl_panNumber = mcclsModification.getFatcaModification(dfModule.gcCompanyCode, 14, "", "", "", "", "", "", itm, dfModule.gcDataSource)
                                dtPan = dfModule.GetDataTable(cl_panNumber, dfModule.gcDataSource)
                                If dtPan.Rows.Count > 0 Then
                                    cIndex = dtPan.Rows(0).Item("FClientIndex")
                                    fIndex = dtPan.Rows(0).Item("FatcaDetailIndex")
                                    If validateFatca(cIndex) = False Then
                                        Exit Sub
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' Reached only after the current client and every found PAN client have passed
                    ' validation.
                    XtraMessageBox.Show("", Me.Text)
                    ResetControls()
                Case vbNo
                    Exit Sub
                Case vbCancel
                    ResetControls()
            End Select

            ' Runs only after a successful Yes or after Cancel, because No and every failed check
            ' leave through Exit Sub first.
            cmdTransmit.Enabled = True
        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a FminValidateFatcaDetail request for one client index and returns True only when the
    ''' reply starts with "SC". Otherwise it shows the reply minus its last character and returns
    ''' False.
    ''' </summary>
    Private Function validateFatca(fatcaclientindex As Integer) As Boolean
        Dim listCLCredentials As New ArrayList
        Dim strResult As String = ""
        Dim dtCLFatcaDetails As New DataTable
        Dim strmessbox As String = ""

        strmessbox = ""
        WaitForm.Instance().ShowWaitForm(True, Me)
        ' The first entry names the service operation, and each later entry is a key~value pair.
        ' The "xxxx" value is always empty here.
        With listCLCredentials
            .Add("FminValidateFatcaDetail")
            .Add("abcd~" + mcDopID)
            .Add("a123~" & fatcaclientindex)
            .Add("addr~RM AUTOEXCEPTION FATCA" & mcSheetName)
            .Add("ayco~" & dfModule.gcHostName)
            .Add("xxxx~" + strmessbox)
        End With

        WaitForm.Instance().ShowWaitForm(False, Nothing)

        strResult = dbModule.CallService("", listCLCredentials, dfModule.gcServerName, dfModule.gcUserName, dfModule.garrLoginInfo(0), 1)

        ' A reply shorter than two characters makes Substring throw, and the caller's Catch then
        ' reports the error.
        If strResult.Substring(0, 2) <> "SC" Then
            Dim dr As System.Windows.Forms.DialogResult = XtraMessageBox.Show(strResult.Substring(0, strResult.Length - 1), "")
            Return False
        End If
        listCLCredentials = Nothing
        Return True

    End Function
    ''' <summary>
    ''' Transmit button: the same confirmation and client-then-PAN validation loop as Save, but
    ''' without the export-file check and deletion. A successful Yes shows a message without
    ''' resetting the form.
    ''' </summary>
    Private Sub cmdTransmit_Click(sender As Object, e As EventArgs) Handles cmdTransmit.Click
        Try
            Select Case CStr(XtraMessageBox.Show("", "" & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel))
                Case vbYes
                    ' validateFatcaClient shows and hides the wait form itself on every call.
                    WaitForm.Instance().ShowWaitForm(True, Me)

                    If Not validateFatcaClient(mcClientIndex) Then Exit Sub

                    Dim PanlistItems As String = String.Empty
                    Dim dtPan As New DataTable
                    Dim cIndex As Integer = 0
                    Dim fIndex As Integer = 0
                    Dim cl_panNumber As String = ""
                    Dim clarray() As String
                    If chkPANwiseUpdate.Checked = True Then
                        PanlistItems = lePANClientDetails.SelectedValues
                        If PanlistItems.Trim <> "" Then
                            clarray = Split(PanlistItems, ",")
                            For Each itm As String In clarray
                                cl_panNumber = mcclsModification.getFatcaModification(dfModule.gcCompanyCode, 14, "", "", "", "", "", "", itm, dfModule.gcDataSource)
                                dtPan = dfModule.GetDataTable(cl_panNumber, dfModule.gcDataSource)
                                If dtPan.Rows.Count > 0 Then
                                    cIndex = dtPan.Rows(0).Item("FClientIndex")
                                    fIndex = dtPan.Rows(0).Item("FatcaDetailIndex")
                                    If validateFatcaClient(cIndex) = False Then
                                        Exit Sub
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' Reached only when every validation in this branch succeeded.
                    Dim dr As System.Windows.Forms.DialogResult = XtraMessageBox.Show("")

                Case vbNo
                    Exit Sub
                ' Cancel resets the form, while No leaves it unchanged.
                Case vbCancel
                    ResetControls()
            End Select
        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Nothing)
        End Try
    End Sub
    'Sub Validate Fatca Client 
    Private Function validateFatcaClient(fatcaclientindex As Integer) As Boolean
        ' Builds and checks a request identical to validateFatca's, with the same "SC" success
        ' rule and the same message on failure.
        Dim listCLCredentials As New ArrayList
        Dim strResult As String = ""
        Dim dtCLFatcaDetails As New DataTable
        Dim strmessbox As String = ""

        strmessbox = ""
        WaitForm.Instance().ShowWaitForm(True, Me)
        With listCLCredentials
            .Add("FminValidateFatcaDetail")
            .Add("abcd~" + mcDopID)
            .Add("a123~" & fatcaclientindex)
            .Add("addr~RM AUTOEXCEPTION FATCA" & mcSheetName)
            .Add("ayco~" & dfModule.gcHostName)
            .Add("xxxx~" + strmessbox)
        End With

        WaitForm.Instance().ShowWaitForm(False, Nothing)

        strResult = dbModule.CallService("", listCLCredentials, dfModule.gcServerName, dfModule.gcUserName, dfModule.garrLoginInfo(0), 1)

        If strResult.Substring(0, 2) <> "SC" Then
            XtraMessageBox.Show(strResult.Substring(0, strResult.Length - 1), "")
            Return False
        End If
        listCLCredentials = Nothing
        Return True

    End Function
    ''' <summary>
    ''' Exit handler: after a Yes confirmation, it drops the helper references, re-enables the menu
    ''' entries on the main menu form, then disposes and closes this form.
    ''' </summary>
    Private Sub CloseFatcaModification() Handles Me.ExitClicked
        Try
            If XtraMessageBox.Show("", "" & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mcBlnView = True
                ' From here on, mcclsModification, mcCommonFunctions and the binding table are
                ' Nothing, so any later code that uses them would throw.
                mcclsModification = Nothing
                mcCommonFunctions = Nothing
                mcLDToolbar = Nothing
                mcBindingTable = Nothing

                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuFATCAModification.Enabled = True
                End With
                System.GC.Collect()
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()
            End If
        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Clears and locks the editors, refreshes menu icons, then reloads the table names while
    ''' keeping the navigator on its current position and redisplays mcClientIndex.
    ''' </summary>
    Private Sub ResetControls()

        Try
            mcDopID = ""
            mcCommonFunctions.LD_ClearControls(Me)
            mcCommonFunctions.LD_EnableChange(Me, False)

            Dim objDisMenu As Object
            ' objDisMenu is Object, so Caption and ImageIndex are resolved late-bound at run time.
            For Each objDisMenu In brMainMenu.Items
                If objDisMenu.Caption = "Locked" Then
                    ' The Boolean is converted to Integer: False gives 0 and True gives -1, so
                    ' only "Locked" items get image 0.
                    objDisMenu.ImageIndex = False
                Else
                    objDisMenu.ImageIndex = True
                End If
            Next
            ' The position is captured before funcLoadTableNames and restored after it, so the
            ' navigator returns to the same record index.
            mcFatcaModificationIndex = Me.DnFillDisplay.Position
            funcLoadTableNames()
            Me.DnFillDisplay.Position = mcFatcaModificationIndex
            DisplayRecord(mcClientIndex)
            Me.DnFillDisplay.Enabled = True
            Me.cmdTransmit.Enabled = True
        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Escape asks whether to reset the form. F10 opens a quick search, loads the chosen client and
    ''' refills the three UCC category lookups.
    ''' </summary>
    Private Sub FrmFatcaModification_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim LdKeys As Object = Keys.ControlKey
        Dim strResult As String = ""
        Dim dtCLFatcaDetails As New DataTable
        Dim strmessbox As String = ""

        Try
            If e.KeyCode = Keys.Escape Then
                Dim SingleClickInput As String
                SingleClickInput = XtraMessageBox.Show("", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If SingleClickInput = vbYes Then
                    ResetControls()
                ElseIf SingleClickInput = vbNo Then
                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.F10 Then
                Using frmQuickSearch As New frmQuickSearch
                frmQuickSearch.SendToBack()
                frmQuickSearch.mcloption = "0217"
                frmQuickSearch.MdiParent = Nothing
                frmQuickSearch.StartPosition = FormStartPosition.Manual
                ' Width / 2 is a Double rounded to even on assignment, so a width of 801 gives
                ' 400.5, which becomes 400. The dialog opens at half the form's size in screen
                ' coordinates.
                Dim x As Integer = Me.Width / 2
                Dim y As Integer = Me.Height / 2
                frmQuickSearch.Location = New Point(x, y)
                Dim dlgResult As System.Windows.Forms.DialogResult = frmQuickSearch.ShowDialog(Me)
                ' An empty client code means nothing was chosen. The Using block still disposes
                ' the dialog on this exit.
                If frmQuickSearch.mcclientcode = "" Then
                    Exit Sub
                End If
                mcComCLNo = frmQuickSearch.mccomclno
                End Using
                ' Runs after the dialog is disposed, using the client number copied out of it
                ' beforehand.
                DisplayRecord(mcComCLNo)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaUccCategory)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaSHUccCategory)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaTHUccCategory)
            End If
        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Binds a lookup to the operation-1 result for the upper-cased mcAccNo and configures it for
    ''' type-ahead selection without a drop-down list.
    ''' </summary>
    Private Sub FillUccCategoryLookup(ByVal lookupTextBox As DevExpress.XtraEditors.LookUpEdit)
        Dim Sql As String = ""
        Dim FetchErrorMessage As String = ""
        Try
            ' The old source is cleared first so the lookup never shows stale rows if the fetch
            ' fails.
            lookupTextBox.Properties.DataSource = Nothing
            Sql = mcclsModification.getFatcaModification(dfModule.gcCompanyCode, 1, UCase(mcAccNo), "", "", "", "", "", "", dfModule.gcDataSource)
            With lookupTextBox
                .Properties.DataSource = dbModule.FetchData(Sql, dfModule.gcServerName, dfModule.gcUserName, dfModule.garrLoginInfo(0), FetchErrorMessage, dfModule.gcDataSource).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are added only on the first call, so repeated F10 searches do not
                ' duplicate them.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 20, ""))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 20, ""))
                End If
                .Properties.DisplayMember = ""
                .Properties.ValueMember = ""
                .Properties.Columns("").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The PAN list is usable only while the box is checked, and both transmit handlers read it
    ''' only in that case.
    ''' </summary>
    Private Sub chkPANwiseUpdate_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPANwiseUpdate.CheckStateChanged
        lePANClientDetails.Enabled = chkPANwiseUpdate.Checked
    End Sub
    ''' <summary>
    ''' Loads the PAN client list for objPrevInfoLookup through operation 2 and unchecks PAN-wise
    ''' update first.
    ''' </summary>
    Private Sub FillPANClientDetails(objPrevInfoLookup As String)

        Dim Sql As String
        Try


            ' When the user-rights entry at index 16 is non-empty, the method returns before
            ' unchecking the box or reloading the list.
            If dfModule.garrUserRights(16) <> "" Then Exit Sub
            ' Unchecking the box also disables lePANClientDetails through the CheckStateChanged
            ' handler.
            chkPANwiseUpdate.Checked = False

            Dim dtClient As New DataTable
            Sql = ""

            Sql = mcclsModification.getFatcaModification(dfModule.gcCompanyCode, 2, "", objPrevInfoLookup, "", "", "", "", "", dfModule.gcDataSource)
            dtClient = dfModule.GetDataTable(Sql, dfModule.gcDataSource)

            lePANClientDetails.Properties.DataSource = dtClient

        Catch GenExcp As Exception
            dfModule.HandleError(GenExcp, Me)
        End Try
    End Sub
End Class
