' Lets the user pick a brokerage type, load that type's slab records into a grid, mark rows to
' verify or reject, and submit the marks. The lookup lecytevo is filled once from
' getBrokerageSlabTransmit, and Refresh loads rows from getBrokerageSlabverify into
' grVwVerifyBrokerage. Save writes every visible grid row as a delimited line to INVERSBR.txt,
' sends it through FTPFiletoRemoteServer, and on confirmation runs SP_VBRTERVER and reloads.
' Button enabling enforces the order: Refresh after a valid type, Save after a load, and Exit
' again after a save or cancel. Option Compare Text makes the literal type-name comparisons
' case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports System.IO
Imports TORVEDOR

Public Class FrmBrokerageSlabverify
    Dim ObjCommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only the Yes branch of
    ''' cmdExit_Click sets it, so the title-bar close and Escape never close the form.
    ''' </summary>
    Private AllowClose As Boolean = False
    Private mdtValidate As New DataTable
    Private mdtVerify As New DataTable
    Private dtrecords As New DataTable
    Private dtoptions As New DataTable
    ''' <summary>
    ''' Set to "TER" just before the stored-procedure call, passed as SLABVERTYPE, and cleared on
    ''' cancel.
    ''' </summary>
    Private txtpath As String
    ''' <summary>
    ''' Running count of rows marked verified, shown in lblText2. It is not recomputed from the
    ''' grid: Refresh and Cancel set it to 0, verify-all sets it to 0 or RowCount, and each checkbox
    ''' toggle adds or subtracts one.
    ''' </summary>
    Public mncount As Integer
    ''' <summary>
    ''' Name of the file written under gstrFilespath, uploaded by FTP and passed as FILENAME to the
    ''' procedure. Each save overwrites it.
    ''' </summary>
    Private mstrfilename As String = "INVERSBR.txt"
    Private objMasterother As New clsMasterother

    Public Sub New()
        ' The wait form is raised before InitializeComponent and stays up until the end of Load,
        ' which hides it.
        WaitForm.Instance.ShowProgress(, Me) = True
        InitializeComponent()
    End Sub

    Private Sub FrmBrokerageSlabverify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If AllowClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmBrokerageSlabverify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape resets the screen through the cancel prompt; it does not close the form.
                Call FrmBrokerageSlabverify_Cancel()
            ElseIf (e.Control = True) Then
                ' KeyValue for a letter key is its uppercase code. The designer sets
                ' KeyPreview so these keys reach the form before the focused control.
                If e.KeyValue = Keys.R Then
                    Call cmdRefresh.PerformClick()
                ElseIf e.KeyValue = Keys.S Then
                    Call cmdSave.PerformClick()
                ElseIf e.KeyValue = Keys.E Then
                    Call cmdExcel.PerformClick()
                ElseIf e.KeyValue = Keys.X Then
                    Call cmdExit.PerformClick()
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub FrmBrokerageSlabverify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            ' Pushes the main menu's logo controls behind the MDI area so they do not cover this
            ' form.
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .PnlApexMoto.SendToBack()
                .lblapexMoto.SendToBack()
            End With
            Me.BringToFront()
            ' The grid's check editor stores 1 for checked and 0 for unchecked, grayed or null,
            ' which matches the "= 1" tests in cmdSave_Click and RepVerify_CheckStateChanged.
            With RepVerify
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
                .NullStyle = 0
                .NullText = CStr(0)
            End With

            ' Refresh stays disabled until lecytevo_Validated sees a non-empty brokerage
            ' type.
            cmdRefresh.Enabled = False
            ' Save and Excel stay off until Refresh has loaded rows.
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            lecytevo.ItemIndex = 0
            lecytevo.Focus()
            ' Cleared here; the grid double-click sets it True before it opens a detail form.
            gbln_Isdouble_Clicked = False
            WaitForm.Instance.ShowProgress = False

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        exportexcel()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' On Yes, re-enables the main menu entries, records the exit in the audit log, and sets
        ' AllowClose so that Close gets past FormClosing.
        If XtraMessageBox.Show("Do you want to exit?", GS_DS_MSG_TITLE & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            AllowClose = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuBrokslabverify.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuBrokslabverify)

            End With
            Me.Close()

        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            WaitForm.Instance.ShowProgress = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuBrokslabverify)
            Dim lstrxml, errormsg As String
            lstrxml = ""
            errormsg = ""
            ' Mode 1 asks for the records of the selected type; the XML reply becomes a DataTable.
            ' errormsg is tested below to tell an empty result from a failed conversion.
            lstrxml = objMasterother.getBrokerageSlabverify(gstrTID, 1, lecytevo.EditValue, gstrConnString)
            Dim ds1 As DataTable = XML_To_DataSet(lstrxml, gstrUserID, gstrCompanyCode, gstrSegments(0), errormsg, gstrConnString)

            If ds1 IsNot Nothing Then
                If ds1.Rows.Count > 0 Then
                    Me.grConVerifyBrokerage.DataSource = ds1.DefaultView
                    With grVwVerifyBrokerage
                        .ShowFindPanel()
                        .OptionsMenu.EnableColumnMenu = True
                        .OptionsCustomization.AllowColumnMoving = False '' disable moving columns
                        .OptionsCustomization.AllowSort = True
                        .OptionsCustomization.AllowFilter = True
                        .OptionsCustomization.AllowGroup = True
                        ' The layout goes by column index, so it depends on the fixed column order
                        ' of the returned table. For Client Scrip Brokerage, column 4 is shown
                        ' read-only at position 2, column 5 at 3 and column 2 at 4. For other
                        ' types, column 4 is hidden, column 5 goes to 2 and column 2 to 3.
                        If lecytevo.EditValue = "Client Scrip Brokerage" Then
                            '' CBROKECODE
                            .Columns.Item(0).Width = 75
                            .Columns.Item(1).Width = 100
                            .Columns.Item(2).Width = 50
                            .Columns.Item(2).VisibleIndex = 4
                            .Columns.Item(4).Visible = True
                            .Columns.Item(4).OptionsColumn.AllowEdit = False
                            .Columns.Item(4).VisibleIndex = 2

                            .Columns.Item(4).Width = 100
                            .Columns.Item(5).VisibleIndex = 3
                            .Columns.Item(5).Width = 75

                        Else
                            .Columns.Item(4).Visible = False
                            .Columns.Item(5).VisibleIndex = 2
                            .Columns.Item(2).VisibleIndex = 3
                            .Columns.Item(0).Width = 100
                            .Columns.Item(1).Width = 120
                            .Columns.Item(2).Width = 82
                            .Columns.Item(5).Width = 88
                        End If
                        For cnt As Integer = 0 To .Columns.Count - 1
                            .Columns.Item(cnt).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                        Next
                        .OptionsSelection.MultiSelect = True
                        .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
                        .OptionsView.ShowAutoFilterRow = True
                        ' Focuses the auto-filter row, which is DevExpress's AutoFilterRowHandle,
                        ' so no data row starts focused.
                        .FocusedRowHandle = -999997
                    End With
                    lblText1.Text = "Total Records :- " & (grVwVerifyBrokerage.RowCount())
                    ' Counter and label restart at zero for the new load, and the label shows no
                    ' number until a row is toggled.
                    Me.mncount = 0
                    lblText2.Text = "Records Verified :- "
                    ' While rows are loaded, only Save stays usable; Refresh, Exit and Excel come
                    ' back after a successful save, and Escape can still cancel.
                    cmdSave.Enabled = True
                    cmdRefresh.Enabled = False
                    cmdExit.Enabled = False
                    cmdExcel.Enabled = False
                Else
                    ' An empty errormsg means the query simply returned nothing, so the user is
                    ' told. Otherwise the grid is just cleared with no message from this method.
                    If errormsg = "" Then
                        Dim results As DialogResult = XtraMessageBox.Show("No records found.", GS_DS_MSG_TITLE & Me.Text)
                        grConVerifyBrokerage.DataSource = Nothing
                        WaitForm.Instance.ShowProgress = False
                        Exit Sub

                    Else
                        Me.grConVerifyBrokerage.DataSource = Nothing
                    End If

                End If
            End If
            WaitForm.Instance.ShowProgress = False
        Catch ex As Exception
            WaitForm.Instance.ShowProgress = False
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim l_nrowcnt As Integer = 0
        Dim lblnverify As Boolean = False
        Dim l_nincrement As Integer = 0
        ' Commits a checkbox that is still being edited, so the value checks below see the latest
        ' tick.
        grVwVerifyBrokerage.CloseEditor()
        If grVwVerifyBrokerage.RowCount = 0 Then
            Dim results As DialogResult = XtraMessageBox.Show("There are no records to verify.", GS_DS_MSG_TITLE & Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim StreamWrite As StreamWriter
        Dim linedata As String
        Dim Results1 As String
        ' Save proceeds if any row has NVERIFY = 1 or, failing that, any row has NREJECT = 1. For
        ' example, a single rejected row with nothing verified is enough.
        For l_nrowcnt = 0 To grVwVerifyBrokerage.RowCount - 1
            If grVwVerifyBrokerage.GetRowCellValue(l_nrowcnt, "NVERIFY") = 1 Then
                lblnverify = True
            End If
        Next
        If lblnverify = False Then
            For l_nrowcnt = 0 To grVwVerifyBrokerage.RowCount - 1
                If grVwVerifyBrokerage.GetRowCellValue(l_nrowcnt, "NREJECT") = 1 Then
                    lblnverify = True
                End If
            Next
            If lblnverify = False Then
                XtraMessageBox.Show("Please select at least one record to verify or reject.", GS_DS_MSG_TITLE & Text)
                Exit Sub
            End If
        End If
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuBrokslabverify)
        ' Overwrites the file (append False) using the system default ANSI encoding. RowCount
        ' counts only rows that pass the grid filter, so rows hidden by a filter are not written.
        StreamWrite = New StreamWriter(gstrFilespath & "\" & mstrfilename, False, System.Text.Encoding.Default)
        linedata = ""
        ' Each line has seven fields, each followed by gstrDelimeter, including the last: code,
        ' name, NVERIFY, CCLCODE, a fifth field, firm number and NREJECT. For Client Scrip
        ' Brokerage the fifth field repeats CCLCODE, giving for example "B1,N,1,C9,C9,F2,0," with
        ' a comma delimiter. Other types put a single space there.
        If lecytevo.EditValue = "Client Scrip Brokerage" Then
            For l_nrow As Integer = 0 To grVwVerifyBrokerage.RowCount - 1
                linedata = ""
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CBROKECODE").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CBROKNAME").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "NVERIFY").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CCLCODE").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CCLCODE").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "Cfirmnumber").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "NREJECT").ToString.Trim & gstrDelimeter
                StreamWrite.WriteLine(linedata)
                linedata = ""
            Next
        Else

            For l_nrow As Integer = 0 To grVwVerifyBrokerage.RowCount - 1
                linedata = ""
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CBROKECODE").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CBROKNAME").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "NVERIFY").ToString.Trim & gstrDelimeter
                ' For non-Client-Scrip types, CCLCODE holds the status text set by the check
                ' handlers ("Selected for Verify" or empty), not a client code.
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "CCLCODE").ToString.Trim & gstrDelimeter
                linedata += " " & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "Cfirmnumber").ToString.Trim & gstrDelimeter
                linedata += grVwVerifyBrokerage.GetRowCellValue(l_nrow, "NREJECT").ToString.Trim & gstrDelimeter
                StreamWrite.WriteLine(linedata)
                linedata = ""
            Next


        End If
        ' A blank line ends the record list.
        StreamWrite.WriteLine("")
        StreamWrite.Close()

        ' If the upload fails, the method returns here without calling the procedure, and the
        ' local file is kept.
        If FTPFiletoRemoteServer(gstrFilespath, "\" & mstrfilename) = False Then
            Exit Sub

        Else
            ' Results1 is a String, so the button result is compared as text with vbYes. No or
            ' Cancel leaves the grid and the buttons as they are, so Save can be pressed again.
            Results1 = XtraMessageBox.Show("Do you wish to create the file?", GS_DS_MSG_TITLE & Text, MessageBoxButtons.YesNoCancel)
            If Results1 = vbYes Then
                txtpath = "TER"
                Try
                    Dim param As New ArrayList
                    Dim lstrResult As String
                    With param
                        ' Each parameter is an XML fragment with name, type code and size, and the
                        ' value follows the opening tag.
                        .Add("<PARAM NAME='TYPE' DTYPE='C' DSIZE='4'>INV</PARAM>")
                        .Add("<PARAM NAME='SLABVERTYPE' DTYPE='C' DSIZE='50'>" & txtpath)
                        .Add("<PARAM NAME='UID' DTYPE='C' DSIZE='10'>" & gstrUserID)
                        .Add("<PARAM NAME='BROKTYPE' DTYPE='C' DSIZE='100'>" & lecytevo.EditValue)
                        .Add("<PARAM NAME='FILENAME' DTYPE='C' DSIZE='100'>" & mstrfilename)
                        .Add("<PARAM NAME='TDATE' DTYPE='D' DSIZE='100'>" & gd_CURRENT_DATE)
                    End With
                    ' The first two characters of the result are a status, and "OK" means success.
                    ' The rest is the message, shown in both cases. A result shorter than two
                    ' characters throws and is handled by the Catch.
                    lstrResult = DateWiseExecuteProcedure("SP_VBRTERVER", param, gstrUserID, gstrCompanyCode, gstrSegments(0), 1)
                    If lstrResult.Substring(0, 2) <> "OK" Then
                        Dim results As DialogResult = XtraMessageBox.Show(lstrResult.Substring(2), GS_DS_MSG_TITLE & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Dim results2 As DialogResult = XtraMessageBox.Show(lstrResult.Substring(2), GS_DS_MSG_TITLE & Text, MessageBoxButtons.OK)
                    ' These buttons are re-enabled before the reload, because cmdRefresh_Click
                    ' only locks them again if the query still returns rows.
                    cmdSave.Enabled = False
                    cmdRefresh.Enabled = True
                    cmdExit.Enabled = True
                    cmdExcel.Enabled = True
                    cmdRefresh_Click(sender, e)
                Catch ex As Exception
                    FileClose(1)
                    HandleException(ex, Me)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The branches treat Checked as the state before this click: True clears NVERIFY on every row,
    ''' and False sets it on every row. NREJECT is left untouched.
    ''' </summary>
    Private Sub nchkVerifyAllRecords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkVerifyAllRecords.Click
        If grVwVerifyBrokerage.RowCount = 0 Then
            Dim results As DialogResult = XtraMessageBox.Show("There are no records to verify.", GS_DS_MSG_TITLE & Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
        Else
            ' The count is rebuilt from zero, so it ends at 0 after clearing and at RowCount after
            ' marking all rows.
            Me.mncount = 0
            With grVwVerifyBrokerage
                If nchkVerifyAllRecords.Checked = True Then

                    For l_nincrement As Long = 0 To grVwVerifyBrokerage.RowCount - 1
                        .SetRowCellValue(l_nincrement, "NVERIFY", 0)
                        ' For non-Client-Scrip types, CCLCODE doubles as a status column, and that
                        ' text is what Save writes. Client Scrip rows keep their real client code.
                        If lecytevo.EditValue <> "Client Scrip Brokerage" Then .SetRowCellValue(l_nincrement, "CCLCODE", "")
                    Next

                Else
                    For m_nincrement As Long = 0 To grVwVerifyBrokerage.RowCount - 1

                        .SetRowCellValue(m_nincrement, "NVERIFY", 1)
                        If lecytevo.EditValue <> "Client Scrip Brokerage" Then .SetRowCellValue(m_nincrement, "CCLCODE", "Selected for Verify")
                        mncount = mncount + 1

                    Next
                End If
            End With
        End If
        lblText2.Text = "Records Verified :- " & mncount
        mdtValidate.AcceptChanges()
        ' Redraws the grid so the bulk cell changes show.
        grVwVerifyBrokerage.RefreshData()
    End Sub

    Private Sub exportexcel()
        Try

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the screen to its state before Refresh: grid cleared, only Exit enabled, counters
    ''' blank. Refresh comes back when lecytevo is validated again with a non-empty type.
    ''' </summary>
    Private Sub FrmBrokerageSlabverify_Cancel()
        Try
            If XtraMessageBox.Show("Do you want to cancel?", GS_DS_MSG_TITLE & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                nchkVerifyAllRecords.Enabled = True
                nchkVerifyAllRecords.CheckState = CheckState.Unchecked
                grConVerifyBrokerage.DataSource = Nothing

                txtpath = ""
                cmdRefresh.Enabled = 0
                cmdSave.Enabled = 0
                cmdExcel.Enabled = 0
                cmdExit.Enabled = 1
                Me.mncount = 0
                lblText2.Text = "Records Verified :- "
                lblText1.Text = "Total Records :- "
                lecytevo.Focus()

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles NVERIFY from the value stored in the focused row, not from the editor's new state,
    ''' and clears NREJECT in both directions. For example, a row at 1 goes to 0 and mncount drops
    ''' from 3 to 2. A negative handle, such as the filter row, is ignored.
    ''' </summary>
    Private Sub RepVerify_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepVerify.CheckStateChanged
        Try
            Dim selectedrow As Integer
            selectedrow = grVwVerifyBrokerage.FocusedRowHandle
            With grVwVerifyBrokerage
                If selectedrow >= 0 Then
                    If .GetRowCellValue(selectedrow, "NVERIFY") = 1 Then
                        .SetRowCellValue(selectedrow, "NVERIFY", 0)
                        If lecytevo.EditValue <> "Client Scrip Brokerage" Then .SetRowCellValue(selectedrow, "CCLCODE", "")
                        .SetRowCellValue(selectedrow, "NREJECT", 0)
                        mncount = mncount - 1
                    Else
                        .SetRowCellValue(selectedrow, "NVERIFY", 1)
                        If lecytevo.EditValue <> "Client Scrip Brokerage" Then .SetRowCellValue(selectedrow, "CCLCODE", "Selected for Verify")
                        .SetRowCellValue(selectedrow, "NREJECT", 0)
                        mncount = mncount + 1
                    End If
                    ' The bare count goes to lblRecordsVerified, and the captioned count goes to
                    ' lblText2.
                    lblRecordsVerified.Text = mncount
                    lblText2.Text = "Records Verified :- " & mncount
                End If
            End With

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the type list only once, when the handle is created and no data source is set yet.
    ''' Mode 4 is called with empty filters. CBROKNAME is both the display and value member, so
    ''' EditValue is the type name that the rest of the form compares against literals.
    ''' </summary>
    Private Sub lecytevo_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecytevo.HandleCreated
        Dim lstrxml, errormsg As String
        lstrxml = ""
        errormsg = ""
        Try
            With lecytevo
                If .Properties.DataSource Is Nothing Then
                    lstrxml = objMasterother.getBrokerageSlabTransmit(gstrTID, 4, "", "", "", "", gstrConnString)
                    .Properties.DataSource = XML_To_DataSet(lstrxml, gstrUserID, gstrCompanyCode, gstrSegments(0), errormsg, gstrConnString).DefaultView
                    .Properties.SearchMode = 1
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBROKNAME", 20, "Code"))
                    End If
                    .Properties.DisplayMember = "CBROKNAME"
                    .Properties.ValueMember = "CBROKNAME"
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the CBROKECODE column opens a detail form chosen by the selected brokerage
    ''' type, after setting the globals gFF, gbln_Isdouble_Clicked and gstr_newckey (the row's firm
    ''' number). Types not listed here do nothing.
    ''' </summary>
    Private Sub grVwVerifyBrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwVerifyBrokerage.DoubleClick
        ' These hold raw cell values passed straight to the detail forms' constructors.
        Dim options, flexoptions, clientscripoption As Object
        If grVwVerifyBrokerage.RowCount = 0 Then
            Exit Sub
        Else
            Try

                Select Case grVwVerifyBrokerage.FocusedColumn.FieldName
                    Case "CBROKECODE"
                        Select Case lecytevo.EditValue
                            Case "FF Brokerage"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    flexoptions = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    Dim frmdislexoption As New frmDisplayJobBrok(flexoptions)
                                    frmdislexoption.Show()
                                End If
                            Case "Option Brok Delta Brokerage"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    flexoptions = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    Dim frmdisloptionquaBrok As New frmDisplayDelbrok(flexoptions)
                                    frmdisloptionquaBrok.Show()
                                End If
                            Case "Option Brokerage"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    flexoptions = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    Dim frmdisconscrip As New frmDisplayConScripBrok(flexoptions)
                                    frmdisconscrip.Show()
                                End If
                            Case "Client Scrip Brokerage"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    flexoptions = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    ' Client Scrip Brokerage is the only case that also passes the
                                    ' row's client code.
                                    clientscripoption = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CCLCODE")
                                    Dim frmdisclientscripoption As New frmDisplayClScripBrok(flexoptions, clientscripoption)
                                    frmdisclientscripoption.Show()
                                End If
                            Case "Brokerage"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    flexoptions = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    Dim frmdislexoption As New frmDisplayOptionBrok(flexoptions)
                                    frmdislexoption.Show()
                                End If
                            Case "ExtraCharge"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    options = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    Dim frmdisextra As New frmLanbeDexExtracharge(options)
                                    frmdisextra.Show()
                                End If
                            Case "TurnOver"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    options = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    Dim frmdisextra As New frmDisplayTurnover(options)
                                    frmdisextra.Show()
                                End If
                            Case "Terminal Brokerage"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    options = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    ' Terminal Brokerage is the only case that passes the firm
                                    ' number rather than the brokerage code.
                                    Dim frmdislexoption As New frmDisplayTerminalBrok(gstr_newckey)
                                    frmdislexoption.Show()
                                End If
                            Case "Carry Forward"
                                If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKECODE" Then
                                    gFF = True
                                    gbln_Isdouble_Clicked = True
                                    options = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKECODE")
                                    gstr_newckey = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "Cfirmnumber")
                                    Dim frmdiscarrybrok As New frmDisplayCarrybrok(options)
                                    frmdiscarrybrok.Show()
                                End If
                        End Select
                End Select
            Catch ex As Exception
                HandleException(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the lookup. An empty or missing type shows a prompt and pulls focus
    ''' back; any other value enables Refresh. An empty choice here does not disable Refresh again.
    ''' </summary>
    Private Sub lecytevo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecytevo.Validated
        Try

            If Not lecytevo.EditValue Is Nothing Then
                Select Case lecytevo.EditValue.ToString.Trim
                    Case ""
                        Dim results As DialogResult = XtraMessageBox.Show("Please select a brokerage type.", GS_DS_MSG_TITLE & Text)
                        lecytevo.Focus()
                    Case Else

                        cmdRefresh.Enabled = True
                End Select
            Else
                XtraMessageBox.Show("Please select a brokerage type.", GS_DS_MSG_TITLE & Text)
                lecytevo.Focus()
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub FrmBrokerageSlabverify_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When the form is maximized, the menu's logo controls are pushed back again so they stay
        ' behind it.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()

            End With
        End If
    End Sub

End Class
