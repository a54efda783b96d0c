' Loads, shows, navigates and cancels edits on a margin master form that shows one record at a
' time in editors beside a firm grid. On load, the toolbar and the exchange, security and firm
' lists are built, all records are fetched, and the first row is shown through FillFirmGrid and
' DisplayRecord. The navigator and the focused row of grVwAllData drive the same pair of calls for
' other rows. AddUpdateFlg holds the mode string that gates row-change refreshes, and CancelEdit
' resets it along with the toolbar and edit state. Option Compare Text makes every string
' comparison here, such as toolbar item names and mode flags, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR

Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objLdmasterdetails As clsLdmasterdetails
    Dim objLDToolBar As LDToolBar
    Dim oLDCommon As LDcommonFunctions
    ''' <summary>
    ''' Record list that the navigator indexes and whose first row is shown on load and cancel.
    ''' </summary>
    Dim dtAllData As DataTable
    ''' <summary>
    ''' Searched by the security-code Leave handler to fill in the security name.
    ''' </summary>
    Dim dtall As DataTable
    ''' <summary>
    ''' Bound to grConFirm only when the save prompt is answered No and the firm grid is opened for
    ''' editing.
    ''' </summary>
    Dim dtset As DataTable
    Dim resultfor As String
    ''' <summary>
    ''' Mode string: FocusedRowChanged skips refreshing while it holds either of two values, and
    ''' CancelEdit resets it.
    ''' </summary>
    Dim AddUpdateFlg As String
    Dim blnTabCloseFlag As Boolean
    ''' <summary>
    ''' Keeps the save prompt's earlier answer; once it holds the checked value, later saves skip
    ''' the prompt.
    ''' </summary>
    Dim sMessageReturn As String

    ''' <summary>
    ''' Fetches one record with query code 6, using exchange, security code and record id, and
    ''' copies only the first returned row into the editors. When nothing is returned, every editor
    ''' keeps its previous text, and so does resultfor.
    ''' </summary>
    Private Sub DisplayRecord(ByVal sRecordId As String, ByVal sExchange As String, ByVal sSecurityCode As String)
        Try
            Dim strQuery As String = ""
            Dim strError As String = ""
            ' The query text is built by the details object and then run against the first
            ' configured database name.
            strQuery = objLdmasterdetails.getBravaNixsMVMMarginMast(modGeneral.gLoginId, 6, sSecurityCode, sExchange, sRecordId, modGeneral.gSessionKey)
            Dim dtRecord As DataTable = New DataTable
            dtRecord = modDatabase.GetDataTable(strQuery, modGeneral.gConnectionString, modGeneral.gDbUser, modGeneral.gDbNames(0), strError, modGeneral.gSessionKey)
            If dtRecord.Rows.Count > 0 Then
                resultfor = dtRecord.Rows(0)("Str968118").ToString()
                leexchange.Text = dtRecord.Rows(0)("Str5270030").ToString()
                leSecurityCode.Text = dtRecord.Rows(0)("Str16846").ToString()
                cTxtSecurityName.Text = dtRecord.Rows(0)("Str5270043").ToString()
                ' Only the application date is trimmed; every other value is copied as returned.
                DtApplication.Text = dtRecord.Rows(0)("Str5270068").ToString().Trim()
                cTxtMargin.Text = dtRecord.Rows(0)("Str1870828").ToString()
                ctxtAddLong.Text = dtRecord.Rows(0)("Str5270089").ToString()
                ctxtAddShort.Text = dtRecord.Rows(0)("Str5270104").ToString()
                ctxtSpecialLong.Text = dtRecord.Rows(0)("Str5270121").ToString()
                ctxtSpecialShort.Text = dtRecord.Rows(0)("Str5270144").ToString()
                nTxtASMMargin.Text = dtRecord.Rows(0)("Str5270169").ToString()
            End If
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reverts the form to view mode: it locks the firm column, re-enables the navigator, reloads
    ''' and re-shows all data, then redisplays the first record.
    ''' </summary>
    Private Sub CancelEdit()
        Try
            grVwFirm.Columns("Str1213572").OptionsColumn.AllowEdit = False
            dnFillDisplay.Enabled = True
            objLDToolBar.LD_EnableDisableToolBar(LDBarManager, "Str71280")
            LoadAllData()
            ShowAllData()
            ' Row 0 is only read when the table has rows, so the rest of the reset always runs.
            If Not IsNothing(dtAllData) AndAlso dtAllData.Rows.Count > 0 Then
                ' Unlike load, the record id argument is "" here and FillFirmGrid gets Nothing as
                ' its third argument.
                FillFirmGrid(dtAllData.Rows(0)("Str34742").ToString(), dtAllData.Rows(0)("Str16846").ToString(), Nothing)
                DisplayRecord("", dtAllData.Rows(0)("Str34742").ToString(), dtAllData.Rows(0)("Str16846").ToString())
            End If
            AddUpdateFlg = "Str68896"
            oLDCommon.LD_EnableChange(Me, False)
            grVwFirm.OptionsBehavior.Editable = False
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub FrmBravaNixsMVMMarginMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Every close request is refused while blnTabCloseFlag is False.
            If Not blnTabCloseFlag Then
                e.Cancel = True
            End If
        Catch ex As Exception
            modGeneral.ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub FrmBravaNixsMVMMarginMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Only a Yes answer cancels the edit; No and Cancel both leave the form unchanged.
                If XtraMessageBox.Show("Str5270188", "Str5270259", MessageBoxButtons.YesNoCancel) = DialogResult.Yes Then CancelEdit()
            End If
        Catch ex As Exception
            modGeneral.ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the toolbar must exist before its buttons are enabled, and the lookup lists
    ''' load before the first record is displayed.
    ''' </summary>
    Private Sub FrmBravaNixsMVMMarginMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim arrToolBar As ArrayList = New ArrayList
            Me.Top = 0
            Me.Left = 0
            arrToolBar.Add("Str1331368")
            arrToolBar.Add("Str1331381")
            arrToolBar.Add("Str1331417")
            arrToolBar.Add("Str1331436")
            arrToolBar.Add("Str1897656")
            arrToolBar.Add("Str1897673")
            arrToolBar.Add("Str1897688")
            arrToolBar.Add("Str1897707")
            ' The eight names added above select which toolbar items LD_ToolBar builds on MainBar.
            objLDToolBar.LD_ToolBar(Me, LDBarManager, MainBar, arrToolBar)
            LoadExchangeList()
            LoadSecurityList()
            LoadFirmList()
            LoadAllData()
            ShowAllData()
            If Not IsNothing(dtAllData) Then
                If dtAllData.Rows.Count > 0 Then
                    FillFirmGrid(dtAllData.Rows(0)("Str34742"), dtAllData.Rows(0)("Str16846"), dtAllData.Rows(0)("Str808375").ToString())
                    DisplayRecord(dtAllData.Rows(0)("Str808375").ToString(), dtAllData.Rows(0)("Str34742"), dtAllData.Rows(0)("Str16846"))
                End If
            End If
            oLDCommon.LD_EnableChange(Me, False)
            objLDToolBar.LD_EnableDisableToolBar(LDBarManager, "Str71280")
            chkCmbFirm.Focus()
            ' Clears the wait-form entry once loading has finished.
            WaitForm.Instance("Str1213146", Nothing) = False
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub leSecurityCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles leSecurityCode.Leave
        Try
            ' Rows accepted by IsSecurityCodeRow are projected through GetSecurityName.
            Dim securityRows As EnumerableRowCollection(Of DataRow) = dtall.AsEnumerable().Where(New Func(Of DataRow, Boolean)(AddressOf IsSecurityCodeRow))
            Dim securityNames As EnumerableRowCollection(Of Object) = securityRows.Select(New Func(Of DataRow, Object)(AddressOf GetSecurityName))
            ' FirstOrDefault yields Nothing when no row matches, so the name editor is then left
            ' unchanged.
            If securityNames.FirstOrDefault() <> Nothing Then cTxtSecurityName.Text = securityNames.FirstOrDefault()
            DtApplication.Focus()
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar items are dispatched by item name; names that match no branch do nothing.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Str1331807" Then
                AddRecord()
            ElseIf e.Item.Name = "Str71262" Then
                EditRecord()
            ElseIf e.Item.Name = "Str1280714" Then
                ' Nothing happens when the rights check fails.
                If modGeneral.CheckRights("Str5270308", "Str5403") Then
                    If sMessageReturn = "Str1260399" Then
                        AddUpdateFlg = "Str68899"
                        SaveRecord()
                        Exit Sub
                    End If
                    Dim strResult As String = XtraMessageBox.Show("Str4713965", "Str5270359", MessageBoxButtons.YesNoCancel)
                    ' The prompt's DialogResult is stored as a string and compared with the enum's
                    ' numbers: Yes is 6, No is 7 and Cancel is 2.
                    If strResult = 6 Then
                        AddUpdateFlg = "Str68899"
                        SaveRecord()
                    ElseIf strResult = 7 Then
                        ' Records the No answer before the firm grid is opened for editing.
                        sMessageReturn = strResult
                        If XtraMessageBox.Show("Str5159266", "Str5270359", MessageBoxButtons.OK) = DialogResult.OK Then
                            ' The grid, and its one column, become editable only after the user
                            ' acknowledges the OK message.
                            grVwFirm.OptionsBehavior.Editable = True
                            grVwFirm.Columns("Str1213572").OptionsColumn.AllowEdit = True
                            grConFirm.DataSource = dtset
                        Else
                            Exit Sub
                        End If
                    ElseIf strResult = 2 Then
                        Exit Sub
                    End If
                End If
            ElseIf e.Item.Name = "Str71280" Then
                If XtraMessageBox.Show("Str5270410", "Str5270259", MessageBoxButtons.YesNoCancel) = DialogResult.Yes Then SaveRecord()
            ElseIf e.Item.Name = "Str1331814" Then
                RefreshRecords()
            ElseIf e.Item.Name = "Str1331825" Then
                ViewRecords()
            ElseIf e.Item.Name = "Str1331838" Then
                ExportRecords()
            ElseIf e.Item.Name = "Str71289" Then
                CloseForm()
            End If
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's current position. First goes to 0, Last to
    ''' Count minus 1, and Next or Prev step by one; any other button keeps the position.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim intPosition As Integer = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                intPosition = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                intPosition = dtAllData.Rows.Count - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                intPosition = intPosition + 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                intPosition = intPosition - 1
            End If
            ' The bounds check drops moves off either end. Prev at position 0 gives -1, and Last
            ' on an empty table gives -1, so nothing is redisplayed in either case.
            If intPosition >= 0 And intPosition < dtAllData.Rows.Count Then
                ' Unlike load, the record is displayed before the firm grid is filled.
                DisplayRecord(dtAllData.Rows(intPosition)("Str808375").ToString(), dtAllData.Rows(intPosition)("Str34742"), dtAllData.Rows(intPosition)("Str16846"))
                FillFirmGrid(dtAllData.Rows(intPosition)("Str34742"), dtAllData.Rows(intPosition)("Str16846"), dtAllData.Rows(intPosition)("Str808375").ToString())
            End If
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub grVwAllData_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAllData.FocusedRowChanged
        Try
            If AddUpdateFlg <> "Str135876" And AddUpdateFlg <> "Str149407" Then
                ' Negative handles, such as DevExpress group rows, carry no record and are
                ' skipped.
                If grVwAllData.FocusedRowHandle >= 0 Then
                    ' The record id, exchange and security code are read from the focused grid row
                    ' rather than from dtAllData.
                    DisplayRecord(grVwAllData.GetFocusedRowCellValue("Str968118").ToString(), grVwAllData.GetFocusedRowCellValue("Str5270030").ToString(), grVwAllData.GetFocusedRowCellValue("Str16846").ToString())
                    FillFirmGrid(grVwAllData.GetFocusedRowCellValue("Str5270030").ToString(), grVwAllData.GetFocusedRowCellValue("Str16846").ToString(), grVwAllData.GetFocusedRowCellValue("Str968118").ToString())
                End If
            End If
        Catch ex As Exception
            modGeneral.ShowError(ex, Me)
        End Try
    End Sub
End Class
