' Loads the brokerage rows of a scheme for the firm chosen in leFirm into four grids and checks
' entered dates against earlier rows. FillGrid first reads a brokerage id for the firm. It then
' runs one query per grid with that id and the scheme code, binds each result, sets a caption, and
' calls SetRepoGridLookupEdit to put a lookup editor on column 2 of each grid view. Every query
' builds its SQL text through objMasterOther and runs it with modDataAccess.GetDataTable, using
' the global server, schema, credentials and session key. ClearGrid unbinds the four grids, and
' CheckDateExistsOrNot uses vMstClientCd and the bound rows to spot repeated or out-of-order
' dates. Option Compare Text makes every string comparison here case-insensitive, including Select
' Case and the grid value checks.
Option Compare Text
Imports DevExpress.XtraEditors.Mask
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Client code; while it is empty, CheckDateExistsOrNot returns False without looking at any
    ''' row.
    ''' </summary>
    Private vMstClientCd As String
    Private vscheduleId As Integer
    ''' <summary>
    ''' SetRepoGridLookupEdit fills this lookup and puts it on column 2 of grvwldjobbingbrokerage;
    ''' ccldpid goes to the delivery view, cclSchemeCode to the turnover view and cclSchemeNo to the
    ''' extra view.
    ''' </summary>
    Dim cclScmCodeDetailRowIndex As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim cclSchemeCode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim cclSchemeNo As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim ccldpid As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' SetRepoGridLookupEdit gives this combo Space as its close-up key and a disabled text editor
    ''' before its Try block, so an error here does not reach its ShowError call.
    ''' </summary>
    Dim cboRepoImage As RepositoryItemImageComboBox
    ''' <summary>
    ''' Holds the rows of FillGrid's fifth query, which is kept in memory rather than bound to a
    ''' grid. FillGrid sets it to Nothing first, so a query that throws leaves it empty rather than
    ''' holding an earlier scheme's rows.
    ''' </summary>
    Dim dtBrokerageDetail As DataTable
    ''' <summary>
    ''' Its methods return SQL text, which is then passed to modDataAccess.GetDataTable.
    ''' </summary>
    Dim objMasterOther As TORVEDOR.clsMasterother


#Region "Repo gridlookup set "
    ''' <summary>
    ''' Attaches lookup editors to column 2 of the four brokerage grid views for the firm read from
    ''' leFirm. Only one repository name is handled; any other name changes nothing beyond the image
    ''' combo settings. For each of four categories it runs mode 8 of getClientBrokUpdation. Only
    ''' when a result has at least one row does it bind the lookup, with one column as both value
    ''' and display member, so an empty result leaves that column's editor as it was.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim dtdetails As DataTable
        Dim lcSql As String = ""
        Dim lcMsg As String = ""
        Dim lcTemp As String = ""
        Dim lnCnt As Integer = 0
        cboRepoImage.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        cboRepoImage.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Dim crepogridlookedit As New RepositoryItemGridLookUpEdit
        Dim ccdpid As New RepositoryItemGridLookUpEdit
        Dim ccschemecode As New RepositoryItemGridLookUpEdit
        Try
            Select Case Repositoryname
                Case StringTable.GetText(1639942)
                    dtdetails = Nothing
                    ' The four category keys here match those FillGrid passes to its mode 9
                    ' queries, so each lookup lines up with the grid that shows the same category.
                    lcSql = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, StringTable.GetText(38015), modGlobal.gSessionKey)
                    dtdetails = modDataAccess.GetDataTable(lcSql, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), lcMsg, modGlobal.gSessionKey)
                    If Not dtdetails Is Nothing Then
                        If dtdetails.Rows.Count > 0 Then
                            With cclScmCodeDetailRowIndex
                                .ValueMember = Trim(StringTable.GetText(1533098))
                                .DisplayMember = Trim(StringTable.GetText(1533098))
                                .DataSource = dtdetails.DefaultView
                                ' Space opens and closes the dropdown and typing is disabled, so a
                                ' value can only be picked from the list; the empty NullText shows
                                ' a blank cell when there is no value.
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            grvwldjobbingbrokerage.Columns(2).ColumnEdit = cclScmCodeDetailRowIndex
                        End If
                    End If
                    dtdetails = Nothing
                    lcSql = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, StringTable.GetText(1233532), modGlobal.gSessionKey)
                    dtdetails = modDataAccess.GetDataTable(lcSql, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), lcMsg, modGlobal.gSessionKey)
                    If Not dtdetails Is Nothing Then
                        If dtdetails.Rows.Count > 0 Then
                            With ccldpid
                                .ValueMember = Trim(StringTable.GetText(1532229))
                                .DisplayMember = Trim(StringTable.GetText(1532229))
                                .DataSource = dtdetails.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            grvwlddeliverybrokerage.Columns(2).ColumnEdit = ccldpid
                        End If
                    End If
                    dtdetails = Nothing
                    lcSql = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, StringTable.GetText(1233544), modGlobal.gSessionKey)
                    dtdetails = modDataAccess.GetDataTable(lcSql, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), lcMsg, modGlobal.gSessionKey)
                    If Not dtdetails Is Nothing Then
                        If dtdetails.Rows.Count > 0 Then
                            With cclSchemeCode
                                .ValueMember = Trim(StringTable.GetText(1531730))
                                .DisplayMember = Trim(StringTable.GetText(1531730))
                                .DataSource = dtdetails.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            grvwldturnoverbrokerage.Columns(2).ColumnEdit = cclSchemeCode
                        End If
                    End If
                    dtdetails = Nothing
                    lcSql = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, StringTable.GetText(1233547), modGlobal.gSessionKey)
                    dtdetails = modDataAccess.GetDataTable(lcSql, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), lcMsg, modGlobal.gSessionKey)
                    If Not dtdetails Is Nothing Then
                        If dtdetails.Rows.Count > 0 Then
                            With cclSchemeNo
                                .ValueMember = Trim(StringTable.GetText(1532671))
                                .DisplayMember = Trim(StringTable.GetText(1532671))
                                .DataSource = dtdetails.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            grvwextrabrokerage.Columns(2).ColumnEdit = cclSchemeNo
                        End If
                    End If
                    dtdetails = Nothing
            End Select
        Catch ex As Exception
            ' Shown without an owner form; a failure skips the categories that are still left.
            modGlobal.ShowError(ex, Nothing)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Binds the four brokerage grids for scheme pSchemeCode of the firm in leFirm, then loads
    ''' dtBrokerageDetail. A grid whose query returns no rows keeps whatever it was bound to before,
    ''' so ClearGrid is what empties them.
    ''' </summary>
    Private Sub FillGrid(ByVal pSchemeCode As Integer, ByVal pMsubbk As String)
        Dim lcltr As String = ""
        Dim clccmd As String = ""
        Dim clcmsg As String = ""
        Dim i As Integer = 0
        Dim rowindex As Integer = 0
        Dim lclschemecode As New DataTable
        Dim lclbrokerage_id As String = ""
        Try
            ' Mode 7 of the scheme master gives the firm's brokerage id from the first row; with
            ' no rows the id stays an empty string and is still passed to every mode 9 query.
            lcltr = objMasterOther.getBrokerageschemeMaster(modGlobal.gLoginId, 7, "", "", leFirm.EditValue.ToString(), "", modGlobal.gSessionKey)
            lclschemecode = modDataAccess.GetDataTable(lcltr, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), clccmd, modGlobal.gSessionKey)
            If lclschemecode.Rows.Count > 0 Then
                lclbrokerage_id = lclschemecode.Rows(0)(StringTable.GetText(1638630)).ToString().Trim
            End If
            lclschemecode = Nothing

            ' The mode 9 queries differ only in their category argument, each matching one grid.
            lcltr = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 9, "", "", leFirm.EditValue.ToString().Trim, lclbrokerage_id, pSchemeCode, StringTable.GetText(38015), modGlobal.gSessionKey)
            lclschemecode = modDataAccess.GetDataTable(lcltr, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), clccmd, modGlobal.gSessionKey)
            If Not lclschemecode Is Nothing Then
                If lclschemecode.Rows.Count > 0 Then
                    grconldjobbingbrokerage.DataSource = lclschemecode.DefaultView
                    grvwldjobbingbrokerage.BestFitColumns()
                End If
            End If
            ' The caption is set even when the query gave no rows.
            SetGridCaption(StringTable.GetText(1388646))
            ' Lookups are attached right after the first grid is bound, before the other three
            ' grids get their rows; SetRepoGridLookupEdit catches its own errors, so FillGrid
            ' carries on after a failure there.
            SetRepoGridLookupEdit(StringTable.GetText(1639942), leFirm.EditValue.ToString(), StringTable.GetText(2134)) 'Call For Repository Gridlookupedit
            lclschemecode = Nothing
            '-----
            lcltr = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 9, "", "", leFirm.EditValue.ToString().Trim, lclbrokerage_id, pSchemeCode, StringTable.GetText(1233532), modGlobal.gSessionKey)
            lclschemecode = modDataAccess.GetDataTable(lcltr, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), clccmd, modGlobal.gSessionKey)
            If Not lclschemecode Is Nothing Then
                If lclschemecode.Rows.Count > 0 Then
                    grconlddeliverybrokerage.DataSource = lclschemecode.DefaultView
                    grvwlddeliverybrokerage.BestFitColumns()
                End If
            End If
            SetGridCaption(StringTable.GetText(1388598))
            '---
            lcltr = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 9, "", "", leFirm.EditValue.ToString().Trim, lclbrokerage_id, pSchemeCode, StringTable.GetText(1233544), modGlobal.gSessionKey)
            lclschemecode = modDataAccess.GetDataTable(lcltr, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), clccmd, modGlobal.gSessionKey)
            If Not lclschemecode Is Nothing Then
                If lclschemecode.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = lclschemecode.DefaultView
                    grvwldturnoverbrokerage.BestFitColumns()
                End If
            End If
            SetGridCaption(StringTable.GetText(1388665))
            lclschemecode = Nothing
            '----
            lcltr = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 9, "", "", leFirm.EditValue.ToString().Trim, lclbrokerage_id, pSchemeCode, StringTable.GetText(1233547), modGlobal.gSessionKey)
            lclschemecode = modDataAccess.GetDataTable(lcltr, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), clccmd, modGlobal.gSessionKey)
            If Not lclschemecode Is Nothing Then
                If lclschemecode.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = lclschemecode.DefaultView
                    grvwextrabrokerage.BestFitColumns()
                End If
            End If
            SetGridCaption(StringTable.GetText(1388619))
            lclschemecode = Nothing
            dtBrokerageDetail = Nothing
            ' The fifth category is not shown in any grid; its rows stay in dtBrokerageDetail for
            ' other code of the form.
            lcltr = objMasterOther.getClientBrokUpdation(modGlobal.gLoginId, 9, "", "", leFirm.EditValue.ToString().Trim, lclbrokerage_id, pSchemeCode, StringTable.GetText(1233550), modGlobal.gSessionKey)
            dtBrokerageDetail = modDataAccess.GetDataTable(lcltr, modGlobal.gDbServer, modGlobal.gDbSchema, modGlobal.gDbCredentials(0), clccmd, modGlobal.gSessionKey)
        Catch ex As Exception
            ' Any failure stops the remaining queries, and grids that were already bound keep
            ' their rows.
            modGlobal.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unbinds all four grids; dtBrokerageDetail and the lookup editors are left as they are.
    ''' </summary>
    Private Sub ClearGrid()
        Try
            grconldjobbingbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing
        Catch ex As Exception
            modGlobal.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when rows in pGrid share both keys and the slab number with the row being
    ''' checked and their dates clash with it. If pDate formats to one particular text, any row in
    ''' the whole grid whose date cell equals that same text counts. Otherwise only rows above
    ''' pRowIndex that also hold pValue in pColumnName count, and a clash means their date is on or
    ''' after pDate.
    ''' </summary>
    Private Function CheckDateExistsOrNot(ByRef pKey1 As String, ByRef pKey2 As String, ByRef pGrid As GridView, ByVal pRowIndex As Integer, ByRef pDate As Date, ByVal pSlabNo As Integer, ByVal pValue As String, ByVal pColumnName As String) As Boolean
        Dim i As Integer = 0
        CheckDateExistsOrNot = False
        ' With no client code there is nothing to compare, so the result stays False.
        If vMstClientCd = "" Then
            Exit Function
        ElseIf Format(pDate, StringTable.GetText(1238486)) = StringTable.GetText(1692631) Then
            For i = 0 To pGrid.RowCount - 1
                ' Cells come back as Object and are compared late-bound with the parameters; the
                ' loop keeps going after a match, but the result can only change from False to
                ' True.
                If pGrid.GetRowCellValue(i, StringTable.GetText(1529905)) = pKey1 Then
                    If pGrid.GetRowCellValue(i, StringTable.GetText(1529986)) = pKey2 Then
                        If pGrid.GetRowCellValue(i, StringTable.GetText(1532003)) = pSlabNo Then
                            If pGrid.GetRowCellValue(i, StringTable.GetText(1530149)) = StringTable.GetText(1692631) Then
                                CheckDateExistsOrNot = True
                            End If
                        End If
                    End If
                End If
            Next
        Else
            For i = 0 To pGrid.RowCount - 1
                ' Only earlier rows are checked; for example, with pRowIndex 3 only rows 0 to 2
                ' are compared, and row 3 and the rows after it are ignored.
                If i < pRowIndex Then
                    If pGrid.GetRowCellValue(i, StringTable.GetText(1529905)) = pKey1 Then
                        If pGrid.GetRowCellValue(i, StringTable.GetText(1529986)) = pKey2 Then
                            If pGrid.GetRowCellValue(i, StringTable.GetText(1532003)) = pSlabNo Then
                                If pGrid.GetRowCellValue(i, pColumnName) = pValue Then
                                    ' The stored date is formatted with the same pattern before
                                    ' CDate, so only what that pattern keeps is compared. Example:
                                    ' with pRowIndex 3, if row 1 has the same keys, slab and
                                    ' pColumnName value and a date equal to or later than pDate,
                                    ' the new date is not after the earlier one and is reported.
                                    If CDate(Format(pGrid.GetRowCellValue(i, StringTable.GetText(1530149)), StringTable.GetText(1238486))) = pDate Or CDate(Format(pGrid.GetRowCellValue(i, StringTable.GetText(1530149)), StringTable.GetText(1238486))) > pDate Then
                                        ' The message appears once for each clashing earlier row,
                                        ' because the loop does not stop at a match; the dialog
                                        ' result is never read.
                                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetText(2714195), StringTable.GetText(1692572))
                                        CheckDateExistsOrNot = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Function


End Class
