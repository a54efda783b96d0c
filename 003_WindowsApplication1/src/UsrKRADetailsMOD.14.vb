' Fills a lookup editor the first time its window handle is created, and checks the three Aadhar
' text editors when focus leaves them. The lookup's query comes from the SQLHelper.oLglo string
' table; for one login name it gets a random suffix and is encrypted before Provider.GetDataTable
' runs it. The validation handler may copy the value into a CDSL details field and disable that
' field, depending on the account type. It applies space, length and repeated-digit checks unless
' preference 16 is "1", then a masked-value check when that preference equals VIDTRANSACTIONTYPE.
' Both handlers pass any exception to GlobalVariables.HandleException.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports System.Data.SqlTypes
Imports DevExpress.XtraEditors.Repository

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lethkraipvflag_HandleCreated(sender As Object, e As EventArgs) Handles lethkraipvflag.HandleCreated
        Dim lcQueryAccNumber As String = ""

        Dim lcBranchCodes As String = ""
        Try
            ' Runs only while no data source is bound, so a re-created handle neither re-queries
            ' nor adds a second column.
            If lethkraipvflag.Properties.DataSource Is Nothing Then
                lcQueryAccNumber = SQLHelper.oLglo.GetString(1133, 0)
                If GlobalVariables.gsLoginName = SQLHelper.oLglo.GetString(1113, 0) Then
                    ' Rnd returns a Single from 0 up to but not including 1, which is kept
                    ' globally and appended to the query text.
                    GlobalVariables.gsRandomNo = Rnd()
                    lcQueryAccNumber = lcQueryAccNumber & SQLHelper.oLglo.GetString(2013, 0) & GlobalVariables.gsRandomNo
                    Logger.WriteLog(LogCategory.InformationLog, SQLHelper.oLglo.GetString(2014, 0) & lcQueryAccNumber)
                    ' The plain query is logged first and the encrypted form after it, so the log
                    ' holds both.
                    lcQueryAccNumber = CommonCryptoEngine.EncryptSql(lcQueryAccNumber, "<SQL-ENCRYPTION-KEY>")
                    Logger.WriteLog(LogCategory.InformationLog, SQLHelper.oLglo.GetString(2016, 0) & lcQueryAccNumber)
                End If
                With lethkraipvflag

                    ' lcBranchCodes is still empty here, and only the first branch code is passed.
                    .Properties.DataSource = Provider.GetDataTable(lcQueryAccNumber, GlobalVariables.gsConnectionString, GlobalVariables.gsUserId, GlobalVariables.gsBranchCode(0), lcBranchCodes, GlobalVariables.gsLoginName).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New LookUpColumnInfo(SQLHelper.oLglo.GetString(1133, 0), 20, "IPV Flag"))

                    ' Display and value use the same field, so EditValue holds the text the user
                    ' sees.
                    .Properties.DisplayMember = SQLHelper.oLglo.GetString(1133, 0)
                    .Properties.ValueMember = SQLHelper.oLglo.GetString(1133, 0)

                End With

            End If

        Catch ex As Exception
            GlobalVariables.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Text, Name and EditValue are read late-bound from sender, and Option Compare Text makes the
    ''' Name and string comparisons case-insensitive.
    ''' </summary>
    Private Sub KraIpvFlag_Validated(sender As Object, e As EventArgs) Handles ctxtshkraadharno.Validated, ctxtthkraadharno.Validated, ctxtfhkraadharno.Validated
        Try
            If GlobalVariables.goFrmAccount.msMembId = "" Then Exit Sub
            ' A blank value is still copied into the CDSL field and disables it, before the check
            ' below that would exit on blank.
            If sender.Text.Trim = "" Then
                If sender.Name = mcfhkraadharnumber.ColumnName Then
                    ' Only account types 2, 3, 6 and 7 get the copy.
                    If GlobalVariables.goFrmAccount.lnAccounttype = 2 Or GlobalVariables.goFrmAccount.lnAccounttype = 3 Or GlobalVariables.goFrmAccount.lnAccounttype = 6 Or GlobalVariables.goFrmAccount.lnAccounttype = 7 Then
                        GlobalVariables.goFrmAccount.loUsrCDSLDetails.ctxtcdsluidnumber.Text = sender.Text
                        GlobalVariables.goFrmAccount.loUsrCDSLDetails.ctxtcdsluidnumber.Enabled = False
                    End If
                End If
            End If

            If GlobalVariables.goPreferences(16) <> "1" Then
                If sender.Text.Trim = "" Then Exit Sub
                ' InStr searches the untrimmed text, so leading or trailing spaces are rejected as
                ' well as inner ones.
                Dim npos As Integer = InStr(CStr(sender.Text), " ", CompareMethod.Text)
                If npos > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(FINALPRICE, AADHARDLBELANK)
                    sender.Focus()
                    Exit Sub
                Else
                    ' Length is measured after trimming, so "12345" (5) is rejected, while values
                    ' longer than 12 pass this block.
                    If sender.Text.Trim.ToString.Length < 12 Then
                        Dim ldsresult As DialogResult
                        ldsresult = DevExpress.XtraEditors.XtraMessageBox.Show(DOCBLANK, AADHARDLBE)
                        sender.Focus()
                        Exit Sub
                    ElseIf sender.Text.Trim.ToString.Length = 12 Then
                        ' Removes every occurrence of the first character and rejects the value if
                        ' nothing is left. For example, "111111111111" leaves "" and is rejected,
                        ' while "123412341234" leaves "23423423" and passes.
                        If Replace(CStr(sender.EditValue), CStr(sender.EditValue.Substring(0, 1)), "", 1, -1, CompareMethod.Text).Trim.Length = 0 Then
                            Dim ldsresult As DialogResult
                            ldsresult = DevExpress.XtraEditors.XtraMessageBox.Show(AADHAR_NUMBER, AADHARDLBE)
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached only when the checks above passed or were skipped, so the CDSL field gets
            ' the validated value.
            If sender.Name = mcfhkraadharnumber.ColumnName Then
                If GlobalVariables.goFrmAccount.lnAccounttype = 2 Or GlobalVariables.goFrmAccount.lnAccounttype = 3 Or GlobalVariables.goFrmAccount.lnAccounttype = 6 Or GlobalVariables.goFrmAccount.lnAccounttype = 7 Then
                    GlobalVariables.goFrmAccount.loUsrCDSLDetails.ctxtcdsluidnumber.Text = sender.Text
                    GlobalVariables.goFrmAccount.loUsrCDSLDetails.ctxtcdsluidnumber.Enabled = False
                End If
            End If

            If GlobalVariables.goPreferences(16) = VIDTRANSACTIONTYPE Then
                If sender.Name = mcfhkraadharnumber.ColumnName Then
                    ' Rejects a value that contains an uppercase "X" but differs from the masked
                    ' number stored on frmAccountOpening. Contains is case-sensitive, so a
                    ' lowercase "x" does not match.
                    If My.Forms.frmAccountOpening.mcfhkramaskaadharnumber <> sender.Text And sender.EditValue.Contains("X") Then
                        Dim ldsresult As DialogResult
                        ldsresult = DevExpress.XtraEditors.XtraMessageBox.Show(VID_CDSLBE, AADHARDLBELANK)
                        ' Focus is returned to the editor so the user must correct the value.
                        sender.Focus()
                        Exit Sub
                    End If
                ElseIf sender.Name = mcshkraadharnumber.ColumnName Then
                    If My.Forms.frmAccountOpening.mcshkramaskaadharnumber <> sender.Text And sender.EditValue.Contains("X") Then
                        Dim ldsresult As DialogResult
                        ldsresult = DevExpress.XtraEditors.XtraMessageBox.Show(VID_CDSLBE, AADHARDLBELANK)
                        sender.Focus()
                        Exit Sub
                    End If
                ElseIf sender.Name = mcthkraadharnumber.ColumnName Then
                    If My.Forms.frmAccountOpening.mcthkramaskaadharnumber <> sender.Text And sender.EditValue.Contains("X") Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(VID_CDSLBE, AADHARDLBELANK)
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            GlobalVariables.HandleException(ex, Nothing)
        End Try
    End Sub

End Class
