' Drives the upload form's holder, PAN and transaction-number fields from SQL text that
' pobjclsUtility.getuploaddocument builds and TransferData runs. Option Compare Text makes every
' "=" string test here case-insensitive, so "2ND" matches "2nd". When pcTaskCode is "61", F2 in
' the transaction box opens a search dialog and copies the chosen row into the client, holder and
' PAN fields. Leaving the box runs a single-transaction lookup and then revalidates the client
' code. The holder combo loads the POA PAN list for the current client code.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the fifth field of the chosen search row, which is passed to FillPanNumber.
    ''' </summary>
    Dim pcHolderNo As String
    ''' <summary>
    ''' Both transaction-number handlers do nothing unless this equals "61".
    ''' </summary>
    Dim pcTaskCode As String
    ''' <summary>
    ''' Builds all query text here, so it must be set before any handler fires; otherwise a
    ''' NullReferenceException is raised.
    ''' </summary>
    Dim pobjclsUtility As clsUtility

    ''' <summary>
    ''' Any holder text other than 2nd, 3rd or 4th hides the PAN lookup and keeps its old data
    ''' source. For those three holders, the list is rebuilt from the current client code.
    ''' </summary>
    Private Sub cboHolderNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboHolderNo.Validating
        Dim gstrSQL As String = ""
        Dim pbErr As String = ""
        If cboHolderNo.Text.Trim = "2nd" Or cboHolderNo.Text.Trim = "3rd" Or cboHolderNo.Text.Trim = "4th" Then
            lePoaPanNumber.Visible = True
            lblPoaPanNumber.Visible = True
        Else
            lePoaPanNumber.Visible = False
            lblPoaPanNumber.Visible = False
        End If
        If cboHolderNo.Text.Trim = "2nd" Then
            ' Unbinds the previous holder's rows before the new result is bound.
            lePoaPanNumber.Properties.DataSource = Nothing
            gstrSQL = pobjclsUtility.getuploaddocument(gcFinYear, 14, "", "", "", "", "", ctxtClientCode.Text.Trim, "", "", "", gcDataBaseName)
            With lePoaPanNumber.Properties
                ' DefaultView binds a view of the returned table; pbErr receives TransferData's
                ' error text.
                .DataSource = TransferData(gstrSQL, gcUserName, gcUserPwd, gstrConnecString(0), pbErr, gcDataBaseName).DefaultView
                .ShowPopupShadow = False
                ' Columns persist across reloads, so without this check every validation would add
                ' another pan_num column.
                If lePoaPanNumber.Properties.Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo(("pan_num"), 20, "pan Number"))
                End If
                .DisplayMember = "pan_num"
                .ValueMember = "pan_num"
            End With
        End If
        If cboHolderNo.Text.Trim = "3rd" Then
            lePoaPanNumber.Properties.DataSource = Nothing
            ' The 3rd holder uses the same variant 14 and the same client code as the 2nd, so both
            ' load the same list.
            gstrSQL = pobjclsUtility.getuploaddocument(gcFinYear, 14, "", "", "", "", "", ctxtClientCode.Text.Trim, "", "", "", gcDataBaseName)
            With lePoaPanNumber.Properties
                .DataSource = TransferData(gstrSQL, gcUserName, gcUserPwd, gstrConnecString(0), pbErr, gcDataBaseName).DefaultView
                .ShowPopupShadow = False
                If lePoaPanNumber.Properties.Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo(("pan_num"), 20, "pan Number"))
                End If
                .DisplayMember = "pan_num"
                .ValueMember = "pan_num"
            End With
        End If
        If cboHolderNo.Text.Trim = "4th" Then
            lePoaPanNumber.Properties.DataSource = Nothing
            ' The 4th holder uses variant 17 instead of 14.
            gstrSQL = pobjclsUtility.getuploaddocument(gcFinYear, 17, "", "", "", "", "", ctxtClientCode.Text.Trim, "", "", "", gcDataBaseName)
            With lePoaPanNumber.Properties
                .DataSource = TransferData(gstrSQL, gcUserName, gcUserPwd, gstrConnecString(0), pbErr, gcDataBaseName).DefaultView
                .ShowPopupShadow = False
                If lePoaPanNumber.Properties.Columns.Count = 0 Then
                    .Columns.Add(New LookUpColumnInfo(("pan_num"), 20, "pan Number"))
                End If
                .DisplayMember = "pan_num"
                .ValueMember = "pan_num"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the search on F2 and blocks typed spaces, but only for task "61".
    ''' </summary>
    Private Sub ctxtTranNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtTranNumber.KeyDown
        Dim pcSearchform As New frmCommonSearch
        Try
            If pcTaskCode = "61" Then
                Select Case e.KeyCode
                    Case Keys.F2
                        Using pcSearchFormTR As New frmCommonSearch
                        Dim gstrSQL As String = ""
                        ' The date-picker texts go in as the range bounds for variant 15.
                        gstrSQL = pobjclsUtility.getuploaddocument(gcFinYear, 15, "", "", "", "", "", "", "", ddpfromdt.Text, ddptodt.Text, gcDataBaseName)
                        ' For SYSADM, the SQL is decrypted and only the text before the first "|"
                        ' is kept; for example, "SELECT a|b" becomes "SELECT a".
                        If gcDataBaseName = "SYSADM" Then
                            gstrSQL = CommonCryptoEngine.DecryptSql(gstrSQL, "DATA_KEY_PLACEHOLDER")
                            Dim Data_Array() As String
                            Data_Array = Split(gstrSQL, "|", , Microsoft.VisualBasic.CompareMethod.Text)
                            gstrSQL = "" & Data_Array(0)
                        End If
                        With pcSearchFormTR
                            ' Clears the global selection first, so a cancelled search leaves no
                            ' stale details.
                            gcSelectedRecordDetails = ""
                            .pcSearchFormCap = "corporate Search"
                            .StartPosition = FormStartPosition.CenterParent
                            .SearchFiledsList = "Transaction Number,Client Code,Client Name,Holder No,pan Number"
                            .SearchSQL = gstrSQL
                            Dim ss As String = .ctxtSreachText.Text.ToUpper
                            .OrderBy = "2 ASC" 'optional
                            .ShowDialog()
                            ' An empty result means nothing was chosen, so the fields stay
                            ' unchanged; Using still disposes the dialog.
                            If .ResultList.Trim = "" Then Exit Sub
                            Dim Data_Array() As String
                            ' The return string needs at least five "|" fields, read in the order
                            ' of the field list above. Fewer fields throw an
                            ' IndexOutOfRangeException, which the Catch below handles.
                            Data_Array = Split(pcSearchFormTR.pcSearchRetString, "|") '<<< special character used in procedure to boundary
                            ctxtTranNumber.Text = Data_Array(0).ToString.Trim
                            ctxtClientCode.Text = Data_Array(1).ToString.Trim
                            ctxtClientName.Text = Data_Array(2).ToString.Trim
                            cboHolderNo.Text = Data_Array(3).ToString.Trim
                            pcHolderNo = Data_Array(4).ToString.Trim
                            FillPanNumber(pcHolderNo)
                        End With
                        End Using
                    Case Keys.Space
                        e.SuppressKeyPress = True
                End Select
            End If
        Catch ex As Exception
            ' Any failure in the lookup goes to the shared error handler with this form.
            Catch_Alail_Error_Message_And_Insert_In_Error_Table(ex, Me)
        Finally
            ' Runs on every path, including Exit Sub.
            pcSearchform.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Blank text exits before Refresh is enabled. Otherwise, variant 16 fetches the transaction's
    ''' client.
    ''' </summary>
    Private Sub ctxtTranNumber_Validated(sender As Object, e As EventArgs) Handles ctxtTranNumber.Validated
        Dim gstrSQL As String = ""
        Dim pbErr As String = ""
        Try
            If pcTaskCode = "61" Then
                If ctxtTranNumber.Text.Trim = "" Then Exit Sub
                ' Refresh is enabled before the query runs, so it stays enabled even when the
                ' lookup fails.
                cmdRefresh.Enabled = True
                gstrSQL = pobjclsUtility.getuploaddocument(gcFinYear, 16, "", "", "", "", "", "", ctxtTranNumber.Text.Trim, "", "", gcDataBaseName)
                Dim dt As DataTable = TransferData(gstrSQL, gcUserName, gcUserPwd, gstrConnecString(0), pbErr, gcDataBaseName)
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ctxtClientName.Visible = True
                        ' Pads to 20 characters; for example, "RAO" gains 17 trailing spaces.
                        ctxtClientName.Text = dt.Rows(0)("lastname").ToString.PadRight(20)
                        ctxtClientCode.Text = dt.Rows(0)("client_code")
                        ' Forces the client-code control's own validation, as if the user had left
                        ' it.
                        ctxtClientCode.DoValidate()
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Entry : Please enter valid Transaction Number", Me.Text)
                        ' Clears the three fields and returns focus so a new number can be
                        ' entered.
                        ctxtTranNumber.Text = ""
                        ctxtClientCode.Text = ""
                        ctxtClientName.Text = ""
                        ctxtTranNumber.Focus()
                    End If
                Else
                    ' A Nothing table shows the message but keeps the entered text.
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Entry : Please enter valid Transaction Number", Me.Text)

                End If
            End If

        Catch ex As Exception
            Catch_Alail_Error_Message_And_Insert_In_Error_Table(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs nothing when the client code changes.
    ''' </summary>
    Private Sub ctxtClientCode_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtClientCode.EditValueChanged

    End Sub


End Class
