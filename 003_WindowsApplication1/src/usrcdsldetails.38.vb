' Code-behind for a CDSL details user control. It handles a penny-drop bank check for the entered
' account number and IFSC, fills a consent-mode lookup, adds rows to the HUF coparcener grid, and
' checks karta e-mail and mobile entries. The penny-drop handler keeps the call order query,
' ekycdata call, release: each ekycdata call sits between checkconnection(True) and
' checkconnection(False), and all of them share the Cliole field. Option Compare Text makes every
' = and <> string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports WindowsApplication1.LDAPI
Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Set up by CCMInitconnection in the penny-drop handler and passed into each ekycdata call;
    ''' the handler reads its gcErrormessage when no bank response comes back.
    ''' </summary>
    Dim Cliole As clientlevel.Cliole
    Dim ekycdata As ekyc.ekycdata
    Dim obj As TORVEDOR.clsClientMaster



    Private Sub btnpennydropverify_Click(sender As Object, e As EventArgs) Handles Btnpennydropverify.Click
        Try
            Dim ConString = cdslconnectionstring()

            Cliole.CCMInitconnection(tcSqlsource, tcSqluser, tcSqlUsercredential)
            Dim rdsldpId As String
            ' Fetches the client record for frmMDI.gsDPID as XML and turns it into a table,
            ' honouring the encryption flag; the first row's FLD_CM_DP_ID is sent with the bank
            ' request.
            Dim xmlcasedetails As String = obj.getnsdlclientdetails(frmMDI.gsDPID, 6, "", "", 1)
            Dim dtpcasedetails = frmMDI.XmlToDataTable(xmlcasedetails, frmMDI.gsEncryptFlag)
            ' With no client row there is no DP id to send, so the handler stops before any bank
            ' call.
            If dtpcasedetails.Rows.Count = 0 Then
                XtraMessageBox.Show("Implementation error..Developer Notified")
                Exit Sub
            End If
            rdsldpId = dtpcasedetails.Rows(0)("FLD_CM_DP_ID").ToString.Trim()
            Dim accNDID As String = ctxtcdsldivibankacnumber.Text.ToString.Trim
            Dim IFSC As String = ctxtcdsldivibankifsccode.Text.ToString.Trim
            Dim name2 As String = frmMDI.loClientMaster.loUsrKRADetails.ctxtldnameasperPAN.Text.ToString.Trim


            Dim checkconn = checkconnection(True)

            ' Looks for an existing penny-drop record for this account and IFSC; any row sends
            ' control to the warning branch, which reuses the stored result instead of making a
            ' new bank request.
            Dim checkconresaultdt As DataTable = ekycdata.getPennydropcount(Cliole, accNDID, IFSC, True, "")

            Dim checkconn2 = checkconnection(False)

            If checkconresaultdt Is Nothing OrElse checkconresaultdt.Rows.Count = 0 Then

                Dim refStrEoc As String = String.Empty
                checkconnection(True)
                ' The request carries the account, IFSC, the name as per PAN from the KRA details
                ' and the DP id.
                Dim resdt As DataTable = ekycdata.getbankresponce(Cliole, accNDID, IFSC, name2, rdsldpId, refStrEoc, True, True)
                Dim checkconn3 = checkconnection(False)

                If resdt IsNot Nothing Then
                    ' Two reply shapes are handled, keyed on whether the statusop_message_desc or
                    ' the message column is present. If the first is present, the failure dialog
                    ' is always shown. Trim plus text comparison means " account does not exist "
                    ' is also shown as "Account Number is not Active".
                    If resdt.Rows.Count > 0 And resdt.Columns.Contains("statusop_message_desc") Then
                        If Trim(resdt.Rows(0)("statusop_message_desc")) = "Account Does Not Exist" Then
                            resdt.Rows(0)("statusop_message_desc") = "Account Number is not Active"
                        End If

                        If Trim(resdt.Rows(0)("statusop_message_desc")) = "Account is in a FRAUD Category" Then
                            resdt.Rows(0)("statusop_message_desc") = "Account in FRAUD Category"
                        End If
                        XtraMessageBox.Show("Account No Name Validation Failed-" & resdt.Rows(0)("statusop_message_desc"), msgTital, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf resdt.Rows.Count > 0 AndAlso resdt.Columns.Contains("message") Then
                        ' Any message other than NAME MISMATCH is blanked, so the dialog ends at
                        ' "Failed-".
                        If resdt.Rows(0)("message") = "NAME MISMATCH" Then
                            resdt.Rows(0)("message") = "Name Mismatch"
                        Else
                            resdt.Rows(0)("message") = ""
                        End If
                        XtraMessageBox.Show("Account No Name Validation Failed-" & resdt.Rows(0)("message"), msgTital, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                    ' ''Checking exists
                    Dim checkconn4 = checkconnection(True)

                    ' Re-reads the stored record after the bank call to fill the flag, remarks and
                    ' name fields; if no row comes back, those fields keep their old text.
                    Dim resdt1 As DataTable = ekycdata.getPennydropcount(Cliole, accNDID, IFSC, True, "")
                    checkconnection(False)

                    If resdt1 IsNot Nothing AndAlso resdt1.Rows.Count > 0 Then
                        ctxtcdslpennydropflag.Text = resdt1.Rows(0)("FLD_CM_PENNY_DROP_VERIFY")
                        Dcdslpennydrop.Text = resdt1.Rows(0)("FLD_CM_PENNY_DROP_REMARKS")
                        Ctxtcdslpennydropname.Text = resdt1.Rows(0)("FLD_CM_PENNY_DROP_NAME")
                    End If
                Else
                    ' A Nothing reply counts as a call failure rather than a validation result.
                    XtraMessageBox.Show("Error:" & Cliole.gcErrormessage, msgTital, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                XtraMessageBox.Show("Avoid Repeatedly Penny Drop on the Same Day", "Penny Drop", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                ctxtcdslpennydropflag.Text = checkconresaultdt.Rows(0)("FLD_CM_PENNY_DROP_VERIFY")
                Dcdslpennydrop.Text = checkconresaultdt.Rows(0)("FLD_CM_PENNY_DROP_REMARKS")
                Ctxtcdslpennydropname.Text = checkconresaultdt.Rows(0)("FLD_CM_PENNY_DROP_NAME")

            End If

        Catch ex As Exception
            ' Exceptions are rethrown to the caller, not logged here.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Fills the lookup once per DataSource: if a data source is already set, a recreated handle
    ''' does not query again.
    ''' </summary>
    Private Sub leBSDAConsentMode_HandleCreated(sender As Object, e As EventArgs) Handles leBSDAConsentMode.HandleCreated
        Dim lcSql As String = ""
        Dim lcError As String = ""
        lcSql = ""
        With sender
            If .Properties.DataSource IsNot Nothing Then Exit Sub
            ' In encrypted mode a random number is appended to the query and the SQL is encrypted
            ' before it reaches GetDataTable.
            If frmMDI.gsEncryptFlag = 1 Then
                frmMDI.gsRandomNo = CStr(Rnd())
                lcSql = lcSql & "" & frmMDI.gsRandomNo
                Logger.WriteLog(LogCategory.Query, "" & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<SQL_ENCRYPTION_KEY>")
            End If
            .Properties.DataSource = DataModule.GetDataTable(lcSql, frmMDI.gsSqlSource, frmMDI.gsSqlUser, frmMDI.gsSqlCredentials(0), lcError, frmMDI.gsEncryptFlag)
            .Properties.DisplayMember = ""
            .Properties.ValueMember = ""
            ' Autocomplete search with the dropdown never shown lets the user pick a value only by
            ' typing.
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowHeader = False
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 10, ""))
        End With
    End Sub


    ''' <summary>
    ''' Leaving the FLD_CM_DSC_MOBILE column on the last row appends and focuses a new row. For
    ''' example, with RowCount 3 and focused handle 2 a row is added and focus moves to the new last
    ''' handle. Nothing happens when activeim is empty or the grid has no data source.
    ''' </summary>
    Private Sub grvwCDSLHUFCoparceners_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwCDSLHUFCoparceners.FocusedColumnChanged
        Try
            If frmMDI.loClientMaster.activeim = "" Then
            Else
                If grvwCDSLHUFCoparceners.DataSource Is Nothing Then
                ElseIf e.PrevFocusedColumn.FieldName = "FLD_CM_DSC_MOBILE" Then

                    Dim loview As GridView
                    loview = grvwCDSLHUFCoparceners
                    If loview.RowCount - 1 = loview.FocusedRowHandle Then
                        loview.AddNewRow()
                        Dim update As Boolean
                        update = loview.UpdateCurrentRow
                        loview.FocusedRowHandle = loview.RowCount - 1
                    End If
                    loview = Nothing
                End If
            End If
        Catch ex As Exception
            ' Errors are passed to SendErrorToText instead of propagating, so grid navigation
            ' continues.
            frmMDI.SendErrorToText(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A failed check only selects the text for retyping; e.Cancel is not set, so focus can still
    ''' leave the field.
    ''' </summary>
    Private Sub ctxtCDSLKartaEmailid_Validating(sender As Object, e As CancelEventArgs) Handles ctxtCDSLKartaEmailid.Validating

        If sender.Text.IndexOf("") < 0 Then
            If sender.Text <> "" Then
                Dim lcommon As New LDcommonFunctions
                If lcommon.LD_EmailCheck(sender.Text, True) = True Then
                Else
                    sender.SelectAll()
                    lcommon = Nothing
                End If
            Else
            End If
        Else
        End If
    End Sub

    Private Sub ctxtCDSLKartaMobileNo_Validating(sender As Object, e As CancelEventArgs) Handles ctxtCDSLKartaMobileNo.Validating
        If sender.Text.IndexOf("") < 0 Then
            Dim llcommon As New LDcommonFunctions
            If sender.Text <> "" Then
                ' The mobile format check is skipped when cli_emailfromest is STEST01, compared
                ' case-insensitively under Option Compare Text.
                If frmMDI.loClientMaster.cli_emailfromest = "STEST01" Then
                Else
                    If llcommon.LD_MobileCheck(sender.Text) = True Then
                    Else
                        sender.SelectAll()
                        llcommon = Nothing
                    End If
                End If
            Else
            End If
        Else
        End If

    End Sub

End Class
