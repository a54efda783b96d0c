' Maintains pledgee master records in a DevExpress form: DisplayGrid loads the pledgee query into
' mHRDTDT and binds it to the dnFillDisplay navigator, and toolbar events drive edit, grid view,
' save, save-as, search and quit. The load handler must run first, because it registers the
' toolbar handlers, fills mHRDTDT and moves to the first record, and the edit and load code both
' read mHRDTDT. mFormMode is shared state: "ADD" or "EDIT" turns on save validation and the Escape
' prompt and blocks P/N key navigation. Option Compare Text makes every string comparison here
' case-insensitive, including the mode checks and the toolbar Tag tests.
Option Compare Text

Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR.clsLdmasterdetails
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmLDPledgeeMaster

    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Toolbar helper that builds brMainMenu in Load and switches its items on and off as the mode
    ''' changes.
    ''' </summary>
    Dim mLDToolBar As LDToolBar
    Dim mLDConnection As LDconnection
    ''' <summary>
    ''' Pledgee rows from DisplayGrid; it is the navigator's data source, and its Rows.Count is read
    ''' before edit and on load.
    ''' </summary>
    Dim mHRDTDT As DataTable
    Dim mLDCommondFunctions As LDcommonFunctions
    Dim mRowEntered As Boolean
    ''' <summary>
    ''' Current mode; "ADD" or "EDIT" means the user is changing data, and any other value is
    ''' treated as browsing.
    ''' </summary>
    Dim mFormMode As String
    ''' <summary>
    ''' First-column value of the navigator's current row, taken on load.
    ''' </summary>
    Dim holdId As String
    Private mclsLdmasterdetails As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Rights are checked first; the form enters edit mode only when at least one pledgee row is
    ''' loaded.
    ''' </summary>
    Private Sub Edit_Click() Handles Me.EditClicked
        Dim lFormName, lMessage As String
        Dim lBarItem As Object
        Try
            lFormName = ""
            lMessage = ""
            If Not CheckUserRights(lFormName, lMessage) Then Exit Sub
            If mHRDTDT.Rows.Count > 0 Then
                mFormMode = "EDIT"
                mLDCommondFunctions.LD_EnableChange(Me, True)
                mLDToolBar.LD_EnableDisableToolBar(brMainMenu, "")
                ' After the toolbar state is reset, items with an empty Tag are disabled for the
                ' length of the edit.
                For Each lBarItem In brMainMenu.Items
                    If lBarItem.Tag = "" Or lBarItem.Tag = "" Then
                        lBarItem.Enabled = False
                    End If
                Next
                ' The navigator, ID and code are locked so the record being edited cannot change
                ' and its key fields stay fixed.
                dnFillDisplay.Enabled = False
                ctxtPledgeeID.Enabled = False
                ctxtPledgeeCode.Enabled = False
            Else
                XtraMessageBox.Show("", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
            End If
        Catch lException As System.Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

    Private Sub LdMastView_Click() Handles Me.LdMastViewClicked
        Dim lSQL As String
        ' Same query as DisplayGrid and Find, so the grid shows the same rows the navigator
        ' browses.
        lSQL = mclsLdmasterdetails.getLDPledgeeMaster(gblGroupDB, 1, "", "", "", gblCCMDBProvider)
        Dim dt As DataTable = Nothing
        Try
            WaitForm.Instance.Visible = True
            dt = FillDt(lSQL, gblCCMDBProvider)
            ' Captions come back as one string with "^" between them, one caption per result
            ' column, in column order.
            Dim gridColumnCaptions As String = clsGeneralFunctions.getInstance.AliasName(lSQL, gblCCMDBProvider)
            ' Split the gridColumnCaptions string into an array of captions
            Dim captionsArray As String() = Split(gridColumnCaptions, "^", , CompareMethod.Text)
            ' A count mismatch is only reported and the grid is still shown; the loop below
            ' captions only the columns that have a matching entry.
            If captionsArray.Count <> dt.Columns.Count Then
                MessageBox.Show("Count is different (grid layour captio=" & captionsArray.Count.ToString & "  datatable column count=" & dt.Columns.Count & ")")
            End If
            ' Update captions for all columns
            For columnIndex As Integer = 0 To dt.Columns.Count - 1
                ' For example, with 5 columns and 4 captions, columns 0 to 3 get captions and
                ' column 4 keeps its own name.
                If columnIndex < captionsArray.Count Then
                    dt.Columns(columnIndex).Caption = captionsArray(columnIndex)
                End If
            Next
            WaitForm.Instance.Visible = False
            clsGeneralFunctions.getInstance.SetDtAsGridSource(dt, Me, True, "LdMastView", Nothing, False, True, False)
        Catch lException As System.Exception
            MessageHandler(lException, Me)
        Finally
            WaitForm.Instance.Visible = False
            ' The wait form is hidden and the table disposed even when loading or showing the grid
            ' fails.
            If dt IsNot Nothing Then dt.Dispose()
        End Try
    End Sub

    Private Sub QuitForm_Click() Handles Me.QuitFormClicked
        Try

            If XtraMessageBox.Show("Do you want to close the window ?", "CCM Regional Office - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Form references are released before the main menu entries are re-enabled and the
                ' form closes.
                mRowEntered = True
                mLDCommondFunctions = Nothing
                mLDConnection = Nothing
                mLDToolBar = Nothing
                mHRDTDT = Nothing
                Dim lfrmMenu As frmMenu
                lfrmMenu = My.Forms.frmMenu
                ' These frmMenu entries are turned back on as the form closes; the disabled close
                ' button in Load makes this the way the form is meant to close.
                lfrmMenu.mnucompparameter.Enabled = True
                lfrmMenu.mnCompany.Enabled = True
                lfrmMenu.mnumandatory.Enabled = True
                lfrmMenu.mnuResetDisplay.Enabled = True
                lfrmMenu.mnuLDPledgeeMast.Enabled = True
                lfrmMenu = Nothing
                Me.Close()
            End If
        Catch lException As System.Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

    Private Sub Save_Click() Handles Me.SaveClicked
        Try
            Save()
        Catch lException As System.Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

    Private Sub SaveAs_Click() Handles Me.SaveAsClicked
        Dim lString As String
        Try
            ' Checks run only in ADD or EDIT mode and stop at the first failure, focusing that
            ' field; in any other mode the prompt follows directly.
            If mFormMode = "ADD" Or mFormMode = "EDIT" Then
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show("Firm Number Code cannot be null ", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                ElseIf ctxtPledgeeID.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Plegee ID Cannot be null", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    ctxtPledgeeID.Focus()
                    Exit Sub
                ElseIf mFormMode = "ADD" AndAlso ctxtPledgeeID.Text.Trim.Length <> 8 Then
                    If mFormMode = "ADD" Then
                        XtraMessageBox.Show("Plegdee ID length must be 8 characters ", Me.Text)
                        ctxtPledgeeID.Focus()
                        Exit Sub
                    End If
                ElseIf ctxtPledgeeCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Plegee Code Cannot be null", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    ctxtPledgeeCode.Focus()
                    Exit Sub
                ElseIf ctxtPledgeeCode.Text.Trim.Length <> 8 Then
                    Dim dresult As System.Windows.Forms.DialogResult
                    dresult = XtraMessageBox.Show("Plegee Code length must be 8 characters ", Me.Text)
                    ctxtPledgeeCode.Focus()
                    Exit Sub
                ElseIf ctxtPledgeeName.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Plegee Name Cannot be null", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    ctxtPledgeeName.Focus()
                    Exit Sub
                ElseIf dtclosuredate.Text = "" Then
                    XtraMessageBox.Show("Close Date cannot be null ", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    dtclosuredate.Focus()
                    Exit Sub
                ElseIf lecccmcode.EditValue = "" Then
                    XtraMessageBox.Show("CCM Code cannot be null", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    lecccmcode.Focus()
                    Exit Sub
                ElseIf ntxtfundallowed.Text = "" Then
                    XtraMessageBox.Show("Fund MAnaged cannot be null", "CCM Regional Office - " & Text, MessageBoxButtons.OK)
                    ntxtfundallowed.Focus()
                    Exit Sub
                End If
            End If
            ' The answer is kept in a string and matched against the dialog results: Yes runs
            ' SaveasMode, No leaves, and Cancel runs Save.
            lString = XtraMessageBox.Show("Do you want to add the information to existing table ", "CCM Regional Office - " & Text, MessageBoxButtons.YesNoCancel)
            Select Case lString
                Case DialogResult.Yes
                    SaveasMode()
                Case DialogResult.No
                    Exit Sub
                Case DialogResult.Cancel
                    Save()
            End Select
        Catch lException As System.Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

    Private Sub Find_Click() Handles Me.FindClicked
        Dim lFRM As New frmCommonSearch
        Dim pcSQLSTR As String = ""
        Try
            pcSQLSTR = ""
            ' Search starts from the same pledgee query used for the grid.
            pcSQLSTR = mclsLdmasterdetails.getLDPledgeeMaster(gblGroupDB, 1, "", "", "", gblCCMDBProvider)

            ' For Oracle the SQL text is decrypted, then everything from the first "Order by" in
            ' any letter case is dropped, keeping only the text before it.
            If gblCCMDBProvider = "ORACLE" Then
                pcSQLSTR = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSQLSTR, "YOUR_SQL_DECRYPTION_KEY")
                Dim lstr As String() = Split(pcSQLSTR, "Order by", , CompareMethod.Text)
                pcSQLSTR = lstr(0)
            End If
            pcSearchRetString = ""
            With lFRM
                .pcSearchFormCap = "Advises Search -" & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcSQLSTR
                ' Field captions and grid column names are "^"-separated lists that the search
                ' form reads.
                .SearchFiledsList = "Plegee Id^Plegee Name^"
                .GridColumnNames = "pcDealer Code^pcDealer Name^"
            End With
            lFRM.grvwSearch.OptionsView.ShowAutoFilterRow = True
            lFRM.ShowDialog(Me)
            If lFRM.pcSearchRetString <> "" Then
                Dim fields() As String
                ' The result is "~"-separated; its first three parts locate the record, and the
                ' navigator then moves to the position the search form reports.
                fields = Split(lFRM.pcSearchRetString, "~", , CompareMethod.Text)
                PosDataNavigation(fields(0).Trim, fields(1).Trim, fields(2).Trim)
                dnFillDisplay.Position = lFRM.pnNetPosition
            End If

        Catch lException As Exception
            MessageHandler(lException, Me)
        Finally
            ' The search form is disposed whether or not a record was chosen.
            lFRM.Dispose()
        End Try
    End Sub

    Private Sub frmLDPledgeeMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape during ADD or EDIT asks for confirmation and then runs Save; in browse mode
            ' it does nothing here.
            If e.KeyCode = Keys.Escape Then
                If mFormMode = "ADD" Or mFormMode = "EDIT" Then
                    If XtraMessageBox.Show("Do you want to close the window ?", "CCM Regional Office - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Save()
                    End If
                End If
            End If
            ' P and N step to the previous or next record only while browsing, so typing in edit
            ' fields cannot move the navigator.
            If mFormMode <> "ADD" And mFormMode <> "EDIT" Then

                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch lException As Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

    Private Sub frmLDHeldupObje_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstrarr As New ArrayList
        Dim lstr As New ArrayList


        ' Place the form in the top left corner of the screen
        Me.Top = 0
        Me.Left = 0
        ' KeyPreview lets the form's KeyDown handler see keys before the focused control does.
        Me.KeyPreview = True
        Try
            ' The handler names are given to LD_ToolBar together with the bar, which wires the
            ' toolbar commands to this form.
            With lstrarr
                .Add("set_Controls") '1
                .Add("New_Click") '2
                .Add("QuitForm_Click") '3
                .Add("Save_Click") '4
                .Add("SaveAs_click") '5
                .Add("LdMastView_Click") '6
                .Add("Find_click") '7
                .Add("Delete_Click") '8
                .Add("Refresh_Click") '9
                .Add("Help_Click") '10 
                .Add("BtnFirstPos_Click") '11 first pos
                .Add("BtnLastPos_Click") '12 last pos
                .Add("BtnNextPos_Click") '13 Next pos
                .Add("BtnPreviousPos_Click")
            End With

            mLDToolBar.LD_ToolBar(Me, brMainMenu, Me.BarMainMenu, lstrarr)
            ' DisplayGrid must fill mHRDTDT before the row reads below use it.
            DisplayGrid()
            ' The row at the navigator's current position is read only when the table has rows,
            ' so an empty table still gets the firm list and the toolbar state.
            If mHRDTDT.Rows.Count > 0 Then holdId = mHRDTDT.Rows(dnFillDisplay.Position).Item(0).ToString.Trim
            ' Called directly so the display reflects the navigator's starting position without
            ' waiting for a change event.
            dnFillDisplay_PositionChanged(sender, e)

            FillFirmnumber()
            proc_setfield_format_controls() ' Format controls such as dates/decimals according to standards
            ' Moves to the current record using its first three columns, the same three values a
            ' search result supplies.
            If mHRDTDT.Rows.Count > 0 Then
                PosDataNavigation(mHRDTDT.Rows(dnFillDisplay.Position).Item(0).ToString.Trim, mHRDTDT.Rows(dnFillDisplay.Position).Item(1).ToString.Trim, mHRDTDT.Rows(dnFillDisplay.Position).Item(2).ToString.Trim)
            End If

            ' Fields open read-only until Edit is chosen.
            mLDCommondFunctions.LD_EnableChange(Me, False)

            Dim BarItem As BarItem
            For Each BarItem In brMainMenu.Items
                ' Items tagged "EDIT" start disabled and all others enabled, which is the browse
                ' state.
                If BarItem.Tag = "EDIT" Then
                    BarItem.Enabled = False
                Else
                    BarItem.Enabled = True
                End If
            Next
            mLDCommondFunctions.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance.Visible = False
        Catch lException As Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requeries the pledgee list and rebinds the navigator; if the query fails, mHRDTDT keeps
    ''' whatever it held before.
    ''' </summary>
    Private Sub DisplayGrid()
        Try
            Dim lSQL As String = ""
            Dim lstrsql As String = ""

            lSQL = mclsLdmasterdetails.getLDPledgeeMaster(gblGroupDB, 1, "", "", "", gblCCMDBProvider)
            mHRDTDT = FillDt(lSQL, gblCCMDBProvider)

            dnFillDisplay.DataSource = mHRDTDT.DefaultView
        Catch lException As Exception
            MessageHandler(lException, Me)
        End Try
    End Sub

End Class
