' Lets a user pick a firm, load that firm's master label rows into an editable grid, and save them
' back as a '#'-delimited text file that is uploaded from the server path. The firm lookup fills
' itself when its handle is created. Validating a firm locks the lookup and enables Refresh.
' Refresh fills odtMstLabel and binds it to the grid, and Save writes odtMstLabel out row by row.
' The window cannot be closed except through Exit, and Ctrl+S, Ctrl+R and Ctrl+X run the same
' handlers as the links.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Public Class frmMasterLabel
    Dim ocdcm As New LDcommonFunctions
    ''' <summary>
    ''' Filled by Refresh and read by Save; Save relies on the grid row count check to stop before
    ''' this table is used when nothing has been loaded.
    ''' </summary>
    Dim odtMstLabel As DataTable
    ''' <summary>
    ''' Stays False until Exit is confirmed, so FormClosing cancels every other close attempt,
    ''' including the window's close box.
    ''' </summary>
    Dim blnInhibitclose As Boolean
    Dim salexistfirm As Boolean = False
    ''' <summary>
    ''' Mode text set to "Modify", "Save" or ""; Save appends it to the "Firm No" history entry
    ''' right after setting it to "Modify".
    ''' </summary>
    Dim salexistcmp As String = ""
    Dim objUtil As New TORVEDOR.clsUtility
    Dim objManMaster As New TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' The wait form is shown before the controls are built and hidden again at the end of Load, so
    ''' it covers both steps.
    ''' </summary>
    Public Sub New()

        WaitForm.Instance.Visible("Please wait...", Me) = True

        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Only the Exit handler's Yes branch sets blnInhibitclose, so that is the one path that lets
    ''' the form close.
    ''' </summary>
    Private Sub frmMasterLabel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnInhibitclose = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The operator = binds tighter than And, so each test reads Control And (KeyCode = key);
    ''' ShowBrowser raises the link's OpenLink event, which reuses the link handlers.
    ''' </summary>
    Private Sub frmMasterLabel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Control And e.KeyCode = Keys.S Then
                hleSave.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.R Then
                hleRefresh.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.X Then
                hleExit.ShowBrowser()
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\CcmManual.chm", HelpNavigator.TopicId, "D15")
            End If
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Docks the form at the top-left and lets Space close the selection popup. Refresh stays
    ''' disabled until a firm has been validated.
    ''' </summary>
    Private Sub frmMasterLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0

            ccboMasterSelection.Properties.CloseUpKey = (New DevExpress.Utils.KeyShortcut(Keys.Space))
            DetachHandlerMstDatatype()
            hleRefresh.Enabled = False
            ccboMasterSelection.Text = "Masters Label"
            salexistfirm = True

            WaitForm.Instance.Visible("Please wait...", Nothing) = False
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Called once from Load; a second call would add duplicate entries. The empty item lets a row
    ''' have no data type.
    ''' </summary>
    Private Sub DetachHandlerMstDatatype()
        Try
            Dim intAddItem As Integer = RepositoryCcbocDatatype.Items.Add("Integer")
            Dim intAddItem1 As Integer = RepositoryCcbocDatatype.Items.Add("Decimal")
            Dim intAddItem2 As Integer = RepositoryCcbocDatatype.Items.Add("Date")
            Dim intAddItem3 As Integer = RepositoryCcbocDatatype.Items.Add("")
            Dim intAddItem4 As Integer = ccboMasterSelection.Properties.Items.Add("Masters Label")
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Only Decimal rows may edit the range. Any other type zeroes NSTARTFROM and NENDTO of the
    ''' focused row, so switching a row from Decimal to Date with range 5 to 10 leaves 0 and 0.
    ''' ReadOnly is set on the shared repository editors, so it applies to every cell that uses
    ''' them.
    ''' </summary>
    Private Sub RepositoryCcbocDatatype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryCcbocDatatype.SelectedIndexChanged
        If TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit).Text = "Decimal" Then
            RepositoryntxtStartFrom.ReadOnly = False
            RepositoryntxtEndTo.ReadOnly = False
        Else
            RepositoryntxtStartFrom.ReadOnly = True
            grVwMasterLabel.SetRowCellValue(grVwMasterLabel.FocusedRowHandle, "NSTARTFROM", 0)
            RepositoryntxtEndTo.ReadOnly = True
            grVwMasterLabel.SetRowCellValue(grVwMasterLabel.FocusedRowHandle, "NENDTO", 0)
        End If
    End Sub
    Private Sub hleRefresh_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleRefresh.OpenLink
        Try
            GC.Collect()
            Dim strLbl As String = ""
            Dim strMst As String = ""
            ' EditValue holds CFIRMNUMBER, because the lookup's ValueMember is set to that column.
            strLbl = objUtil.getMasterlabel(gcConn, 1, leldfirmname.EditValue, goperator)
            odtMstLabel = gFormatTable(strLbl, gcUnameArrayList, gOracleArrayList, gDateArrayList(0), strMst, goperator)

            ' A status starting with "OK" means success. Otherwise the text after the first two
            ' characters is shown and the grid is left unchanged.
            If strMst.Trim.Substring(0, 2) <> "OK" Then
                ' The Select Case only serves to show the message; its single Case has no body.
                Select Case True
                    Case XtraMessageBox.Show(strMst.Substring(2).Trim, "Firm Name - " & Me.Text, MessageBoxButtons.OK) = Windows.Forms.DialogResult.Cancel
                End Select
                Exit Sub
            End If
            If Not odtMstLabel Is Nothing Then
                If odtMstLabel.Rows.Count > 0 Then
                    Me.grConMasterLabel.DataSource = odtMstLabel.DefaultView
                    Me.grVwMasterLabel.OptionsBehavior.Editable = True
                    ' Columns 0, 5 and 6 stay read-only, and columns 1 to 4 can be edited.
                    Me.grVwMasterLabel.Columns(0).OptionsColumn.AllowEdit = False
                    Me.grVwMasterLabel.Columns(1).OptionsColumn.AllowEdit = True
                    Me.grVwMasterLabel.Columns(2).OptionsColumn.AllowEdit = True
                    Me.grVwMasterLabel.Columns(3).OptionsColumn.AllowEdit = True
                    Me.grVwMasterLabel.Columns(4).OptionsColumn.AllowEdit = True
                    Me.grVwMasterLabel.Columns(5).OptionsColumn.AllowEdit = False
                    Me.grVwMasterLabel.Columns(6).OptionsColumn.AllowEdit = False
                Else
                    Select Case True
                        Case XtraMessageBox.Show("Information not found.", "Firm Name - " & Me.Text) = Windows.Forms.DialogResult.Cancel
                    End Select
                    ' An empty result re-enables the firm lookup so another firm can be chosen,
                    ' since Validated had disabled it.
                    Me.leldfirmname.Enabled = True
                    Me.leldfirmname.Focus()
                    Exit Sub
                End If
            End If
            ' If gFormatTable returned Nothing, execution still reaches this point, so the mode
            ' becomes "Modify" with no grid bound.
            salexistcmp = "Modify"
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMain.mnulabel)
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub hleSave_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Try
            GC.Collect()
            ' This check stops Save before odtMstLabel is used when nothing has been loaded.
            If grVwMasterLabel.RowCount = 0 Then
                Select Case True
                    Case XtraMessageBox.Show("Details not found.", "Firm Name - " & Me.Text, MessageBoxButtons.OK) = Windows.Forms.DialogResult.Cancel
                End Select
                Exit Sub
            End If
            Select Case XtraMessageBox.Show("Do you want to Save?", "Firm Name - " & Me.Text, MessageBoxButtons.YesNoCancel)
                Case Windows.Forms.DialogResult.Yes
                    Dim CCLIENTALIAS As String = "CCMmasterLabel.xml"
                    ' Append is False, so each save overwrites the previous file, written in the
                    ' system's default ANSI encoding.
                    Dim objWrite As New System.IO.StreamWriter(gServerPath & "\" & CCLIENTALIAS, False, System.Text.Encoding.Default)
                    Dim sdbFieldValues As String = ""
                    WaitForm.Instance.Visible("Saving...", Me) = True
                    For jdx As Integer = 0 To odtMstLabel.Rows.Count - 1
                        For idx As Integer = 0 To odtMstLabel.Columns.Count - 1
                            ' Each field is trimmed, stripped of '#' and followed by '#'. For
                            ' example, fields "12", " Q#ty ", "" produce the line "12#Qty##", so
                            ' every line ends with a separator.
                            sdbFieldValues &= odtMstLabel.Rows(jdx).Item(idx).ToString.Trim.Replace("#", "") & "#"
                        Next
                        objWrite.WriteLine(sdbFieldValues)
                        sdbFieldValues = ""
                    Next
                    ' A fixed trailer line follows the last data row.
                    objWrite.WriteLine("###</CCMmasterLabel>")
                    objWrite.Close()
                    ' If the upload fails, the wait form is hidden and Save stops before any
                    ' history entry is written or the grid is cleared.
                    Dim transferR As Boolean = CL_FileTransfer_UP(gServerPath, CCLIENTALIAS)
                    If transferR = False Then
                        WaitForm.Instance.Visible("Please wait...", Nothing) = False
                        Exit Sub
                    End If
                    Dim ocArrayListHis As New ArrayList
                    salexistcmp = "Modify"
                    ocArrayListHis.Add("Master Label")
                    ocArrayListHis.Add("Firm No " & salexistcmp)
                    ocArrayListHis.Add("File Name " & CCLIENTALIAS)
                    ocArrayListHis.Add("Winnt\" & gUserName)
                    ' The history list carries the label name, mode, file name and user name. The
                    ' returned text uses the same "OK" prefix convention as Refresh.
                    Dim strerror As String = gFormatTableU("UP_ACCCAPMT", ocArrayListHis, gcUnameArrayList, gOracleArrayList, gDateArrayList(0), 1)
                    WaitForm.Instance.Visible("Please wait...", Nothing) = False
                    If strerror.Substring(0, 2) <> "OK" Then
                        Select Case True
                            Case XtraMessageBox.Show(strerror.Substring(2), "Firm Name - " & Me.Text, MessageBoxButtons.OK) = Windows.Forms.DialogResult.Cancel
                        End Select
                        Exit Sub
                    End If
                    ' On success the text after "OK" is still shown to the user.
                    Select Case True
                        Case XtraMessageBox.Show(strerror.Substring(2), "Firm Name - " & Me.Text, MessageBoxButtons.OK) = Windows.Forms.DialogResult.Cancel
                    End Select
                    ocArrayListHis.Clear()
                    ' After a successful save the grid is emptied and the firm lookup is reopened
                    ' for the next firm.
                    Me.grConMasterLabel.DataSource = Nothing
                    salexistcmp = ""
                    leldfirmname.Enabled = True
                    leldfirmname.Focus()
                Case Windows.Forms.DialogResult.No
                    salexistcmp = "Modify"
                    ' No keeps the loaded rows in the grid and calls LD_EnableChange on the form
                    ' so editing can continue.
                    ocdcm.LD_EnableChange(Me, True)
                ' Cancel discards the grid contents without saving.
                Case Windows.Forms.DialogResult.Cancel
                    salexistcmp = "Save"
                    Me.grConMasterLabel.DataSource = Nothing
                    Me.grConMasterLabel.Refresh()
                    salexistcmp = ""
            End Select
            ' Reached after any of the three choices, but not after the early exits above.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMain.mnulabel)
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub hleExit_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Try
            Select Case XtraMessageBox.Show("Want to Close?", "Firm Name - " & Me.Text, MessageBoxButtons.YesNo)
                Case Windows.Forms.DialogResult.Yes
                    ' Must be set before Close, or FormClosing would cancel it.
                    Me.blnInhibitclose = True
                    Me.grVwMasterLabel.Dispose()
                    ' Re-enables these main-menu items before the form is disposed.
                    frmMain.mnucompparameter.Enabled = True
                    frmMain.mnCompany.Enabled = True
                    frmMain.mnumandatory.Enabled = True
                    frmMain.mnuResetDisplay.Enabled = True
                    frmMain.mnulabel.Enabled = True
                    GC.Collect()
                    GC.SuppressFinalize(Me)
                    Me.Dispose(True)
                    Me.Close()
                    ' The shared connection object is disposed after the form closes.
                    gcConn.gcConn.Dispose()
            End Select
            ' Logged whether or not the user confirmed.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMain.mnulabel)
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub
    Private Sub frmMasterLabel_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' When maximized, the main form's logo controls are sent behind the other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMain.PicApexLogo.SendToBack()
            frmMain.PnlCntrApexlogo.SendToBack()
            frmMain.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If
    End Sub
    Private Sub leldfirmname_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.HandleCreated
        Dim strFrm As String = ""
        Dim strMsg As String = ""
        Try
            With leldfirmname
                ' The DataSource test keeps the columns from being added twice if the handle is
                ' created again.
                If .Properties.DataSource Is Nothing Then
                    strFrm = objManMaster.getALLFirmnumber(gcConn, 4, goperator)
                    .Properties.DataSource = gFormatTable(strFrm, gcUnameArrayList, gOracleArrayList, gDateArrayList(0), strMsg, goperator).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens, so a firm is picked by typing, with the name
                    ' completed automatically. CFIRMNUMBER is hidden but serves as the value.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "NAME"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "ID"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.Columns("CFIRMNUMBER").Visible = False
                End If
            End With
        Catch ex As Exception
            MiscExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub lelFirmName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leldfirmname.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Each control opens its own help topic; D160 here, D151 for the selection box, D15
            ' for the form.
            Help.ShowHelp(Me, Application.StartupPath & "\CcmManual.chm", HelpNavigator.TopicId, "D160")
        End If
    End Sub

    Private Sub leldfirmname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.Validated
        ' An empty firm name shows a message and leaves the lookup enabled. Otherwise the lookup
        ' is locked until a save or an empty result reopens it, and Refresh is enabled.
        If sender.Text = "" Then
            XtraMessageBox.Show("Firm Name Mandatory Button", "Firm Name - " & Me.Text)
            Exit Sub
        Else
            leldfirmname.Enabled = False
            hleRefresh.Enabled = True
        End If
    End Sub

    Private Sub ccboMasterSelection_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboMasterSelection.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\CcmManual.chm", HelpNavigator.TopicId, "D151")
        End If
    End Sub
End Class
