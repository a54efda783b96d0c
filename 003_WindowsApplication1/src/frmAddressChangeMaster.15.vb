' Checks e-mail fields on the address-change form, but only while mcStatus is non-empty. The
' handler shared by the two correspondence e-mail boxes runs in order: reject blank input, run the
' format check, ask for reconfirmation under "RW" access, then look up other clients using the
' same address. Which lookups run depends on the code in gclientinfo(16) and on mnadd. The BCC
' handler only checks the format of a non-empty value. Option Compare Text makes every string "="
' test here case-insensitive, so "rw" also matches "RW".
Option Compare Text

Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraEditors

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When empty, no edit is in progress and both handlers return at once without checking
    ''' anything.
    ''' </summary>
    Dim mcStatus As String
    Dim mcaddrowid As Integer
    ''' <summary>
    ''' Chooses the duplicate-search scope passed to getDuplicateEmailMobile and whether the
    ''' category and ClientMaster checks run.
    ''' </summary>
    Dim mnadd As Integer
    Dim mccategoryCode As String
    ''' <summary>
    ''' Each row's Parametervalue is passed to Find_catname while the e-mail handler runs.
    ''' </summary>
    Dim mccatdetiltable As DataTable
    ''' <summary>
    ''' Supplies the duplicate query text that CreateDataTable then runs.
    ''' </summary>
    Dim mobjclsAssetsSecDetails As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Because sender is typed Object, Text, Focus, EditValue and Tag are resolved at run time
    ''' against whichever editor raised the event.
    ''' </summary>
    Private Sub ctxtnsdlemail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorreemail.Validating, ctxtnsdlemail.Validating
        Try

            Dim mcdupclientcode As String = ""
            Dim dtdupclient = New DataTable

            If mcStatus = "" Then Exit Sub
            ' Blank input only shows a message and refocuses. e.Cancel stays False, so validation
            ' still completes.
            If sender.Text.ToString = "" Then
                XtraMessageBox.Show("Generic Corres Email ID cannot be blank.", mcCommon.gcustmsgcaption, MessageBoxButtons.OK)
                sender.Focus()
                Exit Sub
            End If
            If mcStatus = "" Then Exit Sub
            Dim mccommonfunctions = New LDcommonFunctions
            ' Passing True differs from the BCC handler's False call, which shows its own "Invalid
            ' Email ID." message.
            If Not (mccommonfunctions.LD_EmailCheck(sender.Text, True)) Then
                sender.Focus()
                mccommonfunctions = Nothing
                Exit Sub
            End If
            ' Only a failed reconfirmation sets e.Cancel, so this is the only check that keeps the
            ' user in the field.
            If sender.Text.ToString.Trim() <> "" And gstraccess = "RW" Then
                Using frmRC As New frmReconfirmData
                    frmRC.mcoption = "EMAILID"
                    frmRC.mcvalue = sender.Text.ToString.Trim()
                    frmRC.ShowDialog(Me)
                    If frmRC.pbverified = False Then
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End Using
            End If
            ' For these codes, when mnadd is odd (1, 3, 5 or 7) and EditValue is "7", every
            ' category-detail row is passed to Find_catname with "3".
            If gclientinfo(16) = "45" Or gclientinfo(16) = "85" Or gclientinfo(16) = "15" Or gclientinfo(16) = "60" Or gclientinfo(16) = "65" Then
                If mnadd = 1 Or mnadd = 3 Or mnadd = 5 Or mnadd = 7 Then
                    If sender.EditValue = "7" Then
                        If mccatdetiltable IsNot Nothing Then
                            For i = 0 To mccatdetiltable.Rows.Count - 1
                                Find_catname(sender.Tag, "3", mccatdetiltable.Rows(i).Item("Parametervalue").ToString())
                            Next
                        End If
                    End If
                End If
            End If
            ' Code "30" joins this list only when EditValue is "7".
            If gclientinfo(16) = "40" Or gclientinfo(16) = "45" Or gclientinfo(16) = "31" Or gclientinfo(16) = "32" Or gclientinfo(16) = "33" Or gclientinfo(16) = "34" Or gclientinfo(16) = "61" Or gclientinfo(16) = "62" Or gclientinfo(16) = "63" Or gclientinfo(16) = "64" Or gclientinfo(16) = "66" Or gclientinfo(16) = "75" Or gclientinfo(16) = "80" Or gclientinfo(16) = "86" Or gclientinfo(16) = "90" Or (gclientinfo(16) = "30" And sender.EditValue = "7") Then
                ' The first matching branch wins. For example, mnadd 6 searches with scope 2,
                ' mnadd 3 with scope 3, and mnadd 0 with scope 1.
                If mnadd = 4 Or mnadd = 5 Or mnadd = 6 Or mnadd = 7 Then
                    ' The returned text is run by CreateDataTable under gcsqlmode, in the same way
                    ' as the hand-built ClientMaster query further down.
                    mcdupclientcode = mobjclsAssetsSecDetails.getDuplicateEmailMobile(gagencycodes, 2, "EMAILID", sender.Text.ToString().Trim, mccategoryCode, ctxtclientcode.Text.Trim, mcaddrowid, "", gcsqlmode)
                    dtdupclient = CreateDataTable(mcdupclientcode, gcsqlmode)
                    ' The table's rows are still read after Dispose, to decide whether to show the
                    ' duplicate grid.
                    dtdupclient.Dispose()

                    If dtdupclient.Rows.Count > 0 Then
                        XtraMessageBox.Show("Email ID Already Exists", gcustmsgcaption & Me.Text, MessageBoxButtons.OK)

                        ' Lists the clients that already hold this address in a modal grid before
                        ' the user chooses whether to keep it.
                        Dim frmduplication As New frmdisplaygrid
                        frmduplication.Text = "Duplication Client List"
                        frmduplication.grConClient.DataSource = dtdupclient
                        frmduplication.StartPosition = FormStartPosition.CenterParent
                        Dim fdialogResult As DialogResult = frmduplication.ShowDialog(Me)
                        frmduplication.Dispose()

                        ' Answering No returns focus to the field but does not cancel validation.
                        ' Answering Yes lets processing continue.
                        If XtraMessageBox.Show("Continue Enter Email ID", gcustmsgcaption & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                ElseIf mnadd = 2 Or mnadd = 3 Or mnadd = 6 Or mnadd = 7 Then
                    ' This path uses the same steps as the scope-2 path, with scope 3.
                    mcdupclientcode = mobjclsAssetsSecDetails.getDuplicateEmailMobile(gagencycodes, 3, "EMAILID", sender.Text.ToString().Trim, mccategoryCode, ctxtclientcode.Text.Trim, mcaddrowid, "", gcsqlmode)
                    dtdupclient = CreateDataTable(mcdupclientcode, gcsqlmode)
                    dtdupclient.Dispose()

                    If dtdupclient.Rows.Count > 0 Then
                        XtraMessageBox.Show("Email ID Already Exists", gcustmsgcaption & Me.Text, MessageBoxButtons.OK)

                        Dim frmduplication As New frmdisplaygrid
                        frmduplication.Text = "Duplication Client List"
                        frmduplication.grConClient.DataSource = dtdupclient
                        frmduplication.StartPosition = FormStartPosition.CenterParent
                        frmduplication.ShowDialog(Me)
                        frmduplication.Dispose()
                        If XtraMessageBox.Show("Continue Enter Email ID", gcustmsgcaption & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    ' Catch-all scope 1, used when mnadd is not between 2 and 7.
                    mcdupclientcode = mobjclsAssetsSecDetails.getDuplicateEmailMobile(gagencycodes, 1, "EMAILID", sender.Text.ToString().Trim, mccategoryCode, ctxtclientcode.Text.Trim, mcaddrowid, "", gcsqlmode)
                    dtdupclient = CreateDataTable(mcdupclientcode, gcsqlmode)
                    dtdupclient.Dispose()


                    If dtdupclient.Rows.Count > 0 Then
                        XtraMessageBox.Show("Email ID Already Exists", gcustmsgcaption & Me.Text, MessageBoxButtons.OK)

                        Dim frmduplication As New frmdisplaygrid
                        frmduplication.Text = "Duplication Client List"
                        frmduplication.grConClient.DataSource = dtdupclient
                        frmduplication.StartPosition = FormStartPosition.CenterParent
                        Dim fdialogResult As DialogResult = frmduplication.ShowDialog(Me)
                        frmduplication.Dispose()
                        If XtraMessageBox.Show("Continue Enter Email ID", gcustmsgcaption & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If

            End If

            ' Code "90" gets a further direct ClientMaster check when mnadd is 0 to 3. It runs
            ' after the scoped search above.
            If gclientinfo(16) = "90" Then
                If mnadd = "0" Or mnadd = "1" Or mnadd = "2" Or mnadd = "3" Then
                    mcdupclientcode = "select ClientCode, ClientName from ClientMaster"
                    mcdupclientcode = mcdupclientcode + " where upper(EmailId) = '" + sender.Text.ToString().Trim().ToUpper().Replace("'", "''") + "'"
                    ' In mode 1, a "|" and a random number are appended and the query is logged
                    ' before it is encrypted. CreateDataTable receives the encrypted text.
                    If gcsqlmode = 1 Then
                        gcsqlrandom = CStr(Rnd())
                        mcdupclientcode = mcdupclientcode + "|" + gcsqlrandom
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "SQL : " + mcdupclientcode)
                        mcdupclientcode = CCMService.Common.CommonCryptoEngine.EncryptSql(mcdupclientcode, "<SQL-ENCRYPTION-KEY>")
                    End If
                    dtdupclient = CreateDataTable(mcdupclientcode, gcsqlmode)
                    dtdupclient.Dispose()
                    ' This check only informs the user. There is no prompt, cancel or refocus.
                    If dtdupclient.Rows.Count > 0 Then XtraMessageBox.Show("Email ID Already Exists for another client.", gcustmsgcaption & Me.Text, MessageBoxButtons.OK)
                End If
            End If

        Catch ex As Exception
            ' Any exception is reported against this form instead of propagating out of the
            ' Validating event.
            Call mcCommon.ExceptionReport(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The BCC address is optional, so empty text passes. Invalid text shows a message and
    ''' refocuses without setting e.Cancel.
    ''' </summary>
    Private Sub ctxtldbccemailaddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldbccemailaddress.Validating
        Try
            If mcStatus = "" Then Exit Sub
            If ctxtldbccemailaddress.Text.ToString = "" Then Exit Sub
            Dim mccommonfunctions = New LDcommonFunctions
            If Not (mccommonfunctions.LD_EmailCheck(ctxtldbccemailaddress.Text, False)) Then
                Dim wmessout As DialogResult = XtraMessageBox.Show("Invalid Email ID.", mcCommon.gcustmsgcaption, MessageBoxButtons.OK)
                ctxtldbccemailaddress.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            Call mcCommon.ExceptionReport(ex, Me)
        End Try
    End Sub
End Class
