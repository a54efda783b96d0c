' Shows and edits branch CTCL limit records on a DevExpress form. Every lookup, record and firm
' list comes from moMasterDetailQueries.getLDBranchCtclLimit, where the integer argument selects
' the query: 1 for the limit rows, 2 for the firm list, 3 for products and 4 for branches. Each
' query string is turned into a DataTable by APPConfig.GetDataTable. The grid click, the browse
' dialog and the search dialog each produce a branch, CTCL and product triple and feed it to
' Fill_Branch_ctcl_Limit, which fills the editors and ticks the matching firms. Add and Edit
' unlock the controls, disable Browse menu items and record the mode in mcRecordMode.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class FrmldBranchCtclLimit
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "global variables"
    ''' <summary>
    ''' Switches the main toolbar between the Add and Edit button states.
    ''' </summary>
    Dim moLdFormToolBar As LDToolBar
    ''' <summary>
    ''' Rows behind grvwbranchctcllimit, read by data source index on grid click: item 0 is the
    ''' branch, item 1 the product and item 2 the CTCL code.
    ''' </summary>
    Dim mdtDisplayRows As System.Data.DataTable
    Dim moLdCommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Holds "edit" or "ADD". Under Option Compare Text, string comparisons against it ignore case.
    ''' </summary>
    Dim mcRecordMode As String
    ''' <summary>
    ''' Builds every query string on this form, with the second argument choosing which query.
    ''' </summary>
    Dim moMasterDetailQueries As TORVEDOR.clsLdmasterdetails

#End Region
#Region "Fill Branch Ctcl Limit Details"
    ''' <summary>
    ''' Loads one limit record into the editors, then rebinds the firm grid and ticks each firm that
    ''' appears in the limit rows. A blank branch code returns at once and leaves the screen
    ''' unchanged. Any exception, including one from a Nothing ctclcode, is logged rather than
    ''' raised.
    ''' </summary>
    Private Sub Fill_Branch_ctcl_Limit(ByVal branchcode As String, ByVal ctclcode As String, Optional ByVal productcode As String = Nothing)
        Try
            If branchcode.Trim = "" Then Exit Sub
            Dim resultArguments1 As String = String.Empty
            Dim strMessage1 As String = String.Empty
            resultArguments1 = moMasterDetailQueries.getLDBranchCtclLimit(APPConfig.g_sessionid, 1, branchcode.Trim(), ctclcode.Trim(), productcode, APPConfig.gin_dbtype)
            Dim dtbrachctcllimit As System.Data.DataTable
            dtbrachctcllimit = APPConfig.GetDataTable(resultArguments1, APPConfig.gin_dbtype)
            If Not dtbrachctcllimit Is Nothing Then
                If dtbrachctcllimit.Rows.Count > 0 Then
                    ' Only the first returned row fills the text editors, even when the query
                    ' returns several firm rows for the branch.
                    Me.lebranchcode.Text = dtbrachctcllimit.Rows(0).Item(APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE).ToString()
                    Me.leproductctode.Text = dtbrachctcllimit.Rows(0).Item(APPConfig.c_dtBranchCtclLimit.VC_PRODUCTCODE).ToString()
                    ctxtdebitupto.Text = dtbrachctcllimit.Rows(0).Item(APPConfig.c_dtBranchCtclLimit.VC_DEBITUPTO).ToString()
                    ctxtdebinetavailmargin.Text = dtbrachctcllimit.Rows(0).Item(APPConfig.c_dtBranchCtclLimit.VC_DEBITNETAVAILMARGIN).ToString()
                    ctxtcreditupto.Text = dtbrachctcllimit.Rows(0).Item(APPConfig.c_dtBranchCtclLimit.VC_CREDITUPTO).ToString()
                    ctxtcreditnetavailmargin.Text = dtbrachctcllimit.Rows(0).Item(APPConfig.c_dtBranchCtclLimit.VC_CREDITNETAVAILMARGIN).ToString()
                End If
            End If

            Dim dtbrachctcl As New DataTable
            ' Mode 2 ignores the key arguments and returns the full firm list, so the grid always
            ' shows every firm, with matches ticked.
            resultArguments1 = moMasterDetailQueries.getLDBranchCtclLimit(APPConfig.g_sessionid, 2, "", "", "", APPConfig.gin_dbtype)
            dtbrachctcl = APPConfig.GetDataTable(resultArguments1, APPConfig.gin_dbtype)
            If Not dtbrachctcl Is Nothing Then
                If dtbrachctcl.Rows.Count > 0 Then
                    grConFirm.DataSource = dtbrachctcl.DefaultView
                    grvwFirmDetails.Columns(0).ColumnEdit = Me.RepositoryItemCheckEdit1
                    ' Walks the limit rows from the first query. If that query returned Nothing,
                    ' this loop throws and the Catch logs it.
                    For intI As Integer = 0 To dtbrachctcllimit.Rows.Count - 1
                        ' Searches column 1 from row 0 for the firm code. A negative result means
                        ' the firm is not in the list and it is skipped.
                        Dim rowindex As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtbrachctcllimit.Rows(intI).Item(APPConfig.c_dtBranchCtclLimit.VC_FIRMCODE).ToString())
                        If rowindex >= 0 Then
                            With grvwFirmDetails
                                ' The grid is opened for editing only long enough to write the
                                ' tick and label, then locked again so the record stays read-only.
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(rowindex, grvwFirmDetails.Columns(""), 1)
                                .SetRowCellValue(rowindex, grvwFirmDetails.Columns("VC_FIRMNAME"), "L.D.View")
                                .OptionsBehavior.Editable = False
                            End With
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "branch ctcl  limit draw Grid Click Event"
    Private Sub grvwbranchctcllimit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwbranchctcllimit.Click
        Try
            ' The index is used directly against mdtDisplayRows, so it works only while the grid
            ' rows and that table stay in the same order. It is negative when no data row is
            ' focused.
            Dim intRowindex As Integer = grvwbranchctcllimit.GetFocusedDataSourceRowIndex()
            If intRowindex >= 0 Then
                ' Passes item 2 as the CTCL code and item 1 as the product, matching Fill's
                ' parameter order.
                Call Fill_Branch_ctcl_Limit(Me.mdtDisplayRows.Rows(intRowindex).Item(0).ToString, Me.mdtDisplayRows.Rows(intRowindex).Item(2).ToString, Me.mdtDisplayRows.Rows(intRowindex).Item(1).ToString)
                ' Keeps the navigator on the same row as the clicked grid row.
                Me.DNFillDisplay.Position = intRowindex
            End If
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try
    End Sub
#End Region
#Region " DropDown Click Events "
    Private Sub leproductctode_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leproductctode.HandleCreated
        Try
            Dim resultArguments As String = ""
            Dim strMessage As String = ""
            ' Loads only once, even when the handle is recreated, so the lookup column is not
            ' added twice.
            If Me.leproductctode.Properties.DataSource Is Nothing Then
                ' Mode 3 supplies the product list, with both display and value set to the product
                ' code.
                resultArguments = moMasterDetailQueries.getLDBranchCtclLimit(APPConfig.g_sessionid, 3, "", "", "", APPConfig.gin_dbtype)
                Me.leproductctode.Properties.DataSource = LDCommon.SetLeDataSource(resultArguments, APPConfig.g_issuerid, APPConfig.g_userid, APPConfig.gstrClientIPAddress(0), strMessage, APPConfig.gin_dbtype).DefaultView
                Me.leproductctode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(APPConfig.c_dtBranchCtclLimit.VC_PRODUCTCODE, 20, APPConfig.c_dtBranchCtclLimit.VC_PRODUCTCODE))
                Me.leproductctode.Properties.DisplayMember = APPConfig.c_dtBranchCtclLimit.VC_PRODUCTCODE
                Me.leproductctode.Properties.ValueMember = APPConfig.c_dtBranchCtclLimit.VC_PRODUCTCODE
                Me.leproductctode.Properties.ShowPopupShadow = False
                Me.leproductctode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try
    End Sub
    Private Sub lebranchcode_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcode.HandleCreated
        Try
            Dim resultArguments As String = ""
            Dim strMessage As String = ""
            If Me.lebranchcode.Properties.DataSource Is Nothing Then
                ' Mode 4 supplies the branch list, built the same way as the product lookup.
                resultArguments = moMasterDetailQueries.getLDBranchCtclLimit(APPConfig.g_sessionid, 4, "", "", "", APPConfig.gin_dbtype)
                Me.lebranchcode.Properties.DataSource = LDCommon.SetLeDataSource(resultArguments, APPConfig.g_issuerid, APPConfig.g_userid, APPConfig.gstrClientIPAddress(0), strMessage, APPConfig.gin_dbtype).DefaultView
                Me.lebranchcode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE, 20, APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE))
                Me.lebranchcode.Properties.DisplayMember = APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE
                Me.lebranchcode.Properties.ValueMember = APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE
                Me.lebranchcode.Properties.ShowPopupShadow = False
                Me.lebranchcode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lebranchcode.SelectedText = 0
            End If
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try
    End Sub
#End Region
#Region " Button Click On Right Side of Grid "

    ''' <summary>
    ''' Opens the shared browse dialog with the mode 1 query, then loads the chosen row. The same
    ''' query is run again to confirm that any limit rows exist before reading the selection.
    ''' </summary>
    Private Sub BrowseRecords() Handles Me.BranchLimitBrowseRequested
        Try
            Dim frmbottomgenCommBrowse As FrmCommonBrowse = New FrmCommonBrowse
            Dim strresult As String = String.Empty

            strresult = moMasterDetailQueries.getLDBranchCtclLimit(APPConfig.g_sessionid, 1, "", "", "", APPConfig.gin_dbtype)
            Dim dtBranchExists As DataTable

            With frmbottomgenCommBrowse
                .pcBrowFormCap = APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE
                .pcColWidth = "410,190"
                .pcBrowQuery = strresult
                .pcBrowseoption = APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE
                .pcBrowFormCap = APPConfig.c_dtBranchCtclLimit.VC_BRANCHFIRMCODE
                .pcBrowseInputString = ""
                .mbmultivalue = True
                Dim rs As DialogResult = .ShowDialog(Me)
            End With

            '' Check the Branch Exists or not
            dtBranchExists = APPConfig.GetDataTable(strresult, APPConfig.gin_dbtype)
            ' Reads the selection only when the query has rows and the dialog left a return
            ' string.
            If dtBranchExists.Rows.Count > 0 Then
                If Not frmbottomgenCommBrowse.pcBrowRetString Is Nothing Then
                    Dim strproductcode As String = frmbottomgenCommBrowse.grvwBrowse.GetRowCellDisplayText(frmbottomgenCommBrowse.grvwBrowse.FocusedRowHandle, APPConfig.c_dtBranchCtclLimit.VC_PRODUCTCODE)
                    Dim pnNetPosition As Integer = frmbottomgenCommBrowse.pnNetPosition
                    ' Splits the return string on the row delimiter. Element 0 is the branch and
                    ' element 1 the product, and a string with fewer than two parts throws into
                    ' the Catch.
                    Dim arrBranchName() As String = Split(frmbottomgenCommBrowse.pcBrowRetString, APPConfig.strRowDelimiter)
                    ' The product code read from the focused browse row is passed in Fill's CTCL
                    ' position, and element 1 in its product position.
                    Call Fill_Branch_ctcl_Limit(arrBranchName(0), strproductcode, arrBranchName(1))
                    Me.DNFillDisplay.Position = frmbottomgenCommBrowse.pnNetPosition
                End If

            End If
            ' ShowDialog does not dispose the form on close, so it is disposed here, after its
            ' grid and properties have been read.
            frmbottomgenCommBrowse.Dispose()
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Puts the current record into edit mode only when there are loaded rows. Branch and product
    ''' lookups are locked so the record key cannot change during the edit.
    ''' </summary>
    Private Sub EditRecord() Handles Me.BranchLimitEditRequested
        Try
            If Me.mdtDisplayRows.Rows.Count > 0 Then
                mcRecordMode = "edit"
                moLdCommonFunc.LD_EnableChange(Me, True)
                moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                Me.lebranchcode.Enabled = False
                Me.leproductctode.Enabled = False
                With grvwFirmDetails
                    .OptionsBehavior.Editable = True
                End With
                ' Browse menu items are disabled while editing so another record cannot be loaded
                ' over unsaved changes. The Tag match ignores case.
                For Each menu In brMainMenu.Items
                    If menu.Tag = "Browse" Then
                        menu.Enabled = False
                    End If
                Next
            Else
                Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("There is no data to modify", "Branch CTCL Limit Information " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the common search dialog and loads the chosen record. Unlike the other handlers, it has
    ''' no Try, so errors here propagate to the caller.
    ''' </summary>
    Private Sub SearchRecord() Handles Me.BranchLimitSearchRequested
        Dim frmSearch As frmCommonSearch = New frmCommonSearch
        Dim strQuery As String = ""
        frmSearch.pcSearchFormCap = ""
        strQuery = moMasterDetailQueries.getLDBranchCtclLimit(APPConfig.g_sessionid, 1, "", "", "", APPConfig.gin_dbtype)
        Dim dtSearch As DataTable
        Dim arrQuery() As String
        ' In this database mode the query arrives encrypted. It is decrypted, split, and only the
        ' first piece is kept as the SQL given to the dialog.
        If APPConfig.gin_dbtype = "" Then
            strQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(strQuery, "<SQL_DECRYPT_KEY>")
            arrQuery = Split(strQuery, "")
            strQuery = arrQuery(0)
        End If
        APPConfig.gstrSearchString = ""
        With frmSearch
            .pcColWidth = ""
            .Height = 348
            .SearchSQL = strQuery
            .OrderBy = ""
            frmSearch.SearchFiledsList = ""
            .GridColumnNames = ""
            .ShowDialog(Me)
        End With
        If APPConfig.gin_dbtype = "" Then
            Dim rndBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(rndBytes)
            End Using
            ' Keeps the top 24 bits of four random bytes and divides by 2^24, giving a value in
            ' [0, 1). For example, 0x80000000 shifts to 8388608, which divided by 16777216 gives
            ' 0.5.
            APPConfig.gstrRandomKey = CStr(CSng(BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0F)
            ' Appends the random value and re-encrypts the query before it is run below, with the
            ' text logged both before and after encryption.
            strQuery = strQuery & "" & APPConfig.gstrRandomKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & strQuery)
            strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPT_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & strQuery)
        End If
        dtSearch = APPConfig.GetDataTable(strQuery, APPConfig.gin_dbtype)
        ' The return string must split into at least three parts: element 1 is the branch, element
        ' 2 the CTCL code and element 0 the product.
        If dtSearch.Rows.Count > 0 Then
            Dim arrResult() As String = Split(frmSearch.pcSearchRetString, "")
            If UBound(arrResult) >= 2 Then
                Call Fill_Branch_ctcl_Limit(arrResult(1), arrResult(2), arrResult(0))
                ' Focuses the grid row through the returned position, whereas browse moves the
                ' navigator instead.
                grvwbranchctcllimit.FocusedRowHandle = frmSearch.pnNetPosition
            End If
        End If
        frmSearch.Dispose()
    End Sub

    ''' <summary>
    ''' Clears and unlocks the form for a new record. mcRecordMode is set last, so an earlier
    ''' failure leaves the previous mode in place.
    ''' </summary>
    Private Sub AddRecord() Handles Me.BranchLimitAddRequested
        Try
            moLdCommonFunc.LD_ClearControls(Me)
            moLdCommonFunc.LD_EnableChange(Me, True)
            moLdFormToolBar.LD_EnableDisableToolBar(brMainMenu, "Add")
            With grvwFirmDetails
                .OptionsBehavior.Editable = True
            End With
            ' Resets the same cell that Fill sets to 1 to 0 on each firm row, so a new record
            ' starts with no firm ticked.
            For intI As Integer = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(intI, "", 0)
            Next
            For Each menu In brMainMenu.Items
                If menu.Tag = "Browse" Then
                    menu.Enabled = False
                End If
            Next
            mcRecordMode = "ADD"
        Catch ex As Exception
            APPConfig.ErrorLog(ex, Me)
        End Try
    End Sub
#End Region
End Class
