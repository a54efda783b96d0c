' Option Compare Text makes every string comparison in this file ignore case, so the checks
' against "RAND NO ALLOCATION", "COMPANY" and "ID PROOF" match any casing. These form handlers
' check inward and output entries as focus leaves a field. Account specific code and form code are
' looked up in existing records through queries built by fun and run by FillTable on actionTBconn.
' Mobile and office numbers get length checks, and leaving an inward number loads its saved
' records. Most handlers read the shared strMode, Session(16) and document type, and do nothing
' while strMode is empty.
Option Compare Text
Imports DevExpress.XtraEditors
Imports WindowsApplication1.clsGlobal
Imports TORVEDOR

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Warnings here only show a message and move focus; e.Cancel is never set, so focus can still
    ''' leave the box.
    ''' </summary>
    Private Sub ctxtInAcSpecificCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtInAcSpecificCode.Validating
        Try
            Dim sql As String = ""
            Dim dtCheck As DataTable
            If strMode = "" Then
                Exit Sub
            End If
            ' This block runs for every mode except insert, "ID PROOF" included.
            If Not strMode = insert Then
                Dim str As String = ""
                '----after validation of Document type
                If leInDocumentType.GetColumnValue("CodeId").ToString.Trim = 1 Then '---ID proof
                    Dim sqlRec As String = String.Empty
                    Dim dtResults As New DataTable
                    ' This first lookup passes both the client code and the account specific code;
                    ' the second lookup below passes only the account code, so it finds the code
                    ' under any client.
                    sqlRec = fun.getinwardValidation(CompCode, 1, ctxtInClientCode.Text, ctxtInAcSpecificCode.Text, "", "", actionTBconn)
                    dtResults = FillTable(sqlRec, actionTBconn)
                    If dtResults.Rows.Count > 0 Then
                        XtraMessageBox.Show(msginwardprop)
                        ctxtInAcSpecificCode.Focus()
                        Exit Sub
                    Else
                        '---Untill account specific code is not assigned none else would exists so not needed to check in inward detail
                        sqlRec = fun.getinwardValidation(CompCode, 1, "", ctxtInAcSpecificCode.Text, "", "", actionTBconn)
                        dtResults = FillTable(sqlRec, actionTBconn)
                        If dtResults.Rows.Count > 0 Then
                            XtraMessageBox.Show("Account specific code exists in inward detail.")
                        End If
                        ' Focus moves to branch code whether or not the message above was shown.
                        ctxtInBranchCode.Focus()
                        If Session(16) = "LD" Then 'Company code checking
                            ' Under LD, the getInward option 4 lookup runs only when the mode is
                            ' "ID PROOF" and the document type value is 1.
                            If strMode = "ID PROOF" And leInDocumentType.EditValue = 1 Then 'Document type
                                sql = fun.getInward(CompCode, 4, "", "", ctxtInAcSpecificCode.Text, "", actionTBconn)
                                dtResults = FillTable(sql, actionTBconn)
                                If dtResults.Rows.Count > 0 Then
                                    XtraMessageBox.Show(msginwardprop)
                                End If
                            End If
                            ctxtInBranchCode.Focus()
                        End If
                    End If
                End If
                ' If the client code is empty, it is filled from GetRecord and the client code
                ' handler is then called directly, so its checks apply to the filled value. Under
                ' "0000" or "FC", an empty result stops here before the box is overwritten; for
                ' other Session(16) values the empty result is written.
                If Not leInDocumentType.Text.Trim = "RAND NO ALLOCATION" And ctxtInClientCode.Text.Trim = "" Then
                    Dim sqlstr As String = ""
                    Dim clsval As New clsValidate
                    Dim validateClient As String = clsval.GetRecord(sqlstr, CInt(actionTBconn))
                    If Session(16) = "0000" Or Session(16) = "FC" Then
                        If validateClient = "" Then
                            XtraMessageBox.Show(msgClientForAccount)
                            Exit Sub
                        End If
                    End If
                    ctxtInClientCode.Text = validateClient
                    ctxtInClientCode_Validating(sender, e)
                End If
            End If
            ' This runs in every mode, insert included, for any document type other than 1.
            If leInDocumentType.EditValue <> 1 Then 'wef 08feb2012
                Call CheckDocType(1, ctxtInAcSpecificCode.Text.Trim)

            End If
            If leInDocumentType.Text.Trim = "RAND NO ALLOCATION" Then  'wef 14feb2012
                If Session(16) = "0000" Or Session(16) = "FC" Then
                    ' ENTRY ALLOWED ONLY ONCE A PERSON(I.E., account specific code);
                    TabStringTextBox(Me, False)
                    ' These three controls are set enabled after TabStringTextBox(Me, False), so
                    ' they stay editable for random number allocation.
                    ctxtInAcSpecificCode.Enabled = True  '---19/5/2011
                    ctxtInClientCode.Enabled = True
                    lesslmodreqtype.Enabled = True
                End If
            End If

            ' Under FC, this option 4 lookup runs in every non-empty mode, insert included, and
            ' repeats the LD check above.
            If Session(16) = "FC" Then
                sql = fun.getInward(CompCode, 4, "", "", ctxtInAcSpecificCode.Text, "", actionTBconn)
                dtCheck = FillTable(sql, actionTBconn)
                If dtCheck.Rows.Count > 0 Then
                    XtraMessageBox.Show(msginwardprop)
                    ctxtInAcSpecificCode.Focus()
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged with the form and the handler returns normally, so
            ' validation is not cancelled.
            ErrorSave(ex, Me)
        End Try
    End Sub
    Private Sub ctxtOutFormcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOutFormcode.Validating
        Try
            Dim str As String
            If strMode = "" Then Exit Sub
            Dim dtResults As New DataTable
            str = String.Empty
            ' The form code is passed in the account specific code slot with no client, so it
            ' matches under any client; a hit only shows a message.
            str = fun.getinwardValidation(CompCode, 1, "", ctxtOutFormcode.Text, "", "", actionTBconn)
            dtResults = FillTable(str, actionTBconn)
            If dtResults.Rows.Count > 0 Then
                XtraMessageBox.Show(msginwardAppForm)
            End If

        Catch ex As Exception
            ErrorSave(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the office number and resolution number boxes through a late-bound sender. Empty
    ''' passes; a non-empty trimmed value under 8 characters cancels the focus change. For example,
    ''' "1234567" (7) is held and "12345678" passes. This check ignores strMode.
    ''' </summary>
    Private Sub ctxtInOfficeno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtInOfficeno.Validating, ctxtInresnumber.Validating
        If sender.Text.Trim <> "" Then
            If sender.Text.ToString.Trim.Length < 8 Then
                XtraMessageBox.Show("Please enter a valid number.", "Validation - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ctxtOutMobileno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOutMobileno.Validating
        If strMode = "" Then
            Exit Sub
        End If
        If leOutDocumentType.Text.ToString = "COMPANY" Then
            Exit Sub
        End If
        ' Checks apply only in "ID PROOF" or insert mode. An empty number is allowed when
        ' ON_MOBILE is "NO". This handler sets no upper length.
        If strMode = "ID PROOF" Or strMode = insert Then
            If ctxtOutMobileno.Text.ToString.Trim = "" Then
                If ON_MOBILE = "NO" Then
                    Exit Sub
                End If
                XtraMessageBox.Show(msgOutnMobileno, "Validation - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOutMobileno.Focus()
                Exit Sub
            End If
            If ctxtOutMobileno.Text.ToString.Trim.Length < 10 Then
                XtraMessageBox.Show(msgvalidMobileNo, "Validation - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOutMobileno.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rules as the output mobile check, plus an upper limit. Without the NRI flag the trimmed
    ''' number must be exactly 10 characters, so "98765432101" (11) is rejected unless chkNRIflag is
    ''' checked.
    ''' </summary>
    Private Sub ctxtInMobileno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtInMobileno.Validating
        If strMode = "" Then
            Exit Sub
        End If
        If leInDocumentType.Text.ToString = "COMPANY" Then
            Exit Sub
        End If
        If strMode = "ID PROOF" Or strMode = insert Then
            If ctxtInMobileno.Text.ToString.Trim = "" Then
                If ON_MOBILE = "NO" Then
                    Exit Sub
                End If
                XtraMessageBox.Show(msgOutnMobileno, "Validation - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtInMobileno.Focus()
                Exit Sub
            End If
            If ctxtInMobileno.Text.ToString.Trim.Length < 10 Then
                XtraMessageBox.Show(msgvalidMobileNo, "Validation - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtInMobileno.Focus()
                Exit Sub
            End If
            If chkNRIflag.Checked = False And ctxtInMobileno.Text.ToString.Trim.Length > 10 Then
                XtraMessageBox.Show(EnterValidMob10Digit, "Validation - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtInMobileno.Focus()
                Exit Sub
            End If
        End If

        ' This point is also reached in modes other than "ID PROOF" and insert, so LD_MobileCheck
        ' runs on any non-empty, untrimmed text.
        Dim validate As New LDcommonFunctions

        If sender.Text <> "" Then

            If Not validate.LD_MobileCheck(sender.Text) Then
                sender.Focus()
                validate = Nothing
                Exit Sub
            End If
        End If

        If Session(16) = "FC" Then
            Dim sqlData As String = ""
            ' Under FC, the mobile number is matched together with PAN, client code and account
            ' type. Matches are listed in a modal grid.
            sqlData = fun.getInwardEMAILMOBILE(CompCode, 2, ctxtInMobileno.Text.Trim, ctxtInPAN.Text.Trim, ctxtInClientCode.Text.Trim, Convert.ToString(leInAccountType.EditValue), actionTBconn)
            Dim dtCheck As DataTable
            dtCheck = FillTable(sqlData, actionTBconn)
            If dtCheck.Rows.Count > 0 Then
                XtraMessageBox.Show(MessageProsList, "Warning !" & Text, MessageBoxButtons.OK)
                Dim frmdisclient As New frmdisplaygrid
                frmdisclient.Text = ProsList
                frmdisclient.grConClient.DataSource = dtCheck
                frmdisclient.StartPosition = FormStartPosition.CenterParent
                frmdisclient.ShowDialog(Me)
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                frmdisclient.Dispose()
                ' Answering No only puts focus back in the box; the number is kept and validation
                ' is not cancelled.
                If XtraMessageBox.Show("Do you want to continue?", "Warning !" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    ctxtInMobileno.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub ctxtoutInNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtoutInNo.Leave
        If ctxtoutInNo.Text.ToString.Trim <> "" Then
            ' The flag is set before the inward and output records are loaded. Form code and
            ' client code are then locked so the loaded record's keys stay fixed.
            gBlnOut = True
            DisplayInwardRecords(ctxtoutInNo.Text.ToString.Trim)
            DisplayoutputRecord(ctxtoutInNo.Text.ToString.Trim)
            ctxtOutFormcode.Enabled = False
            ctxtOutClientCode.Enabled = False
        End If
    End Sub

    Private Sub FocusInwardDetails(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        grConInwardDetails.Focus()
        ' Focuses the inward details grid and makes its first column current.
        grvwInwardDetails.FocusedColumn = grvwInwardDetails.Columns(0)
    End Sub

    Private Sub grConInwardDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConInwardDetails.Click
        ' Multi-select is turned on at the first click and is not turned off in this code.
        grvwInwardDetails.OptionsSelection.MultiSelect = True

    End Sub

    Private Sub grConInwardDetails_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grConInwardDetails.Validating
        ' Leaving the inward details grid moves focus to the document grid, and leaving that moves
        ' it to the rejection grid, giving a fixed tab order across the three grids.
        grConDocDetail.Focus()
    End Sub
    Private Sub grConDocDetail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grConDocDetail.Validating
        grconInRejection.Focus()
    End Sub


    Private Sub ctxtInFirstName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtInFirstName.MouseHover
        Try
            ' The tooltip is reset on each hover, so it always shows the current full name text
            ' even when the box is too narrow to display it.
            ctxtInFirstName.ShowToolTips = True
            ctxtInFirstName.ToolTip = ctxtInFirstName.Text
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInMiddleName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtInMiddleName.MouseHover
        Try
            ctxtInMiddleName.ShowToolTips = True
            ctxtInMiddleName.ToolTip = ctxtInMiddleName.Text
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInLastName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtInLastName.MouseHover
        Try
            ctxtInLastName.ShowToolTips = True
            ctxtInLastName.ToolTip = ctxtInLastName.Text
        Catch ex As Exception
            ErrorSave(ex, Me)
        End Try
    End Sub

End Class
