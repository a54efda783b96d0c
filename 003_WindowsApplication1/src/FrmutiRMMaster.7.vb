' Keeps the utility RM master form's detail fields in step with its grid and record navigator, and
' checks fields as the user leaves them. Grid clicks, focus changes and navigator buttons each
' pick a row of dtutiRmmaster and pass its first column to FillDesigns; the grid handlers also
' move DNFillDisplay.Position to that index. Validation depends on the shared EditFlag mode
' ("New", "Edit" or "Delete") and on cUtiRmCode, which turns off the Leave checks while the
' navigator loads a record. Duplicate lookups build SQL text, encrypt it when Encrypted is "1",
' and run it through DataAccess.GetDataTable. Option Compare Text makes every string comparison
' here case-insensitive, including the EditFlag and button-name tests.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Rows behind the grid. Column 0 of a row is the key passed to FillDesigns, and grid
    ''' data-source indexes and navigator positions index straight into Rows.
    ''' </summary>
    Dim dtutiRmmaster As DataTable
    ''' <summary>
    ''' Form mode, compared against "New", "Edit" and "Delete". While it is "New" or "Edit", the
    ''' grid view handlers skip FillDesigns.
    ''' </summary>
    Dim EditFlag As String
    ''' <summary>
    ''' While True, the Leave handlers for the code and date fields skip all checks. Only the
    ''' navigator's First button sets it, and the same handler clears it again.
    ''' </summary>
    Dim cUtiRmCode As Boolean

    Private Sub GrVwRmMaster_Click(sender As Object, e As EventArgs) Handles GrVwRmMaster.Click

        Try
            ' Rows are reloaded only outside New and Edit modes.
            If EditFlag = "New" Or EditFlag = "Edit" Then
            Else
                ' This is the data-source index, not the visual row, so it stays valid for
                ' dtutiRmmaster.Rows when the grid is sorted or filtered. It is negative when no
                ' data row has focus.
                Dim iRowIndex As Integer = GrVwRmMaster.GetFocusedDataSourceRowIndex()
                If iRowIndex >= 0 Then
                    FillDesigns(dtutiRmmaster.Rows(iRowIndex).Item(0).ToString())
                    DNFillDisplay.Position = iRowIndex
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub GrVwRmMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwRmMaster.FocusedRowChanged
        If EditFlag = "New" Or EditFlag = "Edit" Then

        Else
            ' Same logic as the Click handler, except that the navigator position is set before
            ' the fields are filled.
            Dim iRowIndex As Integer = GrVwRmMaster.GetFocusedDataSourceRowIndex()
            If iRowIndex >= 0 Then
                DNFillDisplay.Position = iRowIndex
                FillDesigns(dtutiRmmaster.Rows(iRowIndex).Item(0).ToString())
            End If
        End If

    End Sub

    Private Sub ctxtEmployeeCode_Leave(sender As Object, e As EventArgs) Handles ctxtEmployeeCode.Leave

        ' The checks run only in New mode and only when navigation has not set cUtiRmCode. A blank
        ' code or a duplicate returns focus to the field.
        If cUtiRmCode = True Then
        Else
            If EditFlag = "New" Then
                If ctxtEmployeeCode.Text.ToString().Trim = "" Then
                    Dim d As DialogResult = XtraMessageBox.Show("Utility RM Code cannot be left blank...!!!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeCode.Focus()
                    Exit Sub
                Else


                    ' The code is checked against the utility RM records first and then against
                    ' Employee_Mst.
                    If RmCodeExists(ctxtEmployeeCode.Text) = True Then
                        Dim d As DialogResult = XtraMessageBox.Show("Utility RM Code already exist...!!!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtEmployeeCode.Focus()
                        Exit Sub
                    Else
                        ' EmployeeCodeExist returns False when the code is already in
                        ' Employee_Mst, after showing its own message, so False here means the
                        ' code is taken.
                        If EmployeeCodeExist(ctxtEmployeeCode.Text) = False Then
                            ctxtEmployeeCode.Focus()
                        End If
                    End If

                    Exit Sub
                End If
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no Employee_Mst row matches the trimmed code. When a row matches, it shows
    ''' an error, refocuses the code field and returns False, which is the opposite of what the name
    ''' reads as.
    ''' </summary>
    Public Function EmployeeCodeExist(ByVal cRMCode As String) As Boolean
        Dim dtraw As DataTable
        Dim cSql As Object
        Dim cError As String
        cError = ""

        cSql = cSql & "select EMPLOYEE_CODE "
        cSql = cSql & "from Employee_Mst "
        cSql = cSql & " "
        ' Single quotes are doubled so that a code containing an apostrophe stays inside the SQL
        ' string literal.
        cSql = cSql & "where EMPLOYEE_CODE='" & cRMCode.Trim.Replace("'", "''") & "' "

        ' In encrypted mode a random ROWNO clause is appended, the plain and encrypted text are
        ' both logged, and the same Encrypted flag is passed to GetDataTable.
        If Encrypted = "1" Then
            EncryptNo = CStr(Rnd())
            cSql = cSql & " and ROWNO=" & EncryptNo
            Logger.WriteLog(LogCategory.Normal, "EncryptNo: " & cSql)
            cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Normal, "cEncSql: " & cSql)
        End If


        dtraw = DataAccess.GetDataTable(cSql, ServiceUrl, LoginUserId, dbConnectionName(0), cError, Encrypted)
        If dtraw.Rows.Count > 0 Then
            XtraMessageBox.Show("ID already exist...!!!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtEmployeeCode.Focus()
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub ctxtPANNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPANNumber.Validating
        Try
            ' Setting Cancel to True keeps focus in the PAN field until the value passes. Delete
            ' mode skips every check.
            e.Cancel = False
            If EditFlag = "Delete" Then Exit Sub
            If Trim(ctxtPANNumber.Text) <> "" Then

                Dim i As Integer = 0
                ' i runs from 1 to 11 because it is incremented before use, and a non-blank
                ' character at position 11 means the value is too long. The pattern is five
                ' letters, four digits and one letter, e.g. "ABCDE1234F".
                Do Until i > 10
                    i = i + 1
                    ' Mid returns an empty string past the end of the text, so a short value shows
                    ' up as a blank. For example, "ABCDE123" fails at i = 9. Because the whole
                    ' text is trimmed first, only interior spaces count as blanks within the
                    ' length.
                    Dim [cChar] As String = Mid(Trim(ctxtPANNumber.Text), i, 1)

                    If [cChar].Trim = "" Then
                        If i <= 5 Then
                            Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                            e.Cancel = True
                            Exit Do
                        ElseIf i > 5 And i < 10 Then
                            Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                            e.Cancel = True
                            Exit Do
                        ElseIf i = 10 Then
                            Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                            e.Cancel = True
                            Exit Do

                        End If
                    Else
                        If i <= 5 Then
                            ' Codes 65 to 90 are uppercase A to Z only, so lowercase letters fail.
                            ' Option Compare Text does not affect these numeric code checks.
                            If Asc([cChar]) < 65 Or Asc([cChar]) > 90 Then
                                Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do

                            End If
                        ElseIf i > 5 And i < 10 Then
                            ' Codes 48 to 57 are the digits 0 to 9.
                            If Asc([cChar]) < 48 Or Asc([cChar]) > 57 Then
                                Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If
                        ElseIf i = 10 Then
                            If Asc([cChar]) < 65 Or Asc([cChar]) > 90 Then
                                Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If
                        ElseIf i > 10 Then
                            Dim d As DialogResult = XtraMessageBox.Show("Invalid PAN Number...!!!", "Errors", MessageBoxButtons.OK)
                            e.Cancel = True
                            Exit Do
                        End If
                    End If
                Loop
            Else
                Dim d As DialogResult = XtraMessageBox.Show("PAN Number Cannot be blank...!!!", "Errors", MessageBoxButtons.OK)
                e.Cancel = True
            End If
            ' The duplicate lookup runs even when the format check above has already set Cancel,
            ' so a malformed or blank value is still looked up.
            Dim dtraw As DataTable
            Dim cSql As String
            Dim cError As String
            cError = ""


            If EditFlag = "New" Then
                cSql = ""
                ' In New mode, any existing row with the same PAN blocks the value.
                cSql = cSql & "select PAN_NO from Utility_Rm_Mst where PAN_NO='" & ctxtPANNumber.Text.Replace("'", "''") & "'"
                If Encrypted = "1" Then
                    EncryptNo = CStr(Rnd())
                    cSql = cSql & " and ROWNO=" & EncryptNo
                    Logger.WriteLog(LogCategory.Normal, "EncryptNo: " & cSql)
                    cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Normal, "cEncSql: " & cSql)
                End If
                dtraw = DataAccess.GetDataTable(cSql, ServiceUrl, LoginUserId, dbConnectionName(0), cError, Encrypted)
                If dtraw.Rows.Count > 0 Then
                    XtraMessageBox.Show("PAN Number Already Exist for Other RM...!!!", "Errors", MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                End If

            ElseIf EditFlag = "Edit" Then
                cSql = ""
                cSql = cSql & "select PAN_NO from Utility_Rm_Mst where PAN_NO='" & ctxtPANNumber.Text.Replace("'", "''") & "'"
                ' In Edit mode, the record's own employee code is excluded, so keeping an
                ' unchanged PAN is not reported as a duplicate.
                cSql = cSql & "and EMPLOYEE_CODE<>'" & ctxtEmployeeCode.Text.Replace("'", "''") & "'"
                If Encrypted = "1" Then
                    EncryptNo = CStr(Rnd())
                    cSql = cSql & " and ROWNO=" & EncryptNo
                    Logger.WriteLog(LogCategory.Normal, "EncryptNo: " & cSql)
                    cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Normal, "cEncSql: " & cSql)
                End If
                dtraw = DataAccess.GetDataTable(cSql, ServiceUrl, LoginUserId, dbConnectionName(0), cError, Encrypted)
                If dtraw.Rows.Count > 0 Then
                    XtraMessageBox.Show("PAN Number Already Exist for Other RM...!!!", "Errors", MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            WriteErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub dtxtJoiningDate_Leave(sender As Object, e As EventArgs) Handles dtxtJoiningDate.Leave
        If cUtiRmCode = True Then
        Else
            If EditFlag = "New" Or EditFlag = "Edit" Then
                If dtxtJoiningDate.Text.Trim = "" Then
                    Dim d As DialogResult = XtraMessageBox.Show("Joining Date Cannot be blank...!!!", Me.Text, MessageBoxButtons.OK)
                    dtxtJoiningDate.Focus()
                    Exit Sub
                ElseIf EditFlag = "New" AndAlso CType(dtxtJoiningDate.Text, Date) < Date.Today Then
                    Dim d As DialogResult = XtraMessageBox.Show("Joining Date cannot be less then Today...!!!", Me.Text, MessageBoxButtons.OK)
                    dtxtJoiningDate.Focus()
                    Exit Sub
                Else
                End If
            End If
        End If
    End Sub

    Private Sub dtxtRelievingdate_Leave(sender As Object, e As EventArgs) Handles dtxtRelievingdate.Leave
        If cUtiRmCode = True Then
        Else
            If EditFlag = "New" Or EditFlag = "Edit" Then
                If dtxtRelievingdate.Text.Trim = "" Then
                    Dim d As DialogResult = XtraMessageBox.Show("Relieving Date Cannot be blank...!!!", Me.Text, MessageBoxButtons.OK)
                    dtxtRelievingdate.Focus()
                    Exit Sub
                ElseIf CType(dtxtRelievingdate.Text, Date) < CType(dtxtJoiningDate.Text, Date) Then
                    Dim d As DialogResult = XtraMessageBox.Show("Relieving Date cannot be less Than the Joining Date...!!!", Me.Text, MessageBoxButtons.OK)
                    dtxtRelievingdate.Focus()
                    Exit Sub
                End If
            End If
        End If

    End Sub

    Private Sub GrConRmMaster_Click(sender As Object, e As EventArgs) Handles GrConRmMaster.Click
        Try
            ' Unlike the view's Click handler, this one has no EditFlag check, so it reloads the
            ' fields even during New or Edit. It also turns MultiSelect on every time it runs.
            Dim iRowIndex As Integer = GrVwRmMaster.GetFocusedDataSourceRowIndex()
            GrVwRmMaster.OptionsSelection.MultiSelect = True
            If iRowIndex < 0 Then
                Exit Sub
            End If

            FillDesigns(dtutiRmmaster.Rows(iRowIndex).Item(0))
            DNFillDisplay.Position = iRowIndex
        Catch ex As Exception
            WriteErrorLog(ex, Me)
        End Try
    End Sub


    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick

        Try
            ' The target position is derived from the button's type name. For example, with 5 rows
            ' and the navigator at 4, Next gives 5. Other button types keep the current position
            ' and reload that row.
            Dim iposition As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()

                Case Is = "First"
                    iposition = 0
                    ' This suppresses the Leave validations while the first record is loaded.
                    cUtiRmCode = True
                Case Is = "Last"
                    iposition = dtutiRmmaster.Rows.Count - 1
                Case Is = "Next"
                    iposition += 1
                Case Is = "Prev"
                    iposition -= 1
            End Select
            ' Out-of-range targets load nothing and are not audited. With 5 rows, Next from 4
            ' gives 5 and Prev from 0 gives -1, and both are skipped. A successful move registers
            ' a Navigate action against the main form's mnuProfileMaster entry.
            If iposition >= 0 And iposition <= dtutiRmmaster.Rows.Count - 1 Then
                FillDesigns(dtutiRmmaster.Rows(iposition).Item(0).ToString())

                ' Row Movement Audit
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Forms.FrmMain.mnuProfileMaster)
            End If
            ' The flag is cleared whether or not a row was loaded. If FillDesigns throws, the
            ' Catch block skips this line and the flag stays True.
            cUtiRmCode = False
        Catch ex As Exception
            WriteErrorLog(ex, Me)
        End Try

    End Sub

End Class
