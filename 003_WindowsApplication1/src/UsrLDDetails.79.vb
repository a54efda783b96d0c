' Event handlers that keep the details user control consistent with the rest of the registration
' form. Several validators act only when gobjparameters(16) holds a particular mode string, and
' some then fill a dependent field or a grid cell. The segment grid unlocks the status column only
' after the focus leaves a qualifying segment name, and locks it again on any other move. The bank
' status lookup loads its choices from the database once, when its handle is created. The nominee
' and guarantor emails are copied into the CDSL or NSDL detail controls on gofrmregistration
' according to ldepositorytype. MyEncrypter sends a value to a remote service and extracts the
' result from the reply. Option Compare Text makes every string "=" here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports TORVEDOR
Imports Renci.SshNet.Messages
Imports Renci.SshNet.Security.Cryptography

Imports DevExpress.DataAccess.Native.Sql
Imports System.Net.NetworkInformation
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub chkldsebi10000retain_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkldsebi10000retain.Validating
        If (gobjparameters(16) = "Let_Year_Of") Then
            If (chkldsebi10000retain.Checked) Then
                leldclientpaycategory.Text = "Retained Client"
                leldclientpaycategory.EditValue = "Retained Client"
            End If
        End If

    End Sub


    ''' <summary>
    ''' When the focus leaves the segment name column, the status column is unlocked only if that
    ''' row's name is "BSE CAPITAL MARKET", in any letter case. Leaving the status column locks it
    ''' again. In "Let_Year_Of" mode, a future deactivation date then triggers a warning. Errors
    ''' from GetRowCellValue or ToString, such as a missing cell value, are caught and shown.
    ''' </summary>
    Private Sub grVwldsegmentinformation_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwldsegmentinformation.FocusedColumnChanged
        Try
            If (gofrmregistration.CLIENTID = "") Then
                Exit Sub
            End If

            Dim lnintfocuserow As Integer
            With grVwldsegmentinformation
                If (grVwldsegmentinformation.FocusedRowHandle < 0) Then
                    Exit Sub
                End If
                lnintfocuserow = grVwldsegmentinformation.FocusedRowHandle
                If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = "ldsegsegmentname" Then
                    If grVwldsegmentinformation.GetRowCellValue(lnintfocuserow, "ldsegsegmentname").ToString.Trim = "BSE CAPITAL MARKET" Then
                        grVwldsegmentinformation.Columns("ldsegsegmentstatus").OptionsColumn.AllowEdit = True
                    ElseIf grVwldsegmentinformation.GetRowCellValue(lnintfocuserow, "ldsegsegmentname").ToString.Trim = "NSE CURRENCY DERIVATIVES" Then
                        grVwldsegmentinformation.Columns("ldsegsegmentstatus").OptionsColumn.AllowEdit = False
                    Else
                        grVwldsegmentinformation.Columns("ldsegsegmentstatus").OptionsColumn.AllowEdit = False
                    End If
                ElseIf e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = "ldsegsegmentstatus" Then
                    grVwldsegmentinformation.Columns("ldsegsegmentstatus").OptionsColumn.AllowEdit = False
                End If
            End With
            If (gobjparameters(16) = "Let_Year_Of") Then
                lnintfocuserow = grVwldsegmentinformation.FocusedRowHandle
                If grVwldsegmentinformation.GetRowCellValue(lnintfocuserow, "ldsegdeactivationdate").ToString.Trim <> "" Then
                    Dim lnstrdeactivationdate As String
                    ' Only the first 10 characters are kept as the date part. A value shorter than
                    ' 10 characters throws, and the Catch below handles it.
                    lnstrdeactivationdate = grVwldsegmentinformation.GetRowCellValue(lnintfocuserow, "ldsegdeactivationdate").ToString.Trim.Substring(0, 10)
                    Dim lndatetoday As String
                    ' Today is converted to a string here and parsed back by CDate, so both sides
                    ' are compared as dates.
                    lndatetoday = System.DateTime.Today
                    ' If deactivation date is greater than currentdate then segment is activated.
                    If (CDate(lndatetoday) < CDate(lnstrdeactivationdate)) Then
                        XtraMessageBox.Show("This Client cant be deactivated", "SegmentDetails")
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Every row change locks the status column, so an unlock granted on one row never carries over
    ''' to the next.
    ''' </summary>
    Private Sub grVwldsegmentinformation_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwldsegmentinformation.FocusedRowChanged
        If (gofrmregistration.CLIENTID = "") Then
            Exit Sub
        End If

        grVwldsegmentinformation.Columns("ldsegsegmentstatus").OptionsColumn.AllowEdit = False

    End Sub

    ''' <summary>
    ''' Fills the counterpart identifier from the account category. For example, "nse " trims to
    ''' "nse", matches "NSE" because the comparison ignores case, and sets the other field to "BSE".
    ''' Empty or unknown text falls to the Else branch: the field is cleared, an alert is shown and
    ''' the focus returns.
    ''' </summary>
    Private Sub ctxtldlabelidentifier27_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldlabelidentifier27.Validating
        If (gobjparameters(16) = "Let_Year_Of") Then
            If (ctxtldlabelidentifier27.Text.Trim = "CDSL") Then
                ctxtldlabelidentifier28.Text = "NSDL"
            ElseIf (ctxtldlabelidentifier27.Text.Trim = ("NSE")) Then
                ctxtldlabelidentifier28.Text = "BSE"
            ElseIf (ctxtldlabelidentifier27.Text.Trim = ("NSCCL")) Then
                ctxtldlabelidentifier28.Text = "BSE"
            ElseIf (ctxtldlabelidentifier27.Text.Trim = ("BSE CM")) Then
                ctxtldlabelidentifier28.Text = "BSE"
            ElseIf (ctxtldlabelidentifier27.Text.Trim = ("BSE FO")) Then
                ctxtldlabelidentifier28.Text = "BSE"
            ElseIf (ctxtldlabelidentifier27.Text.Trim = ("BSE CD")) Then
                ctxtldlabelidentifier28.Text = "BSE"
            Else
                ctxtldlabelidentifier27.Text = ""
                Dim result As DialogResult = ShowMessage("Please Enter Proper A/c Category. CDSL/NSDL/NSE/NSCCL..!", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                ctxtldlabelidentifier27.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' sender is used late-bound through .Properties. The DataSource check means a recreated handle
    ''' does not add the column again or reload the data.
    ''' </summary>
    Private Sub leldbankstatus_HandleCreated(sender As Object, e As EventArgs) Handles leldbankstatus.HandleCreated
        Dim lostrstrSql As String = String.Empty
        Dim lostrerror As String = String.Empty
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    lostrstrSql += "SELECT distinct status as status"
                    lostrstrSql += " FROM bank_detls"
                    lostrstrSql += " WHERE status IS NOT NULL"
                    lostrstrSql += " GROUP BY status"
                    lostrstrSql += " HAVING COUNT(*) > 0"
                    lostrstrSql += " ORDER BY status DESC"
                    ' When the flag parses as 1, "#" and a random number from Rnd are appended and
                    ' stored in the shared gstrrandomkey. The plain query is logged before
                    ' EncryptSql runs. A flag that is not numeric makes CDbl throw, and the Catch
                    ' shows the error.
                    If CDbl(gstrencryptflag) = 1 Then
                        gstrrandomkey = CStr(Rnd())
                        lostrstrSql = lostrstrSql & "#" & gstrrandomkey
                        Logger.WriteLog(LogCategory.Service, "Bank Status - Query" & lostrstrSql)
                        lostrstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lostrstrSql, "<ENCRYPTION_KEY>")
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("status", 10, "Status"))
                    ' The same flag is passed to FetchDataTable along with the query, which may be
                    ' encrypted.
                    .Properties.DataSource = FetchDataTable(lostrstrSql, gstrconnectionstring, gstrdbprovider, gstrdatabase(0), lostrerror, gstrencryptflag).DefaultView
                    .Properties.DisplayMember = "status"
                    .Properties.ValueMember = "status"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' In "Single_Demat_Dp" mode the chosen status is written into row 0 of the bank details grid.
    ''' </summary>
    Private Sub leldbankstatus_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldbankstatus.Validating
        If (gobjparameters(16) = "Single_Demat_Dp") Then
            grVwldbankdetails.SetRowCellValue(0, "status", leldbankstatus.Text.Trim)
        End If

    End Sub
    ''' <summary>
    ''' Builds the service URL from the client id, token, key and value, each escaped, and sends it
    ''' through BtoEncrypter. If the reply lacks the opening marker, a message is shown and the
    ''' function ends without a Return, so it yields Nothing.
    ''' </summary>
    Private Function MyEncrypter(lcstrencrypt As String, lcstrSecKey As String) As String
        Try

            Dim lostrencryptedvalue As String = String.Empty
            Dim lostrstrSql As String
            Dim purchaseorder As String
            lostrstrSql = lstrcryptserviceurl & "?clientid=" & EncodeQueryValue(lstrclientid) & "&token=" & EncodeQueryValue(lstrcrypt) & "&key=" & EncodeQueryValue(lcstrSecKey) & "&value=" & EncodeQueryValue(lcstrencrypt)
            purchaseorder = BtoEncrypter(lostrstrSql)
            Logger.WriteLog(LogCategory.Service, "Encrypt - Response" & purchaseorder)
            If purchaseorder.ToString.IndexOf("<EncryptedValue>") < 0 Then
                Dim lodlgresult As DialogResult = XtraMessageBox.Show("Unable to encrypt the value.", Me.Text)
            Else
                ' The start index is the position just after the opening tag. For the reply
                ' "<r><EncryptedValue>abc</EncryptedValue></r>", the tag starts at 3 and is 16
                ' characters long, so start is 19. The closing tag is at 22, so Substring(19, 3)
                ' gives "abc".
                Dim lnintstart As Integer = purchaseorder.ToString.IndexOf("<EncryptedValue>") + "<EncryptedValue>".Length
                Dim lnintend As Integer = purchaseorder.ToString.IndexOf("</EncryptedValue>")
                If Not (lnintstart < 0) Then lostrencryptedvalue = purchaseorder.Substring(lnintstart, lnintend - lnintstart)
                Logger.WriteLog(LogCategory.Service, "Encrypt - Result : " & lostrencryptedvalue)
                Return lostrencryptedvalue
            End If
        Catch ex As Exception
            ' Any exception, including a missing closing tag that makes the length negative, is
            ' shown, and Nothing is returned, as when the marker is missing.
            ShowException(ex, Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string, then percent-escapes the value so that "&amp;" or "="
    ''' inside it cannot split the query. For example, "a&amp;b" becomes "a%26b".
    ''' </summary>
    Private Shared Function EncodeQueryValue(value As String) As String
        If value Is Nothing Then Return String.Empty
        Return Uri.EscapeDataString(value)
    End Function
    ''' <summary>
    ''' Runs only when a client id is set and the field is not empty. Depository types 2 and 3 fill
    ''' the CDSL nominee email, 4 and 5 fill the NSDL one, and 6 and 7 fill both. Any other type
    ''' copies nothing.
    ''' </summary>
    Private Sub ctxtldnomemailid_Validated(sender As Object, e As EventArgs) Handles ctxtldnomemailid.Validated
        If (gofrmregistration.CLIENTID = "") Then
            Exit Sub
        End If
        If sender.Text = "" Then
            Exit Sub
        End If
        Select Case ldepositorytype
            Case 2, 3
                ' The CDSL copy passes through Decrypttext with the "Email" tag, and its
                ' AccessibleDescription is carried over too. The NSDL copy receives the raw text.
                gofrmregistration.loUsrCDSLDetails.ctxtcdslnomineeEmail.Text = Decrypttext("Email", ctxtldnomemailid.Text)
                gofrmregistration.loUsrCDSLDetails.ctxtcdslnomineeEmail.Properties.AccessibleDescription = ctxtldnomemailid.Properties.AccessibleDescription
            Case 4, 5
                gofrmregistration.loUsrNSDLDetails.ctxtnsdl1stnomnemailid.Text = ctxtldnomemailid.Text
            Case 6, 7
                gofrmregistration.loUsrCDSLDetails.ctxtcdslnomineeEmail.Text = Decrypttext("Email", ctxtldnomemailid.Text)

                gofrmregistration.loUsrCDSLDetails.ctxtcdslnomineeEmail.Properties.AccessibleDescription = ctxtldnomemailid.Properties.AccessibleDescription

                gofrmregistration.loUsrNSDLDetails.ctxtnsdl1stnomnemailid.Text = ctxtldnomemailid.Text
        End Select

    End Sub

    ''' <summary>
    ''' Uses the same guards and depository-type routing as the nominee email, but copies the text
    ''' unchanged to both the CDSL and NSDL targets, without Decrypttext.
    ''' </summary>
    Private Sub ctxtldguaremail_Validated(sender As Object, e As EventArgs) Handles ctxtldguaremail.Validated
        If (gofrmregistration.CLIENTID = "") Then
            Exit Sub
        End If
        If sender.Text = "" Then
            Exit Sub
        End If
        Select Case ldepositorytype
            Case 2, 3
                gofrmregistration.loUsrCDSLDetails.ctxtcdslnmguaremail.Text = ctxtldguaremail.Text

            Case 4, 5
                gofrmregistration.loUsrNSDLDetails.ctxtnsdl1stguaremailid.Text = ctxtldguaremail.Text

            Case 6, 7
                gofrmregistration.loUsrCDSLDetails.ctxtcdslnmguaremail.Text = ctxtldguaremail.Text
                gofrmregistration.loUsrNSDLDetails.ctxtnsdl1stguaremailid.Text = ctxtldguaremail.Text

        End Select

    End Sub
End Class
