' Loads and checks the four brokerage grids (jobbing, delivery, turnover, extra) of the brokerage
' scheme form for the firm selected in leFirm. DisplayEntryhistory asks objMasterOther for each
' grid's rows, decrypts them with ClientModule.DecryptDataSet and binds them. It then calls
' SetRepoGridLookupEdit, which fills one shared lookup editor per grid with the codes allowed in
' that grid's third column. CheckdeliverydatAlreadyExist scans a grid for a row with the same
' code, item, service and date. Option Compare Text makes every string "=" in this file
' case-insensitive, including those cell comparisons.
Option Compare Text
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Form-level code; DisplayEntryhistory takes a parameter with the same name, which hides this
    ''' field inside that method.
    ''' </summary>
    Private clocode As String
    ''' <summary>
    ''' Each of these four lookup editors belongs to one grid's code column and is reconfigured, not
    ''' recreated, every time SetRepoGridLookupEdit runs.
    ''' </summary>
    Private repgcojobbing As RepositoryItemGridLookUpEdit
    Private repgcoturn As RepositoryItemGridLookUpEdit
    Private repgcoextra As RepositoryItemGridLookUpEdit
    Private repgcodel As RepositoryItemGridLookUpEdit
    Private riieserieCode As RepositoryItemImageComboBox

    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim dt As DataTable
        Dim lcSource As String = ""
        Dim lcValue As String = ""
        Dim lcDisplay As String = ""
        Dim lcForType As Integer = 0
        riieserieCode.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        riieserieCode.TextEditStyle = TextEditStyles.HideTextEditor

        Dim reposearch As New RepositoryItemGridLookUpEdit
        Dim reposearch1 As New RepositoryItemGridLookUpEdit
        Dim reposearch2 As New RepositoryItemGridLookUpEdit

        Try
            ' Only gcStockitem is handled; any other name leaves every grid editor unchanged.
            Select Case Repositoryname
                Case gcStockitem
                    'stock item search lookup
                    'for jobbing brokerage
                    dt = Nothing
                    ' Each of the four blocks uses action 8 and differs only in the category text
                    ' passed, so each grid gets its own code list for the current firm.
                    lcSource = objMasterOther.getClientBrokUpdation(lcUserCode, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, "Job basis brokerage", Cid)
                    dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' ValueMember and DisplayMember are both cCodeKey, so the cell stores
                            ' and shows the same code. Space closes the popup, and the hidden text
                            ' box means a value can only be picked from the list.
                            With repgcojobbing
                                .ValueMember = Trim("cCodeKey")
                                .DisplayMember = Trim("cCodeKey")
                                .DataSource = dt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            ' Column index 2 is bound by position, so reordering the grid's
                            ' columns moves this editor to another field. With no rows returned,
                            ' the column keeps whatever editor it had before.
                            grvwldjobbingbrokerage.Columns(2).ColumnEdit = repgcojobbing
                        End If
                    End If
                    ' Delivery codes, same pattern as above, bound to the delivery grid.
                    dt = Nothing
                    lcSource = objMasterOther.getClientBrokUpdation(lcUserCode, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, "Deliver basis brokerage", Cid)
                    dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repgcodel
                                .ValueMember = Trim("cCodeKey")
                                .DisplayMember = Trim("cCodeKey")
                                .DataSource = dt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwlddeliverybrokerage.Columns(2).ColumnEdit = repgcodel
                        End If
                    End If
                    ' Turnover codes, same pattern, bound to the turnover grid.
                    dt = Nothing
                    lcSource = objMasterOther.getClientBrokUpdation(lcUserCode, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, "Turnover brokerage", Cid)
                    dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repgcoturn
                                .ValueMember = Trim("cCodeKey")
                                .DisplayMember = Trim("cCodeKey")
                                .DataSource = dt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldturnoverbrokerage.Columns(2).ColumnEdit = repgcoturn
                        End If
                    End If

                    ' Extra codes, same pattern, bound to the extra brokerage grid.
                    dt = Nothing
                    lcSource = objMasterOther.getClientBrokUpdation(lcUserCode, 8, "", "", leFirm.EditValue.ToString().Trim, "", 0, "Extra", Cid)
                    dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            With repgcoextra
                                .ValueMember = Trim("cCodeKey")
                                .DisplayMember = Trim("cCodeKey")
                                .DataSource = dt.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwextrabrokerage.Columns(2).ColumnEdit = repgcoextra
                        End If
                    End If

                    dt = Nothing
            End Select
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub


    Private Sub DisplayEntryhistory(clocode As String)
        Dim lcSource As String = ""
        Dim lcValue As String = ""
        Dim lcDisplay As String = ""
        Dim lcCode As String = ""
        Dim lcForType As Integer = 0
        Dim actionType As Integer = 0
        Dim dt As New DataTable
        Try
            'For gradjobbing
            lcSource = objMasterOther.getBrokerageschemeMaster(lcUserCode, 7, "", "", leFirm.EditValue.ToString(), "", Cid)
            dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
            If dt.Rows.Count > 0 Then
                lcCode = dt.Rows(0)("Jobbing_No").ToString().Trim()
            End If
            dt = Nothing

            ' Actions 8 to 11 each fill one grid for the given client code and lcCode. A grid
            ' whose call returns no rows keeps its previous DataSource, so initialiseGrid is what
            ' clears stale rows between clients.
            lcSource = objMasterOther.getBrokerageschemeMaster(lcUserCode, 8, clocode, lcCode, leFirm.EditValue.ToString(), "", Cid)
            dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    grconldjobbingbrokerage.DataSource = dt.DefaultView
                    grvwldjobbingbrokerage.BestFitColumns()
                End If
            End If
            ' emptycontrolsGroup runs after each grid is loaded, whether or not rows came back.
            emptycontrolsGroup("grvwldjobbingbrokerage")
            ' The lookup editors are attached right after the jobbing grid is bound, before the
            ' other three grids are loaded.
            SetRepoGridLookupEdit(gcStockitem, leFirm.EditValue.ToString(), "Y")
            dt = Nothing
            'for grconldelivery
            lcSource = objMasterOther.getBrokerageschemeMaster(lcUserCode, 9, clocode, lcCode, leFirm.EditValue.ToString(), "", Cid)
            dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    grconlddeliverybrokerage.DataSource = dt.DefaultView
                    grvwlddeliverybrokerage.BestFitColumns()
                End If
            End If
            emptycontrolsGroup("grvwlddeliverybrokerage")
            dt = Nothing

            'for turnover
            lcSource = objMasterOther.getBrokerageschemeMaster(lcUserCode, 10, clocode, lcCode, leFirm.EditValue.ToString(), "", Cid)
            dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    grconldturnoverbrokerage.DataSource = dt.DefaultView
                    grvwldturnoverbrokerage.BestFitColumns()
                End If
            End If
            emptycontrolsGroup("grvwldturnoverbrokerage")
            dt = Nothing


            'for extra
            lcSource = objMasterOther.getBrokerageschemeMaster(lcUserCode, 11, clocode, lcCode, leFirm.EditValue.ToString(), "", Cid)
            dt = ClientModule.DecryptDataSet(lcSource, psCompCode, Kid, lcdbKey(0), lcValue, Cid)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    grconldextrabrokerage.DataSource = dt.DefaultView
                    grvwextrabrokerage.BestFitColumns()
                End If
            End If
            emptycontrolsGroup("grvwextrabrokerage")
            dt = Nothing
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub initialiseGrid()
        Try
            ' Unbinds all four grids so that nothing from an earlier load remains visible.
            grconldjobbingbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing

        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when grdView already holds a row for the same account code (cCodeKey), item
    ''' code and service code. How the date is matched depends on whether lcdate is the sentinel
    ''' date.
    ''' </summary>
    Private Function CheckdeliverydatAlreadyExist(ByRef lcacccode As String, ByRef lcstkcode As String, ByRef grdView As GridView, ByVal lswgt As Integer, ByRef lcdate As Date, ByVal serVice As Integer, ByVal lcentrydate As String, ByVal lcTYPE As String) As Boolean
        Dim count As Integer = 0
        Dim lcexist As Boolean = False
        ' Sentinel path: all rows are scanned, and a match must also have the same sentinel text
        ' in its lcentrydate cell. No message is shown on this path.
        If Format(lcdate, "dd-MMM-yyyy") = "01-Jan-1901" Then
            For count = 0 To grdView.RowCount - 1
                If grdView.GetRowCellValue(count, "cCodeKey") = lcacccode Then
                    If grdView.GetRowCellValue(count, "IecItemcode") = lcstkcode Then
                        If grdView.GetRowCellValue(count, "iEserviceCode") = serVice Then
                            If grdView.GetRowCellValue(count, "lcentrydate") = "01-Jan-1901" Then
                                lcexist = True
                            End If
                        End If
                    End If
                End If
            Next
        Else
            ' Dated path: only rows with an index below lswgt are checked. For example, lswgt = 3
            ' checks rows 0, 1 and 2, even when the grid has more rows.
            Dim lnRowCount As Integer = grdView.RowCount - 1
            For count = 0 To lnRowCount
                If count < lswgt Then
                    If grdView.GetRowCellValue(count, "cCodeKey") = lcacccode Then
                        If grdView.GetRowCellValue(count, "IecItemcode") = lcstkcode Then
                            If grdView.GetRowCellValue(count, "iEserviceCode") = serVice Then
                                ' lcTYPE names the column whose value must equal lcentrydate, so
                                ' the caller chooses which column acts as the extra key.
                                If grdView.GetRowCellValue(count, lcTYPE) = lcentrydate Then
                                    ' Formatting and then reparsing drops any time of day, so the
                                    ' dates are compared by day only. The two tests together mean
                                    ' the row's date is on or after lcdate.
                                    If (CDate(Format(grdView.GetRowCellValue(count, "lcentrydate"), "dd-MMM-yyyy")) = lcdate) Or (CDate(Format(grdView.GetRowCellValue(count, "lcentrydate"), "dd-MMM-yyyy")) > lcdate) Then
                                        ' The message appears once for each matching row, so
                                        ' several matches produce several dialogs. The result is
                                        ' still just True.
                                        Dim result As DialogResult = XtraMessageBox.Show("An entry already exists for this date.", "Brokerage Scheme")
                                        lcexist = True
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
            Next
        End If
        Return lcexist
    End Function

    ''' <summary>
    ''' Opens the job brokerage detail dialog only when the user double-clicks a cell in the
    ''' IecItemcode column. Double-clicks on other columns do nothing.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        'jobbing details
        Dim lccolname As String
        lccolname = grvwldjobbingbrokerage.FocusedColumn.FieldName
        If (lccolname = "IecItemcode") Then
            ' These form-level flags, plus bklicense set to the current firm, are set before the
            ' dialog is created, so frmDisplayJobBrok can read them while it runs.
            bQcontrolBY = True
            bQarrowkey = False
            bklicense = CStr(leFirm.EditValue)

            ' The dialog is keyed by the focused row's cCodeKey. ToString on an empty cell would
            ' throw here, because this handler has no Try block.
            Dim lcjobcode As String = grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("cCodeKey")).ToString()
            Dim JobDetails As frmDisplayJobBrok = New frmDisplayJobBrok(lcjobcode)
            ' ShowDialog blocks until the detail form closes, and the form is disposed right
            ' after. Its result is not used.
            Dim result As DialogResult = JobDetails.ShowDialog(Me)
            JobDetails.Dispose()
            JobDetails = Nothing
        End If
    End Sub


End Class
