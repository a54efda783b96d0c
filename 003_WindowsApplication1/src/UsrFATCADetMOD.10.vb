' Loads the reason-code list into twelve lookup editors and turns the matching remark text boxes
' on or off after a code is chosen. All twelve editors share one HandleCreated handler. Each
' editor queries the database once, binds the rows to its mfTaxPayReasonCode and sets the popup's
' look and behaviour. All twelve also share one Validating handler. The chosen code's first part
' picks a remark group (main, SH or TH) and its second part picks slot 1 to 4. Properties.Tag
' decides whether that remark box is enabled or cleared and disabled. Option Compare Text makes
' every string "=" below case-insensitive, including the "TKF" check.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leTaxPayReason1_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leTaxPayReason1.HandleCreated,
                                                                                                        leTaxPayReason2.HandleCreated,
                                                                                                        leTaxPayReason3.HandleCreated,
                                                                                                        leTaxPayReason4.HandleCreated,
                                                                                                        leSHTaxPayReason1.HandleCreated,
                                                                                                        leSHTaxPayReason2.HandleCreated,
                                                                                                        leSHTaxPayReason3.HandleCreated,
                                                                                                        leSHTaxPayReason4.HandleCreated,
                                                                                                        leTHTaxPayReason1.HandleCreated,
                                                                                                        leTHTaxPayReason2.HandleCreated,
                                                                                                        leTHTaxPayReason3.HandleCreated,
                                                                                                        leTHTaxPayReason4.HandleCreated

        ' When the company code is "TKF", no list is loaded, so the editors stay empty.
        If GFK_Cmp = "TKF" Then Exit Sub

        Dim sql As String = ""
        Dim argno As String = ""
        Try
            ' HandleCreated can fire again if the handle is recreated. This guard makes the query
            ' and the Columns.AddVisible calls run only once per editor, so columns are not
            ' duplicated.
            If sender.mfTaxPayReasonCode.DefaultView Is Nothing Then
                sql = "SELECT * FROM mf_55_reason "
                sql &= "WHERE mf_55_reason.is_disable = '0'  "
                ' NVL treats a null from_line as 1, so rows with no from_line are kept along with
                ' rows where it is 1.
                sql &= "AND NVL(mf_55_reason.from_line, 1) = 1 "
                sql &= "ORDER BY mf_55_reason.debt_type_code;"

                If G_Debug = "Y" Then
                    ' A random number is added to the SQL as a trailing comment so this log entry
                    ' can be matched with later debug output. The SQL is then logged twice, first
                    ' as plain text and then in its encrypted form.
                    G_DebugTag = CStr(Rnd())
                    sql = sql + " --" + G_DebugTag
                    Logger.WriteLog(LogCategory.Debug, vbCrLf + sql)
                    sql = CommonCryptoEngine.EncryptSql(sql, "SQL_LOG_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, vbCrLf + sql)
                End If
                ' sender is typed as Object, so every member below is resolved at run time. A
                ' sender without these members fails here and goes to ErrorHandler.
                With sender
                    .mfTaxPayReasonCode.DefaultView = Helper.OraDB.Query(sql, G_ConnStr, G_DBSchema, G_DBParams(0), argno, G_Debug).DefaultView
                    .mfTaxPayReasonCode.AllowAddNew = False
                    .mfTaxPayReasonCode.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' ShowDropDown.Never stops clicks from opening the list. Only the Space
                    ' shortcut set next, or typing with AutoComplete, brings it up.
                    .mfTaxPayReasonCode.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .mfTaxPayReasonCode.QueryPopUp = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .mfTaxPayReasonCode.Columns.AddVisible(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("debt_type_code", 20, "ประเภท"))
                    .mfTaxPayReasonCode.Columns.AddVisible(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("debt_type_desc", 20, "ประมาณการหนี้ 55"))
                    ' Display and value are both debt_type_code, so EditValue holds the code
                    ' itself. The Validating handler compares that code with strings such as
                    ' "2:3".
                    .mfTaxPayReasonCode.DisplayMember = "debt_type_code"
                    .mfTaxPayReasonCode.ValueMember = "debt_type_code"
                    .mfTaxPayReasonCode.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' On failure the editor keeps whatever was set before the exception, which may be no
            ' data source. The next HandleCreated retries only if DefaultView is still Nothing.
            ErrorHandler(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so this handler never blocks focus from leaving. It only changes the
    ''' state of the remark boxes. The box it affects is picked by EditValue, not by which editor
    ''' raised the event.
    ''' </summary>
    Private Sub leTaxPayReason1_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles leTaxPayReason1.Validating,
                                                                                                       leTaxPayReason2.Validating,
                                                                                                       leTaxPayReason3.Validating,
                                                                                                       leTaxPayReason4.Validating,
                                                                                                       leSHTaxPayReason1.Validating,
                                                                                                       leSHTaxPayReason2.Validating,
                                                                                                       leSHTaxPayReason3.Validating,
                                                                                                       leSHTaxPayReason4.Validating,
                                                                                                       leTHTaxPayReason1.Validating,
                                                                                                       leTHTaxPayReason2.Validating,
                                                                                                       leTHTaxPayReason3.Validating,
                                                                                                       leTHTaxPayReason4.Validating

        ' Tag "1" enables the remark box for the chosen code. For example, EditValue "3:2" enables
        ' ctxtTHFatcaTaxpay2remark. Any other Tag takes the Else branch.
        If sender.Properties.Tag = "1" Then
            ' Each of the three If chains checks one group prefix. At most one box changes per
            ' call, and a value outside "1:1" through "3:4" changes nothing.
            If sender.EditValue = "1:1" Then
                ctxtFatcaTaxpay1remark.Enabled = True
            ElseIf sender.EditValue = "1:2" Then
                ctxtFatcaTaxpay2remark.Enabled = True
            ElseIf sender.EditValue = "1:3" Then
                ctxtFatcaTaxpay3remark.Enabled = True
            ElseIf sender.EditValue = "1:4" Then
                ctxtFatcaTaxpay4remark.Enabled = True
            End If

            ' Prefix "2" maps to the SH remark boxes in the same slot order as group 1.
            If sender.EditValue = "2:1" Then
                ctxtSHFatcaTaxpay1remark.Enabled = True
            ElseIf sender.EditValue = "2:2" Then
                ctxtSHFatcaTaxpay2remark.Enabled = True
            ElseIf sender.EditValue = "2:3" Then
                ctxtSHFatcaTaxpay3remark.Enabled = True
            ElseIf sender.EditValue = "2:4" Then
                ctxtSHFatcaTaxpay4remark.Enabled = True
            End If

            ' Prefix "3" maps to the TH remark boxes.
            If sender.EditValue = "3:1" Then
                ctxtTHFatcaTaxpay1remark.Enabled = True
            ElseIf sender.EditValue = "3:2" Then
                ctxtTHFatcaTaxpay2remark.Enabled = True
            ElseIf sender.EditValue = "3:3" Then
                ctxtTHFatcaTaxpay3remark.Enabled = True
            ElseIf sender.EditValue = "3:4" Then
                ctxtTHFatcaTaxpay4remark.Enabled = True
            End If

        Else
            ' The text is cleared before the box is disabled, so no old remark stays behind in a
            ' box the user can no longer edit. For example, "1:4" here empties and disables
            ' ctxtFatcaTaxpay4remark.
            If sender.EditValue = "1:1" Then
                ctxtFatcaTaxpay1remark.Text = ""
                ctxtFatcaTaxpay1remark.Enabled = False
            ElseIf sender.EditValue = "1:2" Then
                ctxtFatcaTaxpay2remark.Text = ""
                ctxtFatcaTaxpay2remark.Enabled = False
            ElseIf sender.EditValue = "1:3" Then
                ctxtFatcaTaxpay3remark.Text = ""
                ctxtFatcaTaxpay3remark.Enabled = False
            ElseIf sender.EditValue = "1:4" Then
                ctxtFatcaTaxpay4remark.Text = ""
                ctxtFatcaTaxpay4remark.Enabled = False
            End If

            ' Same clearing rule for the SH boxes.
            If sender.EditValue = "2:1" Then
                ctxtSHFatcaTaxpay1remark.Text = ""
                ctxtSHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.EditValue = "2:2" Then
                ctxtSHFatcaTaxpay2remark.Text = ""
                ctxtSHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.EditValue = "2:3" Then
                ctxtSHFatcaTaxpay3remark.Text = ""
                ctxtSHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.EditValue = "2:4" Then
                ctxtSHFatcaTaxpay4remark.Text = ""
                ctxtSHFatcaTaxpay4remark.Enabled = False
            End If

            ' Same clearing rule for the TH boxes.
            If sender.EditValue = "3:1" Then
                ctxtTHFatcaTaxpay1remark.Text = ""
                ctxtTHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.EditValue = "3:2" Then
                ctxtTHFatcaTaxpay2remark.Text = ""
                ctxtTHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.EditValue = "3:3" Then
                ctxtTHFatcaTaxpay3remark.Text = ""
                ctxtTHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.EditValue = "3:4" Then
                ctxtTHFatcaTaxpay4remark.Text = ""
                ctxtTHFatcaTaxpay4remark.Enabled = False
            End If

        End If
    End Sub

End Class
