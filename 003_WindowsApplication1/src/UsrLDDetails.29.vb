' Event handlers for the bank-details tab and the nominee and guardian PIN boxes of this
' client-details control keep three places in step: the bank-details grid, the client object
' reached through objclsGRACeGeneral.loUsrCli, and the CDSL, NSDL and multi-firm detail controls
' that hang off that client. Every handler first leaves when loUsrCli.mcclientcode is empty. The
' bank-name handler adds the grid's single row when the grid is empty, and the account-type and
' product handlers then write into row 0. gnMasterDPType decides which depository controls receive
' a copied value. With Option Compare Text, literal comparisons such as .Text = "SAVINGS" ignore
' case.
Option Compare Text

Imports System.ComponentModel

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Grid of firm and jobbing brokerage rows; the bank-name handler refuses to go on while it has
    ''' no rows.
    ''' </summary>
    Friend WithEvents grvwldjobbingbrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Nominee PIN box; its typed text is copied on each change into the matching CDSL and/or NSDL
    ''' nominee PIN box.
    ''' </summary>
    Friend WithEvents ctxtldnomineepin As DevExpress.XtraEditors.TextEdit

#Region "TAB PAGE - BANK DETAILS - 3rd TAB"

    ''' <summary>
    ''' Maps the chosen account type to a numeric code (SAVINGS 1, CURRENT 2, NRI 3, ICD 4) and
    ''' mirrors it to the depository controls, the multi-firm control and grid row 0. A failure is
    ''' only logged, and e.Cancel is never set, so focus is never held here.
    ''' </summary>
    Private Sub leldbankactype_Validating(sender As Object, e As CancelEventArgs) Handles leldbankactype.Validating
        Try
            If objclsGRACeGeneral.loUsrCli.mcclientcode = "" Then Exit Sub
            Dim bnkActype = 0, bnkActypeCode As Integer = 0
            ' The mirroring runs unless the segment is DP and the DP type is NSDL. Example: DP
            ' with CDSL enters the block, DP with NSDL skips it.
            If objclsGRACeGeneral.gnMasterSegValue(16) <> enSegmentType.DP Or
               (objclsGRACeGeneral.gnMasterSegValue(16) = enSegmentType.DP And objclsGRACeGeneral.gsMasterDPSType <> enDPType.NSDL) Then
                With leldbankactype
                    ' SAVINGS maps to CDSL "S"/"BSDA Account" and NSDL code 10. Type 3 updates
                    ' only CDSL, 5 only NSDL, 7 both; other types update neither.
                    If .Text = "SAVINGS" Then
                        bnkActype = 1
                        objclsGRACeGeneral.loUsrCli.mnBankAccountType = 1 ' Saving
                        If objclsGRACeGeneral.gnMasterDPType = 3 Then 'At CDSL level
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.Text = "BSDA Account"
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.EditValue = "S"
                        ElseIf objclsGRACeGeneral.gnMasterDPType = 5 Then 'At NSDL Level
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.Text = .Text
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.EditValue = 10
                        ElseIf objclsGRACeGeneral.gnMasterDPType = 7 Then
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.EditValue = "S"
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.Text = "BSDA Account"
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.EditValue = 10
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.Text = .Text
                        End If
                    ' CURRENT maps to CDSL "R"/"Regular" and NSDL code 11, with the same 3/5/7
                    ' split as SAVINGS.
                    ElseIf .Text = "CURRENT" Then
                        bnkActype = 2
                        objclsGRACeGeneral.loUsrCli.mnBankAccountType = 2 ' Current
                        If objclsGRACeGeneral.gnMasterDPType = 3 Then 'At CDSL Level
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.Text = "Regular"
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.EditValue = "R"
                        ElseIf objclsGRACeGeneral.gnMasterDPType = 5 Then 'At NSDL Level
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.Text = .Text
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.EditValue = 11
                        ElseIf objclsGRACeGeneral.gnMasterDPType = 7 Then 'In NSDL REgistered Cases
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.EditValue = "R"
                            objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.lecdsldivibankactype.Text = "Regular"
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.EditValue = 11
                            objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.lensdlbankactype.Text = .Text
                        End If
                    ' NRI and ICD set only the client's account type; no depository control is
                    ' touched.
                    ElseIf .Text = "NRI" Then
                        bnkActype = 3
                        objclsGRACeGeneral.loUsrCli.mnBankAccountType = 3 ' NRI
                    ElseIf .Text = "ICD" Then
                        bnkActype = 4
                        objclsGRACeGeneral.loUsrCli.mnBankAccountType = 4 ' ICD
                    End If
                    ' For the INDDMAT sub-broker on a multi-account client, the multi-firm type
                    ' box and its grid row 0 get the same text and code.
                    If objclsGRACeGeneral.SubBroker = "INDDMAT" And objclsGRACeGeneral.loUsrCli.bnMultiAccFlag Then 'INDDMAT
                        objclsGRACeGeneral.loUsrCli.loUsrMultiFirm.leMFbankactype.EditValue = .EditValue
                        objclsGRACeGeneral.loUsrCli.loUsrMultiFirm.leMFbankactype.Text = .Text
                        objclsGRACeGeneral.loUsrCli.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(0, "actype", objclsGRACeGeneral.loUsrCli.loUsrMultiFirm.leMFbankactype.Text)
                        objclsGRACeGeneral.loUsrCli.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(0, "actypecode", bnkActype)
                    End If
                End With
            End If

            ' The code is worked out again here because this grid update also runs when the block
            ' above was skipped, where bnkActype would still be 0. Example: "CURRENT" writes
            ' actype "CURRENT" and actypecode 2.
            If grVwldbankdetails.RowCount > 0 Then
                grVwldbankdetails.SetRowCellValue(0, "actype", leldbankactype.Text)
                Select Case leldbankactype.Text
                    Case "SAVINGS"
                        bnkActypeCode = 1
                    Case "CURRENT"
                        bnkActypeCode = 2
                    Case "NRI"
                        bnkActypeCode = 3
                    Case "ICD"
                        bnkActypeCode = 4
                End Select
                grVwldbankdetails.SetRowCellValue(0, "actypecode", bnkActypeCode)
            End If
        Catch ex As Exception
            MyAppModule.SaveExceptionToLogFile(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the product description text and its id into grid row 0, but only after a bank name
    ''' is chosen.
    ''' </summary>
    Private Sub leldbankproddesc_Validating(sender As Object, e As CancelEventArgs) Handles leldbankproddesc.Validating
        Try
            If objclsGRACeGeneral.loUsrCli.mcclientcode = "" Then Exit Sub
            If leldbankname.Text <> "" Then
                grVwldbankdetails.SetRowCellValue(0, "proddesc", leldbankproddesc.Text)
                grVwldbankdetails.SetRowCellValue(0, "proddesc_id", leldbankproddesc.EditValue)

                ' In the PMS segment, product "INDIVIDUAL TM" also sets the default delivery mode
                ' and writes it to row 0.
                If objclsGRACeGeneral.gnMasterSegValue(16) = enSegmentType.PMS Then
                    If leldbankproddesc.Text.ToUpper = "INDIVIDUAL TM" Then
                        leldbankdefaultmode.Text = "PMS – Portfolio Management"
                        grVwldbankdetails.SetRowCellValue(0, "proddefdelmode", leldbankdefaultmode.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MyAppModule.SaveExceptionToLogFile(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after a bank is picked. It requires brokerage rows first, then stores the bank code on
    ''' the client and makes sure the bank grid has a row for the other handlers to fill.
    ''' </summary>
    Private Sub leldbankname_Validated(sender As Object, e As EventArgs) Handles leldbankname.Validated
        Try
            If objclsGRACeGeneral.loUsrCli.mcclientcode = "" Then Exit Sub
            Dim lsLDDPTypeExc As String = String.Empty
            Dim lsLDBSDA As String = String.Empty

            If sender.EditValue.ToString = "" Then
                Exit Sub
            End If

            ' With no brokerage rows, the user is sent to the details tab and the firm-name box,
            ' and the bank code is not stored.
            If grvwldjobbingbrokerage.RowCount = 0 Then
                Dim lsmess As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Firm and Brokerage Details.", "Information")
                Me.tbPage.SelectedTabPage = tablddetails
                Me.leldfirmname.Focus()
                Exit Sub
            End If
            Me.grVwldbankdetails.OptionsBehavior.Editable = True
            objclsGRACeGeneral.loUsrCli.mcbankcode = Me.leldbankname.EditValue

            ' A row is added only when the grid is empty, so it holds at most the one row this
            ' handler creates.
            If grVwldbankdetails.RowCount = 0 OrElse Not IsNothing(grVwldbankdetails.GetRowCellValue(0, "actype")) Then
                If grVwldbankdetails.RowCount = 0 Then grVwldbankdetails.AddNewRow()
            End If
        Catch ex As Exception
            MyAppModule.SaveExceptionToLogFile(ex, Nothing)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Checks the nominee PIN only after the box has already been validated, so a wrong entry just
    ''' shows a message and takes focus back.
    ''' </summary>
    Private Sub ctxtldnomineepin_Validated(sender As Object, e As EventArgs) Handles ctxtldnomineepin.Validated
        If objclsGRACeGeneral.loUsrCli.mcclientcode = "" Then Exit Sub
        If sender.EditValue = "" Then
            Exit Sub
        End If
        ' The trimmed text must be exactly 6 characters. Example: "40001" (5) and "4000011" (7)
        ' both get the message.
        If sender.Text.Trim.Length < 6 Or sender.Text.Trim.Length > 6 Then
            Dim lsmess As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Jobbing Brokerage Details.", "Wrong Entry!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sender.Focus()
        End If
    End Sub

    Private Sub ctxtldnomineepin_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtldnomineepin.EditValueChanged
        If objclsGRACeGeneral.loUsrCli.mcclientcode = "" Then Exit Sub
        If sender.EditValue = "" Then
            Exit Sub
        End If
        ' Groups 2–3 go to CDSL, 4–5 to NSDL and 6–7 to both; other values copy nothing.
        Select Case objclsGRACeGeneral.gnMasterDPType
            Case 2, 3 ' At CDSL level
                objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.ctxtcdslnomineepin.Text = Me.ctxtldnomineepin.Text
            Case 4, 5 ' At NSDL Level
                objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.ctxtnsdlnomineepin.Text = Me.ctxtldnomineepin.Text
            Case 6, 7 ' In NSDL REgistered Cases
                objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.ctxtcdslnomineepin.Text = Me.ctxtldnomineepin.Text
                objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.ctxtnsdlnomineepin.Text = Me.ctxtldnomineepin.Text
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the nominee PIN, the guardian PIN is copied to the depository controls here after the
    ''' length check, not on each edit.
    ''' </summary>
    Private Sub ctxtldguardianpin_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianpin.Validated
        If objclsGRACeGeneral.loUsrCli.mcclientcode = "" Then Exit Sub
        If sender.EditValue = "" Then
            Exit Sub
        End If
        ' Only text shorter than 6 characters is rejected, and then nothing is copied; longer text
        ' passes through.
        If sender.Text.Trim.Length < 6 Then
            Dim lsmess As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Jobbing Brokerage Details.", "Wrong Entry!!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sender.Focus()
            Exit Sub
        End If

        Select Case objclsGRACeGeneral.gnMasterDPType
            Case 2, 3 ' At CDSL Level
                objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.ctxtcdslnmguardianpin.Text = Me.ctxtldguardianpin.Text
            Case 4, 5 ' At NSDL Level
                objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.ctxtnsdlnmguardianpin.Text = Me.ctxtldguardianpin.Text
            Case 6, 7 ' In NSDL REgistered Cases
                objclsGRACeGeneral.loUsrCli.loUsrCDSLDetails.ctxtcdslnmguardianpin.Text = Me.ctxtldguardianpin.Text
                objclsGRACeGeneral.loUsrCli.loUsrNSDLDetails.ctxtnsdlnmguardianpin.Text = Me.ctxtldguardianpin.Text
        End Select
    End Sub

    ''' <summary>
    ''' Each time the details tab is shown, its basic-details sub-tab is selected.
    ''' </summary>
    Private Sub tablddetails_Shown(sender As Object, e As EventArgs) Handles tablddetails.Shown
        Me.tabldbasicdetailsI.Selected = True
    End Sub

End Class
