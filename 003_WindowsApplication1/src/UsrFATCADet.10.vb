' Wires twelve tax-pay-reason lookup editors, in three groups of four, to one shared pair of
' handlers. When an editor's window handle is created outside VIEW mode, it is filled once from
' active FatcaTaxPayReason rows. The query is optionally salted and encrypted before it is run.
' When an editor validates, its paired remark box is enabled for the value False, and is otherwise
' cleared and disabled. Option Compare Text makes every string = test here case-insensitive, so
' FormMode, control names and the False value match regardless of case.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leTaxPayReason1_HandleCreated(sender As Object, e As EventArgs) Handles leTaxPayReason1.HandleCreated, leTaxPayReason2.HandleCreated, leTaxPayReason3.HandleCreated, leTaxPayReason4.HandleCreated, leSHTaxPayReason1.HandleCreated, leSHTaxPayReason2.HandleCreated, leSHTaxPayReason3.HandleCreated, leSHTaxPayReason4.HandleCreated, leTHTaxPayReason1.HandleCreated, leTHTaxPayReason2.HandleCreated, leTHTaxPayReason3.HandleCreated, leTHTaxPayReason4.HandleCreated

        ' In VIEW mode the editors are left unpopulated, so lookups load only when the form can be
        ' edited.
        If ModGlobal.FormMode = "VIEW" Then Exit Sub

        Dim sqlStr As String = ""
        Dim errStr As String = ""

        Try
            'populate the reason lookup
            If sender.Properties.DataSource Is Nothing Then
                ' Populating only while DataSource is still Nothing means a recreated handle does
                ' not reload the data or add the columns a second time. After a caught failure
                ' DataSource stays Nothing, so the next handle creation tries again.
                sqlStr = "SEl Codename, Name"
                sqlStr &= " From FatcaTaxPayReason"
                sqlStr &= " Where status = 'A' "
                sqlStr &= vbCrLf & "And FatcaCountryReg LIKE '%%' "

                With sender
                    ' SqlEncryptMode goes through CDbl, so it must hold a numeric value or string.
                    ' Any value other than 1 sends the query as plain text.
                    If CDbl(ModGlobal.SqlEncryptMode) = 1 Then
                        Dim saltBytes(3) As Byte
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                            rng.GetBytes(saltBytes)
                        End Using
                        ' Four random bytes become a UInt32. Shifting right by 8 keeps the top 24
                        ' bits (0 to 16777215), and dividing by 16777216 gives a fraction in [0,
                        ' 1); for example, 8388608 yields 0.5. The result is stored as text in the
                        ' shared SqlSalt.
                        ModGlobal.SqlSalt = CStr(CSng((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0))
                        ' The salt follows --, making it a SQL line comment, so the query text
                        ' changes on each call while its meaning does not.
                        sqlStr = sqlStr & "--" & ModGlobal.SqlSalt
                        ' Logging happens before encryption, so the debug log holds the readable
                        ' query along with its salt.
                        Logger.WriteLog(LogCategory.Debug, "SQL : " & sqlStr)
                        sqlStr = CommonCryptoEngine.EncryptSql(sqlStr, "<SQL_ENCRYPTION_KEY>")
                    End If

                    ' Only the first configured server, DbServers(0), is queried, and the table's
                    ' DefaultView becomes the lookup source.
                    .Properties.DataSource = ModDatabase.GetDataTable(sqlStr, ModGlobal.DbConnection, ModGlobal.DbProvider, ModGlobal.DbServers(0), errStr, ModGlobal.SqlEncryptMode).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("Codename", 20, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Name", 20, "Description"))
                    ' Display and value members are both Codename, so EditValue holds the code
                    ' itself, which the Validating handler compares with False.
                    .Properties.DisplayMember = "Codename"
                    .Properties.ValueMember = "Codename"
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure in querying or configuring is logged and swallowed, leaving that editor
            ' without a list instead of breaking the form.
            ModGlobal.WriteErrLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when any of the twelve editors validates and toggles only that editor's remark box,
    ''' chosen by the control's Name. Because e is never cancelled, focus can always leave the
    ''' editor.
    ''' </summary>
    Private Sub leTaxPayReason1_Validating(sender As Object, e As CancelEventArgs) _
            Handles leTaxPayReason1.Validating, leTaxPayReason2.Validating, leTaxPayReason3.Validating, leTaxPayReason4.Validating, leSHTaxPayReason1.Validating, leSHTaxPayReason2.Validating, leSHTaxPayReason3.Validating, leSHTaxPayReason4.Validating, leTHTaxPayReason1.Validating, leTHTaxPayReason2.Validating, leTHTaxPayReason3.Validating, leTHTaxPayReason4.Validating
        ' Example: leSHTaxPayReason2 holding False enables ctxtSHFatcaTaxpay2remark. Nothing or
        ' any other code falls through to Else, which also empties the remark, so a disabled box
        ' keeps no text.
        If sender.EditValue IsNot Nothing AndAlso sender.EditValue.ToString = "False" Then

            If sender.Name = "leTaxPayReason1" Then
                ctxtFatcaTaxpay1remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason2" Then
                ctxtFatcaTaxpay2remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason3" Then
                ctxtFatcaTaxpay3remark.Enabled = True
            ElseIf sender.Name = "leTaxPayReason4" Then
                ctxtFatcaTaxpay4remark.Enabled = True
            End If

            ' The three If blocks are separate, but any given name matches at most one of them.
            If sender.Name = "leSHTaxPayReason1" Then
                ctxtSHFatcaTaxpay1remark.Enabled = True
            ElseIf sender.Name = "leSHTaxPayReason2" Then
                ctxtSHFatcaTaxpay2remark.Enabled = True
            ElseIf sender.Name = "leSHTaxPayReason3" Then
                ctxtSHFatcaTaxpay3remark.Enabled = True
            ElseIf sender.Name = "leSHTaxPayReason4" Then
                ctxtSHFatcaTaxpay4remark.Enabled = True
            End If

            If sender.Name = "leTHTaxPayReason1" Then
                ctxtTHFatcaTaxpay1remark.Enabled = True
            ElseIf sender.Name = "leTHTaxPayReason2" Then
                ctxtTHFatcaTaxpay2remark.Enabled = True
            ElseIf sender.Name = "leTHTaxPayReason3" Then
                ctxtTHFatcaTaxpay3remark.Enabled = True
            ElseIf sender.Name = "leTHTaxPayReason4" Then
                ctxtTHFatcaTaxpay4remark.Enabled = True
            End If

        Else
            If sender.Name = "leTaxPayReason1" Then
                ctxtFatcaTaxpay1remark.Text = ""
                ctxtFatcaTaxpay1remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason2" Then
                ctxtFatcaTaxpay2remark.Text = ""
                ctxtFatcaTaxpay2remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason3" Then
                ctxtFatcaTaxpay3remark.Text = ""
                ctxtFatcaTaxpay3remark.Enabled = False
            ElseIf sender.Name = "leTaxPayReason4" Then
                ctxtFatcaTaxpay4remark.Text = ""
                ctxtFatcaTaxpay4remark.Enabled = False
            End If

            If sender.Name = "leSHTaxPayReason1" Then
                ctxtSHFatcaTaxpay1remark.Text = ""
                ctxtSHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.Name = "leSHTaxPayReason2" Then
                ctxtSHFatcaTaxpay2remark.Text = ""
                ctxtSHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.Name = "leSHTaxPayReason3" Then
                ctxtSHFatcaTaxpay3remark.Text = ""
                ctxtSHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.Name = "leSHTaxPayReason4" Then
                ctxtSHFatcaTaxpay4remark.Text = ""
                ctxtSHFatcaTaxpay4remark.Enabled = False
            End If

            If sender.Name = "leTHTaxPayReason1" Then
                ctxtTHFatcaTaxpay1remark.Text = ""
                ctxtTHFatcaTaxpay1remark.Enabled = False
            ElseIf sender.Name = "leTHTaxPayReason2" Then
                ctxtTHFatcaTaxpay2remark.Text = ""
                ctxtTHFatcaTaxpay2remark.Enabled = False
            ElseIf sender.Name = "leTHTaxPayReason3" Then
                ctxtTHFatcaTaxpay3remark.Text = ""
                ctxtTHFatcaTaxpay3remark.Enabled = False
            ElseIf sender.Name = "leTHTaxPayReason4" Then
                ctxtTHFatcaTaxpay4remark.Text = ""
                ctxtTHFatcaTaxpay4remark.Enabled = False
            End If
        End If
    End Sub

End Class
