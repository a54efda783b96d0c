' Loads and navigates the NBFC POA slip book records and fills the lookup controls used while
' editing them. Each query text comes from getldNbfcPoaslipbook, or getALLFirmnumber, with a
' numeric mode: 3 for the navigator table, 1 for the book grid, 5 for depositories and 6 for the
' client search. The navigator, the grid keys and the grid clicks all load a record by passing a
' pay id, EMM id and employee code to LD_GetValuesFromGrid. pcStrEdMoReFlag decides whether grid
' picks and F2 searches are handled. Option Compare Text makes every string comparison here, such
' as menu tags and flag checks, case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.CCMBA
Imports WindowsApplication1.CCMDB
Imports WindowsApplication1.clsPublicDeclaration
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text.Json
Imports System.Net.Http
Imports System.Data.SqlClient
Partial Public Class frmldNbfcPoaslipbook
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Binds the navigator to a fresh mode-3 table; dtFillDisplay is also the row source for
    ''' navigator moves and for LD_SetNewAdd_Firm. On error the old table stays bound.
    ''' </summary>
    Private Sub Fill_FillDisplayGridView()
        Try

            Dim strDisplaySQL As String = ""
            Dim strFillDisplaySQL As String = getldNbfcPoaslipbook(clsGlobalVariables.showLoginUserTBCode, 3, "", "", "", DBType)

            dtFillDisplay = FillDataTable(strFillDisplaySQL, DBType)
            dnFillDisplay.DataSource = dtFillDisplay.DefaultView

        Catch ex As Exception
            WriteLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the form to browse mode: an empty pcStrEdMoReFlag makes F2 client search do nothing,
    ''' and only the "New"-tagged menu item is disabled.
    ''' </summary>
    Private Sub LD_SetNewAdd_Firm()
        Try
            pcStrEdMoReFlag = ""
            LD_ClearControls(Me)
            LD_EnableChange(Me, False)

            For Each ci As Object In brMainMenu.Items
                If ci.Tag = "New" Then
                    ci.Enabled = False
                Else
                    ci.Enabled = True
                End If
            Next

            ' Rebinding the data sources resets the navigator, so the position is saved first and
            ' restored after both reloads.
            intOldPosition = dnFillDisplay.Position '' Added to retain oldposition after insert/edit
            Fill_FillDisplayGridView()
            fill_FillDisplayGrid()
            dnFillDisplay.Position = intOldPosition ''Added to retain oldposition after Insert / Edit
            dnFillDisplay.Enabled = True
            ' With no stored pay id or employee code, the record at the restored navigator row is
            ' loaded; otherwise the stored ids are used with the firm grid's focused P_EMM_ID.
            If strPyId = "" Or strEmpId = "" Then
                If dtFillDisplay.Rows.Count > 0 Then

                    ' The first three columns are passed by position, in the same order the grid
                    ' handlers pass CONT_PYID, P_EMM_ID and Employee_code.
                    LD_GetValuesFromGrid(dtFillDisplay.Rows(dnFillDisplay.Position).Item(0).ToString, dtFillDisplay.Rows(dnFillDisplay.Position).Item(1).ToString, dtFillDisplay.Rows(dnFillDisplay.Position).Item(2).ToString)
                End If

            Else
                LD_GetValuesFromGrid(strPyId, CStr(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "P_EMM_ID")), strEmpId)
            End If

            ' Browse mode hides the firm number picker and locks the firm grid.
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False

        Catch ex As Exception
            WriteLog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the firm number list from a mode-5 query, adding one P_FM_ID per row and turning a
    ''' DB null into an empty entry.
    ''' </summary>
    Public Sub FillFirmnumber()
        Dim dtrFinYear As OracleDataReader

        Try
            ccboFirmnumber.Properties.Items.Clear()
            Dim strErr As String = ""
            Dim strFirmnumberSQL As String = ""

            strFirmnumberSQL = getALLFirmnumber(clsGlobalVariables.showLoginUserTBCode, 5, DBType)

            dtrFinYear = LD_DataReader(strFirmnumberSQL, StrServer, StrUserName, StrPassword(0), strErr, Nothing, DBType)

            ' With no rows the reader is closed and the method returns before the font is set.
            If dtrFinYear.HasRows = False Then
                dtrFinYear.Close()
                Exit Sub
            Else
                While dtrFinYear.Read
                    ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(dtrFinYear.Item("P_FM_ID")), "", dtrFinYear.Item("P_FM_ID")))

                End While
            End If
            dtrFinYear.Close()
            ccboFirmnumber.Properties.Appearance.Font = New Font("Microsoft Sans Serif", 7.8!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Catch ex As Exception
            WriteLog(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the mode-1 book grid only when rows come back, so an empty or failed result leaves the
    ''' previous data shown. There is no Try here, so exceptions reach the caller.
    ''' </summary>
    Private Sub fill_FillDisplayGrid()
        Dim strGridSQL As String = ""
        Dim dtGrid As DataTable
        Dim strWhereConditionSQL As String = ""

        strGridSQL = getldNbfcPoaslipbook(clsGlobalVariables.showLoginUserTBCode, 1, "", "", "", DBType)
        dtGrid = FillDataTable(strGridSQL, DBType)

        If Not dtGrid Is Nothing Then
            If dtGrid.Rows.Count > 0 Then
                grConBookDetails.DataSource = dtGrid
                grvwBookDetails.OptionsBehavior.Editable = False
                clsCommon.SetGridLayout(grvwBookDetails)
                clsCommon.GridDoubleClick(grvwBookDetails)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns each menu click into the matching Populate event by item name; names not listed raise
    ''' nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = ItemName.NewItem Then
                RaiseEvent PupulateNewItemEvent()
            ElseIf e.Item.Name = ItemName.CancelItem Then
                RaiseEvent PopulateCancelItemEvent()
            ElseIf e.Item.Name = ItemName.SaveItem Then

                RaiseEvent PopulateSaveItemEvent()
            ElseIf e.Item.Name = ItemName.EditItem Then
                RaiseEvent PopulateEditItemEvent()

            ElseIf e.Item.Name = ItemName.DeleteItem Then
                RaiseEvent PopulateDeleteItemEvent()
            ElseIf e.Item.Name = ItemName.FindItem Then
                RaiseEvent PopulateFindItemEvent()

            ElseIf e.Item.Name = ItemName.ExportToPDF Then
                RaiseEvent PopulateExportPDF()

            ElseIf e.Item.Name = ItemName.UndoItem Then
                RaiseEvent PopulateUndoItemEvent()

            ElseIf e.Item.Name = ItemName.PrintItem Then
                RaiseEvent PopulatePrintItemEvent()

            End If
        Catch ex As Exception
            WriteLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing DataSource first makes the check below always pass, so the depository lookup is
    ''' queried again each time its handle is created.
    ''' </summary>
    Private Sub leDepository_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDepository.HandleCreated
        Dim strDepositorySQl As String = ""
        Dim strErr As String = ""
        leDepository.Properties.DataSource = Nothing
        Try
            If leDepository.Properties.DataSource Is Nothing Then
                strDepositorySQl = getldNbfcPoaslipbook(clsGlobalVariables.showLoginUserTBCode, 5, "", "", "", DBType)
                leDepository.Properties.DataSource = FillLookUpDataTable(strDepositorySQl, StrServer, StrUserName, StrPassword(0), strErr, DBType).DefaultView
                ' The column is added only once, so repeated handle creation does not duplicate
                ' it.
                If leDepository.Properties.Columns.Count = 0 Then
                    leDepository.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEPNAME", 30, "Name of Depository"))
                End If
                ' Display and value members are both DEPNAME, so the stored value is the
                ' depository name itself.
                leDepository.Properties.DisplayMember = "DEPNAME"
                leDepository.Properties.ValueMember = "DEPNAME"
                leDepository.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As System.Exception
            WriteLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' F2 opens a client search limited to the chosen firm number, but only while a new or edit
    ''' action has set pcStrEdMoReFlag.
    ''' </summary>
    Private Sub ctxtClientCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown

        Dim frmSearch As New frmCommonSearch
        Dim strSearchSQL As String = ""
        Try
            If pcStrEdMoReFlag = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then

                strGlobalClientBussinessType = ""

                strSearchSQL = getldNbfcPoaslipbook(clsGlobalVariables.showLoginUserTBCode, 6, "", "", ccboFirmnumber.Text.Replace("'", ""), DBType)

                ' For SQL Server the mode-6 text is decrypted, then only the part before the first
                ' " NAME" is kept; for example "A NAME B" becomes "A".
                If DBType = db_Sql Then

                    strSearchSQL = CommonCryptoEngine.DecryptSql(strSearchSQL, CommonAppValue)
                    Dim splitSql = Split(strSearchSQL, " NAME")
                    strSearchSQL = splitSql(0)

                End If

                With frmSearch
                    .pcSearchFormCap = "Client Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = strSearchSQL
                    .SearchFiledsList = "CLNT_CLNT_CODE,CLNT_NAME"
                    .OrderBy = "CLNT_CLNT_CODE"
                End With

                ' The dialog result is not used; only pcSearchRetString decides whether fields are
                ' filled.
                Dim dlgresult As DialogResult = frmSearch.ShowDialog(Me)

                ' The returned string is split on "#", with name first and code second: "ABC
                ' LTD#C001" sets code C001 and name ABC LTD. It needs at least two parts.
                If frmSearch.pcSearchRetString <> "" Then
                    Dim clrtString As String = frmSearch.pcSearchRetString
                    Dim ary() As String
                    Dim slptStr As String = "#"
                    ary = Split(clrtString, slptStr)
                    ctxtClientCode.Text = ary(1).ToString()
                    ctxtClientName.Text = ary(0).ToString()

                End If
            End If

        Catch ex As Exception
            WriteLog(ex, Me)
        Finally
            ' The search form is built on every key press and disposed here on every path,
            ' including the early exits.
            frmSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the current Position: First gives 0, Last gives count-1, Next
    ''' adds 1, Prev subtracts 1, and other buttons keep the current row.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick

        Try

            Dim intSelectedRow As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case nbTypeFirst
                    intSelectedRow = 0
                Case nbTypeLast
                    intSelectedRow = dtFillDisplay.Rows.Count - 1
                Case nbTypeNext
                    intSelectedRow = intSelectedRow + 1
                Case nbTypePrev
                    intSelectedRow = intSelectedRow - 1
            End Select
            blnNavigatorButtonPress = False
            ' Out-of-range targets load nothing; for example, Next at position 4 of 5 rows gives
            ' 5, which fails this check.
            If intSelectedRow >= 0 And intSelectedRow <= dtFillDisplay.Rows.Count - 1 Then
                LD_GetValuesFromGrid(dtFillDisplay.Rows(intSelectedRow).Item(0).ToString, dtFillDisplay.Rows(intSelectedRow).Item(1).ToString, dtFillDisplay.Rows(intSelectedRow).Item(2).ToString)
            End If
        Catch ex As Exception
            WriteLog(ex, Me)
        End Try
    End Sub

    Private Sub grvwBookDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwBookDetails.KeyDown

        Try

            ' Grid keys load a record only when the flag is neither the edit-focus nor the
            ' view-focus state.
            If pcStrEdMoReFlag <> tGotFocus_Edit And pcStrEdMoReFlag <> tGotFocus_View Then

                Dim intFocusedRow As Integer = grvwBookDetails.FocusedRowHandle
                ' Negative handles, such as group rows, and rows with a blank CONT_PYID are
                ' skipped.
                If intFocusedRow < 0 Then Exit Sub
                If grvwBookDetails.GetRowCellValue(intFocusedRow, "CONT_PYID").ToString.Trim = "" Then
                    Exit Sub
                Else

                    LD_GetValuesFromGrid(grvwBookDetails.GetRowCellValue(intFocusedRow, "CONT_PYID"), grvwBookDetails.GetRowCellValue(intFocusedRow, "P_EMM_ID"), grvwBookDetails.GetRowCellValue(intFocusedRow, "Employee_code"))
                    ' Moves the navigator to the grid's row handle so both controls point at the
                    ' same row.
                    dnFillDisplay.Position = intFocusedRow
                End If
            End If

        Catch ex As Exception
            WriteLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as the KeyDown handler, for mouse clicks on a cell.
    ''' </summary>
    Private Sub grvwBookDetails_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwBookDetails.RowCellClick
        Try
            If pcStrEdMoReFlag <> tGotFocus_Edit And pcStrEdMoReFlag <> tGotFocus_View Then

                Dim intFocusedRow As Integer = grvwBookDetails.FocusedRowHandle
                If intFocusedRow < 0 Then Exit Sub
                If grvwBookDetails.GetRowCellValue(intFocusedRow, "CONT_PYID").ToString.Trim = "" Then
                    Exit Sub
                Else

                    LD_GetValuesFromGrid(grvwBookDetails.GetRowCellValue(intFocusedRow, "CONT_PYID"), grvwBookDetails.GetRowCellValue(intFocusedRow, "P_EMM_ID"), grvwBookDetails.GetRowCellValue(intFocusedRow, "Employee_code"))
                    dnFillDisplay.Position = intFocusedRow
                End If
            End If
        Catch ex As Exception
            WriteLog(ex, Me)
        End Try
    End Sub
End Class
