' Drives the CDSL master POA grid on the POA modification form. It fills the holder-number and
' master-POA-ID dropdown editors from Oracle queries, then reacts to column focus changes to
' check, default and mirror the row being edited. Leaving the master POA ID cell runs a duplicate
' check across rows, stamps default flags and dates, confirms the ID through ValidateEntry and
' shows the scanned signature, and values in row 0 are copied into the header text boxes. The grid
' handlers do nothing while mcUact is empty, and its values "I" and "U" decide which cells are
' editable. Option Compare Text makes every string = comparison here case-insensitive, including
' column names and status codes.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Configures the grid editor chosen by Repositoryname. A name that matches neither case gets
    ''' only the repoleYorN key settings. The holder editor offers holder numbers 1 to 3, depending
    ''' on which joint holders exist for mncomclnumber. The master POA editor is bound to the IDs
    ''' for the current DP.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim lcstr As String = ""
        Dim lcerrmsg As String = ""
        Dim lcfirstname As String = ""
        Dim lcposition As Integer = 0
        ' repoleYorN is set up on every call, whichever case runs: Space closes its dropdown and
        ' typing is disabled.
        repoleYorN.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        repoleYorN.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Dim rowTable As DataTable
        Dim reposelltocldpid As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Dim reposeltofirmcode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Dim repomasterpoacode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Try
            Select Case Repositoryname
                Case "Repolecdslholder"
                    With repolecdslholder
                        .Items.Clear()
                        ' The default list holds only holder 1, so a client with no second or
                        ' third holder can pick nothing else.
                        .Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", "1", 0)})

                        lcstr = ""
                        ' Second-holder names from the CSH columns; any row with a non-blank first
                        ' name means holder 2 exists. || is Oracle string concatenation.
                        lcstr = lcstr & " SELECT  RTRIM(TBLCDSLCLSTHOLDER.CSHFIRSTNAME) || ' ' || RTRIM(TBLCDSLCLSTHOLDER.CSHMIDDLENAME) || ' ' ||"
                        lcstr = lcstr & " RTRIM(TBLCDSLCLSTHOLDER.CSHLASTNAME) as CCLIENTNAME "
                        lcstr = lcstr & " FROM TBLCDSLCLSTHOLDER"
                        lcstr = lcstr & " WHERE TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER = '" & mncomclnumber & "' "
                        lcstr = lcstr & " AND (TBLCDSLCLSTHOLDER.CSHFIRSTNAME IS NOT NULL AND TBLCDSLCLSTHOLDER.CSHFIRSTNAME != ' ')  "
                        rowTable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                        If rowTable IsNot Nothing Then
                            If rowTable.Rows.Count > 0 Then
                                ' The list is rebuilt rather than appended to, so the values stay
                                ' 1 and 2 with image indexes 0 and 1.
                                repolecdslholder.Items.Clear()
                                repolecdslholder.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", "1", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2", "2", 1)})
                            End If
                        End If

                        ' Third-holder names from the CTH columns. A hit replaces the list with 1
                        ' to 3 on its own, so holder 3 is offered even when the second-holder
                        ' query found nothing.
                        lcstr = ""
                        lcstr = lcstr & " SELECT  RTRIM(TBLCDSLCLSTHOLDER.CTHFIRSTNAME) || ' ' || RTRIM(TBLCDSLCLSTHOLDER.CTHMIDDLENAME) || ' ' ||"
                        lcstr = lcstr & " RTRIM(TBLCDSLCLSTHOLDER.CTHLASTNAME) as CCLIENTNAME "
                        lcstr = lcstr & "  FROM TBLCDSLCLSTHOLDER"
                        lcstr = lcstr & "  WHERE TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER = '" & mncomclnumber & "' "
                        lcstr = lcstr & " AND (TBLCDSLCLSTHOLDER.CTHFIRSTNAME IS NOT NULL AND TBLCDSLCLSTHOLDER.CTHFIRSTNAME != ' ')"
                        rowTable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)

                        If rowTable IsNot Nothing Then
                            If rowTable.Rows.Count > 0 Then
                                repolecdslholder.Items.Clear()
                                repolecdslholder.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", "1", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2", "2", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3", "3", 2)})
                            End If
                        End If

                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    End With
                    ' The same editor instance serves column 0 of both the holder grid and the
                    ' master POA grid.
                    grvwcdslholder.Columns(0).ColumnEdit = repolecdslholder
                    grvwcdslmasterpoa.Columns(0).ColumnEdit = repolecdslholder
                Case "Repolecdslmasterpoa"
                    ' The editor is cleared first, so when no IDs come back it is left unbound and
                    ' column 1 keeps whatever editor it already had.
                    repolecdslmasterpoa.NullText = ""
                    repolecdslmasterpoa.DataSource = Nothing
                    rowTable = Nothing
                    lcstr = ""
                    ' IDs from the local master POA table for gNdpid, plus those assigned to firms
                    ' of the same DP through the CMCDSLLINK database link. UNION ALL keeps
                    ' duplicates.
                    lcstr = lcstr & "SELECT CMASTERPOAID FROM TBLCDSLMASTERPOA WHERE NDPID =" & gNdpid & " "
                    lcstr = lcstr & " UNION ALL SELECT CMASTERPOAID FROM DPCDSL.TBLPOAASSIGNMENTMASTER@CMCDSLLINK,DPCDSL.TBLCOMPANYMASTER@CMCDSLLINK"
                    lcstr = lcstr & " WHERE TBLPOAASSIGNMENTMASTER.NFIRMNUMBER = TBLCOMPANYMASTER.NFIRMNUMBER AND TBLCOMPANYMASTER.NDPID =" & gNdpid & " "
                    rowTable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerrmsg)
                    If rowTable IsNot Nothing Then
                        If rowTable.Rows.Count > 0 Then
                            With repolecdslmasterpoa
                                ' Display and value members are both the ID, so the cell stores
                                ' the ID text itself.
                                .DataSource = rowTable.DefaultView
                                .DisplayMember = "CMASTERPOAID"
                                .ValueMember = "CMASTERPOAID"
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                                .NullText = ""
                            End With
                            grvwcdslmasterpoa.Columns(1).ColumnEdit = repolecdslmasterpoa
                        End If
                    End If
                    rowTable = Nothing
            End Select

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Setting DEL to 1 marks the row's status D, and any other value marks it N. Row handle 0 is
    ''' skipped, so this handler never changes the first row's status.
    ''' </summary>
    Private Sub grvwcdslmasterpoa_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwcdslmasterpoa.CellValueChanged
        Try
            If mcUact = "" Then Exit Sub
            If e.RowHandle = 0 Then Exit Sub
            If e.Column.FieldName = "DEL" Then
                If e.Value = 1 Then
                    Me.grvwcdslmasterpoa.SetRowCellValue(e.RowHandle, "CPOASTATUS", "D")
                Else
                    Me.grvwcdslmasterpoa.SetRowCellValue(e.RowHandle, "CPOASTATUS", "N")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs as the user moves between cells. The column being entered decides editability or adds a
    ''' row, and the column just left decides the follow-up: duplicate check and defaults, header
    ''' mirroring, or a date check. The guards exit when there is no action, no rows, no POA ID or a
    ''' blank holder on the focused row.
    ''' </summary>
    Private Sub grvwcdslmasterpoa_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslmasterpoa.FocusedColumnChanged
        Try
            If mcUact = "" Then Exit Sub
            If Me.grvwcdslmasterpoa.RowCount = 0 Then Exit Sub
            If Me.ctxtcdslpoaid.Text.Trim = "" Then Exit Sub
            If Me.grvwcdslmasterpoa.GetRowCellValue(Me.grvwcdslmasterpoa.FocusedRowHandle, "NHOLDER").ToString().Trim = "" Then Exit Sub
            If e.FocusedColumn.FieldName = "CMASTERPOAID" Then
                ' With a BO ID present, entering the master POA ID cell ends the handler, so no
                ' follow-up for the column just left runs.
                If Me.ctxtCdslBoId.Text.Length <> 0 Then Exit Sub
            ElseIf e.FocusedColumn.FieldName = "CPOASTATUS" Then
                If mcUact = "I" Then
                    ' Editable is a view-wide option, so this locks every column, not only status,
                    ' until the update-mode branch below turns it back on.
                    Me.grvwcdslmasterpoa.OptionsBehavior.Editable = False
                    Exit Sub
                ElseIf mcUact = "U" Then
                    If ctxtCdslBoId.Text = "" Then
                        Me.grvwcdslmasterpoa.OptionsBehavior.Editable = False
                        Exit Sub
                    Else
                        Me.grvwcdslmasterpoa.OptionsBehavior.Editable = True
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "CCDSLSTATUS" Then
                With Me.grvwcdslmasterpoa
                    ' Leaving the CDSL status cell on the last row appends a row and focuses it,
                    ' so moving past the end keeps extending the grid. For example, with 3 rows
                    ' and focus on handle 2, a row is added and handle 3 gets focus.
                    If (.RowCount - 1) = .FocusedRowHandle Then
                        .AddNewRow()
                        .UpdateCurrentRow()
                        .FocusedRowHandle = .RowCount - 1
                    End If

                End With
            End If

            With Me.grvwcdslmasterpoa
                If e.PrevFocusedColumn.FieldName = "CMASTERPOAID" Then
                    ' Negative handles, such as the new-item row or group rows, are skipped.
                    If .FocusedRowHandle < 0 Then Exit Sub

                    Dim MASTERPOAID As String = Me.grvwcdslmasterpoa.GetRowCellValue(.FocusedRowHandle, "CMASTERPOAID").ToString()
                    Dim lcholder As Integer = Me.grvwcdslmasterpoa.GetRowCellValue(.FocusedRowHandle, "NHOLDER").ToString()
                    Dim lcpoaid = ctxtcdslpoaid.Text
                    Dim lcposition As Integer
                    ' Scans rows in handle order and stops at the first row with no holder, so
                    ' rows after it are not checked. A clash needs a different row with the same
                    ' holder number, the same ID and status N; a row with status D never clashes.
                    ' Example: a row (1, X, N) clashes with a focused row (1, X), while a row (2,
                    ' X, N) does not.
                    For lcposition = 0 To .RowCount - 1
                        If Me.grvwcdslmasterpoa.GetRowCellValue(lcposition, "NHOLDER") Is Nothing Then Exit For
                        If IsDBNull(Me.grvwcdslmasterpoa.GetRowCellValue(lcposition, "NHOLDER")) Then Exit For
                        If CDbl(Me.grvwcdslmasterpoa.GetRowCellValue(lcposition, "NHOLDER").ToString()) = lcholder Then
                            If lcposition <> .FocusedRowHandle Then
                                If Me.grvwcdslmasterpoa.GetRowCellValue(lcposition, "CMASTERPOAID").ToString = MASTERPOAID And Me.grvwcdslmasterpoa.GetRowCellValue(lcposition, "CPOASTATUS").ToString = "N" Then
                                    XtraMessageBox.Show("Selected Master POA ID is already assigned to same holder", "ZENSATRO -  Cdsl POA validation")
                                    ' On a clash the pending edit is committed, focus is put back
                                    ' on the same row, and the row is blanked except CPOAID, which
                                    ' is reset from the form's POA ID.
                                    Dim lnfocusrow As Integer = .FocusedRowHandle
                                    .UpdateCurrentRow()
                                    .FocusedRowHandle = lnfocusrow
                                    .SetRowCellValue(.FocusedRowHandle, "CMASTERPOAID", " ")
                                    .SetRowCellValue(.FocusedRowHandle, "CPOAID", lcpoaid)
                                    .SetRowCellValue(.FocusedRowHandle, "CPOATOOPERATEACCOUNT", " ")
                                    .SetRowCellValue(.FocusedRowHandle, "CGPABPAFLAG", " ")
                                    .SetRowCellValue(.FocusedRowHandle, "DPOASETUPDATE", "")
                                    .SetRowCellValue(.FocusedRowHandle, "DEFFECTIVEFROMDATE", "")
                                    .SetRowCellValue(.FocusedRowHandle, "DEFFECTIVEENDDATE", "")
                                    .SetRowCellValue(.FocusedRowHandle, "CPOASTATUS", " ")
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ' With no clash, the defaults are stamped. The setup date keeps any existing
                    ' value and only gets today's date, formatted dd/MM/yyyy, when it is blank.
                    .SetRowCellValue(.FocusedRowHandle, "CPOAID", lcpoaid)
                    .SetRowCellValue(.FocusedRowHandle, "CPOATOOPERATEACCOUNT", "Y")
                    .SetRowCellValue(.FocusedRowHandle, "CGPABPAFLAG", "B")
                    If Me.grvwcdslmasterpoa.GetRowCellValue(.FocusedRowHandle, "DPOASETUPDATE").ToString().Trim = "" Then
                        .SetRowCellValue(.FocusedRowHandle, "DPOASETUPDATE", Format(Now, "dd/MM/yyyy"))
                    End If
                    .SetRowCellValue(.FocusedRowHandle, "CPOASTATUS", "N")
                    .SetRowCellValue(.FocusedRowHandle, "DEL", 0)

                    ' The defaults are written before the ID is checked, so an unknown ID leaves
                    ' them in place. ValidateEntry shows its own message.
                    If Me.ValidateEntry("CDSLMASTERPOA", Me.grvwcdslmasterpoa.GetRowCellValue(.FocusedRowHandle, "CMASTERPOAID").ToString(), "") = False Then Exit Sub
                    Me.ShowscannedBosign(Me.grvwcdslmasterpoa.GetRowCellValue(.FocusedRowHandle, "CMASTERPOAID").ToString(), 0, "PoaAssignmentForPOA", "")
                    ' The header text boxes always mirror row 0, whichever row was edited.
                    If Me.grvwcdslmasterpoa.RowCount <> 0 Then
                        Me.ctxtcdslpoaoperatoracflag.Text = Me.grvwcdslmasterpoa.GetRowCellValue(0, "CPOATOOPERATEACCOUNT")
                        Me.ctxtcdslsetuppoaid.Text = Me.ctxtcdslpoaid.Text
                        Me.ctxtcdslpoagpabpaflag.Text = Me.grvwcdslmasterpoa.GetRowCellValue(0, "CGPABPAFLAG")
                        Me.ddpcdslpoasetupdate.Text = Me.grvwcdslmasterpoa.GetRowCellValue(0, "DPOASETUPDATE")
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "CGPABPAFLAG" Then
                    ' Only edits on the first row reach the header field.
                    If .FocusedRowHandle = 0 Then
                        Me.ctxtcdslpoagpabpaflag.Text = Me.grvwcdslmasterpoa.GetRowCellValue(0, "CGPABPAFLAG")
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "CREMARKS" Then
                    If .FocusedRowHandle = 0 Then
                        Me.ctxtcdslpoaoremarks.Text = Me.grvwcdslmasterpoa.GetRowCellValue(0, "CREMARKS")
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "DEFFECTIVEFROMDATE" Then
                    ' A missing from-date pulls focus back to that column and skips the row-0
                    ' mirroring.
                    If IsDBNull(Me.grvwcdslmasterpoa.GetRowCellValue(.FocusedRowHandle, "DEFFECTIVEFROMDATE")) Then
                        XtraMessageBox.Show("Enter effective from date", "POA validation")
                        .FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                    If .FocusedRowHandle = 0 Then
                        Me.ddpcdslpoaeffectivefrom.Text = Me.grvwcdslmasterpoa.GetRowCellValue(0, "DEFFECTIVEFROMDATE")
                    End If
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwcdslmasterpoa_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwcdslmasterpoa.RowCellClick
        Try
            ' Reads the focused row, not e.RowHandle, and shows the scanned signature for that
            ' row's master POA ID.
            Me.ShowscannedBosign(Me.grvwcdslmasterpoa.GetRowCellValue(Me.grvwcdslmasterpoa.FocusedRowHandle, "CMASTERPOAID").ToString(), 0, "PoaAssignmentForPOA", "")
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Only the "CDSLMASTERPOA" check type is handled. For any other check type, or after an
    ''' exception, the return value is never set, so the function returns False, the Boolean
    ''' default.
    ''' </summary>
    Private Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "", Optional lccalledfrom As String = "", Optional lcaddvalue1 As String = "") As Boolean
        Dim lcStr As String = ""
        Dim lcErrmsg As String = ""
        Dim lcResult As String
        Dim rowTable As DataTable
        Try

            Select Case mcCheckValue
                Case "CDSLMASTERPOA"
                    lcStr = ""
                    ' Quotes in the ID are doubled for the SQL literal. The local query selects
                    ' CACCOUNTNAME while the linked one selects the ID. Any non-empty string from
                    ' GetRecord is taken to mean the ID exists in either source.
                    lcStr = lcStr & "" & "SELECT CACCOUNTNAME FROM TBLCDSLMASTERPOA WHERE NDPID =" & gNdpid & " AND CMASTERPOAID='" & Replace(mcText, "'", "''") & "'"
                    lcStr = lcStr & " UNION ALL SELECT CMASTERPOAID FROM DPCDSL.TBLPOAASSIGNMENTMASTER@CMCDSLLINK,DPCDSL.TBLCOMPANYMASTER@CMCDSLLINK"
                    lcStr = lcStr & " WHERE TBLPOAASSIGNMENTMASTER.NFIRMNUMBER = TBLCOMPANYMASTER.NFIRMNUMBER AND TBLCOMPANYMASTER.NDPID =" & gNdpid & " AND CMASTERPOAID='" & Replace(mcText, "'", "''") & "'"
                    lcResult = movalidate.GetRecord(lcStr)
                    If lcResult = "" Then
                        XtraMessageBox.Show("Enter Correct MasterPOA ", "ZENSATRO -  Error")
                        ValidateEntry = False
                    Else
                        ValidateEntry = True
                    End If
            End Select
        Catch ex As Exception

            CatchOperations(ex, Nothing)
        End Try
    End Function
    Private Sub ctxtcdslpoaid_MouseHover(sender As Object, e As EventArgs) Handles ctxtcdslpoaid.MouseHover
        ' sender is typed Object, so these calls are late-bound and rely on the control exposing
        ' ShowToolTips and ToolTip. Hovering shows the full POA ID text as the tooltip.
        sender.ShowToolTips = True
        sender.ToolTip = sender.Text
    End Sub

End Class
