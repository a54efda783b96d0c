' Drives a DevExpress grid of a client's bank rows. It fills the grid's lookup editors from
' database queries, then reacts as the user moves between columns by filling dependent cells such
' as the bank name, the default mode and a name looked up from a picked code.
' SetRepoGridLookupEdit must run for "Repoleldbankname" before the ldbankcode column is left,
' because that case loads dtbankdetails, which the focus handler searches for the bank name. The
' defaults and the duplicate checks depend on clsConstants.SysParam(16) and on state held by
' frmClmastModification. Option Compare Text makes every = and Select Case string test here ignore
' case, so "bank account" matches "Bank Account"; calls to Equals are not affected.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports System.ComponentModel

Public Class usrBankDetails

    ''' <summary>
    ''' Used by getldbankname to fetch a single value. checkDuplicateRecord declares a local of the
    ''' same name that hides this field.
    ''' </summary>
    Dim utilValidate As New clsValidate
    ''' <summary>
    ''' Shared between the Repoleldbankname setup, which fills it, and the ldbankcode exit branch of
    ''' the focus handler, which reads it. Until that setup runs, this is an empty table with no
    ''' ldbankcode column, so the handler's Select fails and the error goes to its Catch.
    ''' </summary>
    Dim dtbankdetails As New DataTable

    ''' <summary>
    ''' Binds one named repository editor to its query result and attaches it to a grid column. An
    ''' unknown name matches no Case and does nothing. A query that returns Nothing or no rows
    ''' leaves both the editor and the column unchanged. The ByRef arguments are only read.
    ''' </summary>
    Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim StrQuery As String = ""
        Dim lcErrStr As String
        Dim dtbank As DataTable
        Dim lcretval As String = ""
        lcErrStr = ""

        Try
            Select Case Repositoryname
                Case "Repoleldbankname"
                    StrQuery = ""
                    StrQuery = StrQuery & " Select ldbankcode,ldbankname from ldbank"
                    ' Doubling each apostrophe keeps a firm code such as O'Neil inside the SQL
                    ' literal. nvl counts a null blocked flag as 'N', so only banks explicitly
                    ' marked as blocked are left out.
                    StrQuery = StrQuery & " where ldfirmcode='" & Replace(lcfirmcode, "'", "''") & "'"
                    StrQuery = StrQuery & " and nvl(ldbank_blocked,'N')='N' order by ldbankname"
                    ' The result is stored in the field, not in a local, so the focus handler can
                    ' later map a code to its name.
                    dtbankdetails = clsdbconfig.GetTableUsingQuery(StrQuery, clsConstants.CommonConStr, clsConstants.CommonDbType, clsConstants.Comp_ConStr(0), lcErrStr, Nothing)
                    If Not dtbankdetails Is Nothing Then
                        If dtbankdetails.Rows.Count > 0 Then
                            With Repoleldbankname
                                ' The editor is detached from its data before it is rebound, so
                                ' the new view takes the place of any earlier binding when this
                                ' case runs again.
                                .DataSource = Nothing
                                .DataSource = dtbankdetails.DefaultView
                                ' The editor both shows and stores the code. The name reaches the
                                ' ldbankname cell only when focus leaves the ldbankcode column.
                                .DisplayMember = "ldbankcode"
                                .ValueMember = "ldbankcode"
                                .AutoHeight = False
                                .NullText = "Null"
                                .SearchMode = SearchMode.AutoComplete
                                ' Space closes the dropdown. This applies to every editor set up
                                ' here.
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                            grvwldbankdetails.Columns("ldbankcode").ColumnEdit = Repoleldbankname
                        End If
                    End If
                    dtbank = Nothing
                Case "Repoleldbankactype"
                    dtbank = Nothing
                    StrQuery = ""
                    ' Unlike the other lookups, account types are not filtered by firm.
                    StrQuery = StrQuery & " Select ldaccdesc,ldacctype from ldacctypes"
                    dtbank = clsdbconfig.GetTableUsingQuery(StrQuery, clsConstants.CommonConStr, clsConstants.CommonDbType, clsConstants.Comp_ConStr(0), lcErrStr, Nothing)
                    If Not dtbank Is Nothing Then
                        If dtbank.Rows.Count > 0 Then
                            With Repoleldbankactype
                                .DataSource = dtbank.DefaultView
                                .DisplayMember = "ldaccdesc"
                                ' The cell stores ldacctype while the user sees ldaccdesc.
                                .ValueMember = "ldacctype"
                                .AutoHeight = True
                                .NullText = "Null"
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            End With
                            grvwldbankdetails.Columns("ldbankactype").ColumnEdit = Repoleldbankactype
                        End If
                    End If
                    dtbank = Nothing
                Case "Repoleldproddesc"
                    dtbank = Nothing
                    StrQuery = ""
                    ' Only rows with lctype 'T' for this company are listed. The cell stores
                    ' ltcode and shows ltname.
                    StrQuery = StrQuery & " Select ltcode,ltname  from lcltypes where lctype='T'"
                    StrQuery = StrQuery & " and ltcompcode='" & Replace(lcfirmcode, "'", "''") & "'"
                    dtbank = clsdbconfig.GetTableUsingQuery(StrQuery, clsConstants.CommonConStr, clsConstants.CommonDbType, clsConstants.Comp_ConStr(0), lcErrStr, Nothing)
                    If Not dtbank Is Nothing Then
                        If dtbank.Rows.Count > 0 Then
                            With Repoleldproddesc
                                .DataSource = dtbank.DefaultView
                                .DisplayMember = "ltname"
                                .ValueMember = "ltcode"
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With
                            grvwldbankdetails.Columns("ltcode").ColumnEdit = Repoleldproddesc
                        End If
                    End If
                    dtbank = Nothing


                Case "Repoleldbankdefaultmode"
                    Repoleldbankdefaultmode.NullText = "Null"
                    dtbank = Nothing
                    StrQuery = ""
                    ' Two literal rows are selected from Oracle's dual, so the list always holds
                    ' exactly "Cash" and "Online", without a table of its own.
                    StrQuery = StrQuery & " select 'Cash' cldbankdefaultmode from dual union"
                    StrQuery = StrQuery & " select 'Online' cldbankdefaultmode from dual"
                    dtbank = clsdbconfig.GetTableUsingQuery(StrQuery, clsConstants.CommonConStr, clsConstants.CommonDbType, clsConstants.Comp_ConStr(0), lcErrStr, Nothing)
                    If Not dtbank Is Nothing Then
                        If dtbank.Rows.Count > 0 Then
                            With Repoleldbankdefaultmode
                                ' Here the members are set before DataSource, the opposite order
                                ' from the other cases.
                                .DisplayMember = "cldbankdefaultmode"
                                .ValueMember = "cldbankdefaultmode"
                                .DataSource = dtbank.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .ShowPopupShadow = False
                                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                            End With
                            grvwldbankdetails.Columns("cldbankdefaultmode").ColumnEdit = Repoleldbankdefaultmode
                        End If
                    End If
                    dtbank = Nothing
            End Select

        Catch ex As Exception
            ' Every failure inside the Select, including a missing grid column, is shown to the
            ' user and not rethrown.
            clsConstants.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a modal multi-select browse over ldbank. If anything is returned, the trimmed return
    ''' string goes as a whole into chldbanktype of the focused row. The function always returns
    ''' Nothing, and on error it shows the error and also returns Nothing.
    ''' </summary>
    Private Function SetGridlookupdata() As Object
        Try

            Dim objCommon As New FrmCommonBrowse
            Dim resQuery As String = ""

            resQuery = " select ldbankcode, ldbankname from ldbank"

            objCommon.pcBrowFormCap = "Reference Book"
            objCommon.Width = 100
            objCommon.pcBrowQuery = resQuery
            objCommon.mbmultivalue = True
            ' Blocks until the browse closes. The DialogResult is not checked, so only
            ' pcBrowRetString decides whether the cell changes.
            Dim dg As DialogResult = objCommon.ShowDialog(Me)
            objCommon.Location = New Point(100, 200)
            Dim strResult As String() = Split(objCommon.pcBrowRetString, Chr(13))
            Dim rowindex As Integer
            ' If the browse returns an empty string because nothing was picked, the current cell
            ' value stays.
            If objCommon.pcBrowRetString <> "" Then
                rowindex = grvwldbankdetails.FocusedRowHandle
                grvwldbankdetails.SetRowCellValue(rowindex, "chldbanktype", objCommon.pcBrowRetString.ToString().Trim())
            End If
            objCommon.Dispose()
            Return Nothing

        Catch ex As Exception
            clsConstants.ShowError(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Looks up ldbankname for a code through utilValidate.GetRecord, reading column 0 of the
    ''' result. Because the function name holds "Null" before the query runs, an exception after
    ''' that point makes the function return "Null" once the Catch has shown the error.
    ''' </summary>
    Private Function getldbankname(ByVal strldbankcode As String) As String
        Try
            getldbankname = "Null"
            Dim StrQuery As String = ""
            Dim strValue As String

            StrQuery = ""
            StrQuery = StrQuery & "Select ldbankname code"
            StrQuery = StrQuery & " from ldbank"
            StrQuery = StrQuery & " where ldbankcode='" & Replace(Trim(strldbankcode), "'", "''") & "'"

            strValue = utilValidate.GetRecord(StrQuery, 0)

            Return strValue
        Catch ex As Exception
            clsConstants.ShowError(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Pressing F2 in the MICR code editor opens the ldbank browse. It then turns whatever
    ''' chldbanktype now holds into a bank name in ctbankcode. A DBNull chldbanktype reads as "", so
    ''' the lookup runs with an empty code.
    ''' </summary>
    Private Sub RepositoryItemTextEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles repotxtmicrcode.KeyDown
        If e.KeyCode = Keys.F2 Then
            ' The return value is always Nothing. The call matters only for what it writes into
            ' chldbanktype.
            Dim dv = SetGridlookupdata()
            Dim rowindex As Integer
            Dim bra As String
            rowindex = grvwldbankdetails.FocusedRowHandle
            bra = grvwldbankdetails.GetRowCellValue(rowindex, "chldbanktype").ToString().Trim()
            grvwldbankdetails.SetRowCellValue(rowindex, "ctbankcode", getldbankname(bra))

        End If
    End Sub

    ''' <summary>
    ''' When the bank-name lookup is left, blank companion cells in the focused row get defaults.
    ''' ltcode, cltran_ldcode and cdestination become "N", and cldbankdefaultmode becomes "Cash".
    ''' Cells that already hold a value are kept.
    ''' </summary>
    Private Sub Repoleldbankname_Validating(sender As Object, e As CancelEventArgs) Handles Repoleldbankname.Validating
        Dim rowindex As Integer
        rowindex = grvwldbankdetails.FocusedRowHandle
        If grvwldbankdetails.GetRowCellValue(rowindex, "ltcode").ToString().Trim() = "" Then
            grvwldbankdetails.SetRowCellValue(rowindex, "ltcode", "N")
        End If
        If grvwldbankdetails.GetRowCellValue(rowindex, "cldbankdefaultmode").ToString().Trim() = "" Then
            grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash")
        End If
        If grvwldbankdetails.GetRowCellValue(rowindex, "cltran_ldcode").ToString().Trim() = "" Then
            grvwldbankdetails.SetRowCellValue(rowindex, "cltran_ldcode", "N")
        End If
        If grvwldbankdetails.GetRowCellValue(rowindex, "cdestination").ToString().Trim() = "" Then
            grvwldbankdetails.SetRowCellValue(rowindex, "cdestination", "N")
        End If
    End Sub

    ''' <summary>
    ''' Only the "Add" option queries. Any other option returns True at once. Matching clbank rows
    ''' are counted for the bank code (str1), the firm code (str2) and the current client, grouped
    ''' by firm. False is returned, after a message, only when the first row's cnt reads "0". No
    ''' rows, or any other count, give True.
    ''' </summary>
    Function checkDuplicateRecord(ByVal lcoption As String, ByVal str1 As String, ByVal str2 As String) As Boolean
        Dim lcQuery As String = ""
        Dim lckey1 As String = ""
        ' This local hides the class field of the same name.
        Dim utilValidate As New clsValidate
        Dim lcalledfrom As Integer = 0
        Dim lcErrStr As String = ""
        Dim dt As New DataTable
        If lcoption = "Add" Then
            lcQuery = ""
            lckey1 = ""
            lcQuery = "Select comp_firmcode,count(*) cnt"
            lcQuery = lcQuery & " from clbank a"
            lcQuery = lcQuery & "  where ldbankcode='" & Replace(str1, "'", "''") & "' and a.comp_firmcode='" & Replace(str2, "'", "''") & "' and clientcode='" & frmClmastModification.CurrentCommonClientNumber & "' group by  comp_firmcode "
            dt = clsdbconfig.GetTableUsingQuery(lcQuery, clsConstants.CommonConStr, clsConstants.CommonDbType, clsConstants.Comp_ConStr(0), lcErrStr, Nothing)
            ' The row count is only used to guard the read of row 0 below.
            lcalledfrom = dt.Rows.Count
            If lcalledfrom > 0 Then
                If dt.Rows(0)("cnt").ToString().Trim().ToUpper = "0" Then
                    Dim dg As DialogResult = XtraMessageBox.Show("Bank Name already exists, Bank Name: " & str1 & " and Branch Name :" & str2 & "", "Clients")
                    Return False
                End If
            End If

        End If

        Return True
    End Function

    ''' <summary>
    ''' Acts on the column the user just left, named in e.PrevFocusedColumn. A negative focused
    ''' handle exits first, so every branch below works on a real data row.
    ''' </summary>
    Private Sub grvwldbankdetails_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldbankdetails.FocusedColumnChanged
        Try
            If grvwldbankdetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            Dim rowindex As Integer
            rowindex = grvwldbankdetails.FocusedRowHandle
            ' Leaving cdestination commits the row and then treats the focused row as that row when
            ' it marks chlbankDefaultmode as "N".
            If e.PrevFocusedColumn.FieldName = "cdestination" Then

                ' Rows without a bank code are not committed and not flagged.
                If grvwldbankdetails.GetRowCellValue(rowindex, "ldbankcode").ToString().Trim() <> "" Then
                    sender.FindFilterText()
                    Dim lbUpdated As Boolean = grvwldbankdetails.UpdateCurrentRow()
                    ' The handle is read again after UpdateCurrentRow because the commit can
                    ' change which row is focused.
                    rowindex = grvwldbankdetails.FocusedRowHandle
                    grvwldbankdetails.SetRowCellValue(rowindex, "chlbankDefaultmode", "N")
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "ldbankcode" Then
                'on exit of ldbankcode field
                Dim dr As DataRow() = dtbankdetails.Select("[ldbankcode]='" + grvwldbankdetails.GetRowCellValue(rowindex, "ldbankcode") + "'")
                ' The table's second column is ldbankname, as selected in SetRepoGridLookupEdit.
                ' For example, code "B01" matching the row ("B01", "Main Bank") writes "Main
                ' Bank". An unknown code leaves ldbankname as it was.
                If dr.Length > 0 Then
                    grvwldbankdetails.SetRowCellValue(rowindex, "ldbankname", dr(0)(1).ToString())
                End If

                ' Under setting "5" the default mode is chosen in order. The name "Bank Account"
                ' gives "Current"; otherwise a non-blank ctbankcode gives "Cash in hand";
                ' otherwise "Cash". For example, name "Savings" with ctbankcode "X1" gives "Cash
                ' in hand". This setting also copies the client name into cldbankno and resets
                ' cltran_ldcode to "N".
                If clsConstants.SysParam(16) = "5" Then
                    If grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank Account" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Current")
                    ElseIf grvwldbankdetails.GetRowCellValue(rowindex, "ctbankcode").ToString().Trim <> "" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash in hand")
                    Else
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash")
                    End If
                    grvwldbankdetails.SetRowCellValue(rowindex, "cldbankno", frmClmastModification.ctxtClientName.Text.Trim)
                    grvwldbankdetails.SetRowCellValue(rowindex, "cltran_ldcode", "N")
                End If
                ' Setting "6" uses the same order but also treats "Bank od ac" as "Current". It
                ' leaves cldbankno and cltran_ldcode alone.
                If clsConstants.SysParam(16) = "6" Then
                    If grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank Account" Or grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank od ac" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Current")
                    ElseIf grvwldbankdetails.GetRowCellValue(rowindex, "ctbankcode").ToString().Trim <> "" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash in hand")
                    Else
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash")
                    End If
                End If


            ElseIf e.PrevFocusedColumn.FieldName = "chldbankno" Then

                ' Under setting "5", the bank code and number pair is first checked against the
                ' database and then against the rows already in the grid. A failed database check
                ' clears only the number.
                If clsConstants.SysParam(16) = "5" Then
                    If Not checkDuplicateRecord("Add", grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ldbankcode").ToString().Trim, grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbankno").ToString().Trim) Then
                        grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbankno", "")
                        Exit Sub
                    Else
                        Dim I As Integer
                        Dim cnt As Integer
                        ' The count includes the focused row itself, so cnt reaching 2 means one
                        ' other row repeats the pair. For example, if rows 0 and 3 both hold
                        ' B01/100 and row 3 is focused, cnt is 1 at I=0 and 2 at I=3. That shows
                        ' the message and clears both cells of row 3.
                        For I = 0 To grvwldbankdetails.RowCount - 1
                            If grvwldbankdetails.GetRowCellValue(I, "ldbankcode").ToString().Trim = grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ldbankcode").ToString().Trim And grvwldbankdetails.GetRowCellValue(I, "chldbankno").ToString().Trim = grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbankno").ToString().Trim Then
                                cnt = cnt + 1
                            End If
                            If cnt >= 2 Then
                                Dim dg As DialogResult = XtraMessageBox.Show("Bank Name already exists, Bank Name: " & grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ldbankcode").ToString().Trim & " and Branch Name :" & grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbankno").ToString().Trim & "", "Clients")
                                grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ldbankcode", "")
                                grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbankno", "")
                                Exit Sub
                            End If

                        Next
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "chldbanktype" Then
                ' ctbankcode is filled from the chosen chldbanktype only when it is blank, so a
                ' name the user has typed is kept.
                If Not IsDBNull(grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbanktype")) Then
                    If grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ctbankcode").ToString().Trim = "" Or grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ctbankcode").ToString().Trim Is Nothing Then
                        grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ctbankcode", getldbankname(Trim(grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "chldbanktype"))))
                    End If
                End If
                ' The default mode depends on ctbankcode, which may have just been filled, so it
                ' is worked out again with the same rules as on leaving ldbankcode.
                ' FocusedRowHandle here equals rowindex, because nothing in this branch moves
                ' focus.
                If clsConstants.SysParam(16) = "5" Then
                    If grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ldbankname").ToString().Trim = "Bank Account" Then
                        grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "cldbankdefaultmode", "Current")
                    ElseIf grvwldbankdetails.GetRowCellValue(grvwldbankdetails.FocusedRowHandle, "ctbankcode").ToString().Trim <> "" Then
                        grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "cldbankdefaultmode", "Cash in hand")
                    Else
                        grvwldbankdetails.SetRowCellValue(grvwldbankdetails.FocusedRowHandle, "cldbankdefaultmode", "Cash")
                    End If
                End If
                If clsConstants.SysParam(16) = "6" Then
                    If grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank Account" Or grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank od ac" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Current")
                    ElseIf grvwldbankdetails.GetRowCellValue(rowindex, "ctbankcode").ToString().Trim <> "" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash in hand")
                    Else
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash")
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "ctbankcode" Then
                ' Leaving ctbankcode reapplies the default-mode rules, because a blank or filled
                ' ctbankcode switches between "Cash" and "Cash in hand".
                If clsConstants.SysParam(16) = "5" Then
                    If grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank Account" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Current")
                    ElseIf grvwldbankdetails.GetRowCellValue(rowindex, "ctbankcode").ToString().Trim <> "" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash in hand")
                    Else
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash")
                    End If
                End If
                If clsConstants.SysParam(16) = "6" Then
                    If grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank Account" Or grvwldbankdetails.GetRowCellValue(rowindex, "ldbankname").ToString().Trim = "Bank od ac" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Current")
                    ElseIf grvwldbankdetails.GetRowCellValue(rowindex, "ctbankcode").ToString().Trim <> "" Then
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash in hand")
                    Else
                        grvwldbankdetails.SetRowCellValue(rowindex, "cldbankdefaultmode", "Cash")
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "cltran_ldcode" Then
                ' Under setting "5", leaving this column makes it read-only for every row, since
                ' AllowEdit is a column option, and forces the current row's value back to "N".
                If clsConstants.SysParam(16) = "5" Then
                    grvwldbankdetails.Columns("cltran_ldcode").OptionsColumn.AllowEdit = False
                    grvwldbankdetails.SetRowCellValue(rowindex, "cltran_ldcode", "N")
                End If

            End If

        Catch ex As Exception
            ' Errors from any branch, such as a DBNull cell read through ToString on a missing
            ' column, end here and leave the remaining steps of that branch undone.
            clsConstants.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Stops a second row from being marked in chldbank_blocked. The check is skipped when
    ''' frmClmastModification.mCucat is empty. Changing a value to "N" is always allowed, and Equals
    ''' compares case-sensitively whatever Option Compare says. Otherwise, if any row already holds
    ''' "Y", a message is shown and the edit is cancelled. The row being edited still holds its old
    ''' value during EditValueChanging.
    ''' </summary>
    Private Sub repochkld_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles repochkld.EditValueChanging
        If frmClmastModification.mCucat = "" Then Exit Sub

        If e.NewValue.Equals("N") Then Exit Sub
        Dim filcount As Integer
        Dim i As Integer

        For i = 0 To grvwldbankdetails.RowCount - 1
            ' filcount works as a flag, set to 1 rather than counted, because one existing "Y" is
            ' enough to block the change.
            If grvwldbankdetails.GetRowCellValue(i, "chldbank_blocked").ToString().Trim = "Y" Then filcount = 1
        Next

        If filcount > 0 Then
            Dim lcmesstring As String = String.Empty
            lcmesstring = "At all time only one account can be made as default."
            Dim dg As DialogResult = XtraMessageBox.Show(lcmesstring, "Client")
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Only when the toolbar is in Add mode is the layout group switched. It is enabled for an
    ''' "Unregistered" client whose edit was clicked, and disabled otherwise. In other toolbar modes
    ''' its designed Enabled state is kept.
    ''' </summary>
    Private Sub usrBankDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If clsConstants.ActiveToolbarItem = clsConstants.ToolbarItems.AddItem Then
            If frmClmastModification.mCucat = "Unregistered" And frmClmastModification.oneditclick = True Then
                Me.LayoutControlGroup1.Enabled = True
            Else
                Me.LayoutControlGroup1.Enabled = False
            End If
        End If
    End Sub

End Class
