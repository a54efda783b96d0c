' Validation and lookup handlers for the NSDL details user control. The two email editors check
' plain input with LD_EmailCheck, keep the real address in Properties.Tag and show a masked form
' in the text. The change-reason editor must be numeric and match a row in tbl_change_reason_code,
' which then fills the description box. The annual-income lookup is rebuilt when its handle is
' created, filtered by entity values read from other controls through AdvFY. When gblFinYear is 1,
' each query gets a random suffix and is encrypted before it is sent; Option Compare Text makes
' the string comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraNavBar
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtnsdlshemail_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlshemail.Validating
        Try
            ' Nothing is validated or masked while AdvFY.GblPanel is empty.
            If AdvFY.GblPanel = "" Then Exit Sub
            ' A blank editor also clears the stored address in Tag, so no stale value is left
            ' behind.
            If sender.Text.Trim = "" Then
                sender.Properties.Tag = ""
                Exit Sub
            End If
            ' Text containing "*" is taken as already masked, so it is neither rechecked nor
            ' masked again.
            If sender.Text.IndexOf("*") < 0 Then
                If sender.EditValue <> "" Then
                    Dim LDcom As New LDcommonFunctions
                    ' On a failed check, focus returns to the editor and both Tag and the text
                    ' keep their current values.
                    If Not LDcom.LD_EmailCheck(sender.Text, True) Then
                        sender.Focus()
                        LDcom = Nothing
                        Exit Sub
                    End If
                End If
                ' The address must be in Tag before the text is overwritten, because MaskData
                ' reads it from Tag.
                sender.Properties.Tag = sender.Text
                sender.Text = MaskData("EMAIL", sender.Properties.Tag)
            End If
        Catch ex As Exception
            CustomErr(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the shareholder email handler, applied to ctxtnsdlthemail.
    ''' </summary>
    Private Sub ctxtnsdlthemail_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlthemail.Validating
        Try
            If AdvFY.GblPanel = "" Then Exit Sub
            If sender.Text.Trim = "" Then
                sender.Properties.Tag = ""
                Exit Sub
            End If
            If sender.Text.IndexOf("*") < 0 Then
                If sender.EditValue <> "" Then
                    Dim LDcom As New LDcommonFunctions
                    If Not LDcom.LD_EmailCheck(sender.Text, True) Then
                        sender.Focus()
                        LDcom = Nothing
                        Exit Sub
                    End If
                End If
                sender.Properties.Tag = sender.Text
                sender.Text = MaskData("EMAIL", sender.Properties.Tag)
            End If
        Catch ex As Exception
            CustomErr(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlchangereason_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlchangereason.Validating
        Dim query, infoquery() As String
        query = ""
        ' Non-numeric, non-empty text is rejected before any query runs; empty text still runs the
        ' lookup, and zero rows then shows no message.
        If Not IsNumeric(ctxtnsdlchangereason.Text) And Not ctxtnsdlchangereason.Text = "" Then
            Dim result As DialogResult = XtraMessageBox.Show("Please enter valid Reason code", "ZENSATRO")
            ctxtnsdlchangereason.Focus()
        Else
            ' Single quotes are doubled so the typed code stays inside the SQL string literal.
            query = query + "select * from tbl_change_reason_code where code='" & ctxtnsdlchangereason.Text.Replace("'", "''") & "'"
            ' With gblFinYear = 1 the query gets "&RndNo=" plus a random value and is encrypted;
            ' any other value sends the plain SQL.
            If gblFinYear = 1 Then
                Rnd_no = Rnd()
                query = query & "&RndNo=" & Rnd_no
                Logger.WriteLog(LogCategory.Debug, "QueryString UsrNSDLDETAILS 439 Render Referesh " & query)

                query = CommonCryptoEngine.EncryptSql(query, "<SQL_ENCRYPTION_KEY>")
            End If
            Dim tblm = GetDataTable(query, gblFinYear)
            ' The rows are still read after Dispose, which does not clear the table's data.
            tblm.Dispose()
            If tblm.Rows.Count = 0 And Not ctxtnsdlchangereason.Text = "" Then
                XtraMessageBox.Show("Please enter valid Reason code", "ZENSATRO")
                ctxtnsdlchangereason.Focus()
            ElseIf tblm.Rows.Count > 0 Then
                ' Column index 1 is the second column of the select * and is shown as the
                ' description, which is then locked.
                txtReasonDesc.Text = tblm.Rows(0)(1).ToString()
                txtReasonDesc.Enabled = False
            End If
        End If
    End Sub

    Friend Sub lensdlannualincome_HandleCreated(sender As Object, e As System.EventArgs) Handles lensdlannualincome.HandleCreated
        Dim squery As String = ""
        Dim ErrorMsg As String = ""
        Try
            With lensdlannualincome
                .Properties.DataSource = Nothing
                ' DataSource was just set to Nothing, so this branch runs on every handle
                ' creation.
                If .Properties.DataSource Is Nothing Then
                    .Properties.Columns.Clear()
                    squery = squery & "SELECT Trim(INCOME_RANGE_CODE) as Code, Trim(INCOME_RANGE_CODE) as Income_Range_Code, trim(INCOME_RANGE_DESC) as Description From tbl_annual_income_code where 1=1 and "
                    ' LP-type rows are excluded for a REG entity, an LP category, or a PAN whose
                    ' fourth character is "L"; the Length > 3 guard keeps Substring(3, 1) in
                    ' range. The last branch adds an always-true filter, so every row is returned.
                    If AdvFY.loUsrKRADetails.ctxtfhkraentity.Text = "REG" Then
                        squery = squery & " Enty_Type NOT IN ('LP') and "
                    ElseIf lensdlcategorytype.Text = "LP" Or (AdvFY.loUsrGenInfo.ctxtGenpan.Text.Length > 3 AndAlso AdvFY.loUsrGenInfo.ctxtGenpan.Text.Substring(3, 1) = "L") Then
                        squery = squery & " Enty_Type NOT IN ('LP') and "
                    Else
                        squery = squery & " (1=1 or Enty_Type in ('')) and "
                    End If
                    ' The closing "1=1" completes the trailing "and" left by each branch.
                    squery = squery & " 1=1"
                    .Properties.Columns.Add(New LookUpColumnInfo("Code", 40, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Income_Range_Code", 2, "Income_Range_Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Description", 40, "Description"))
                    If gblFinYear = 1 Then
                        Rnd_no = Rnd()
                        squery = squery & "&RndNo=" & Rnd_no
                        Logger.WriteLog(LogCategory.Debug, "QueryString UsrNSDLDETAILS 511 squery " & squery)
                        squery = CommonCryptoEngine.EncryptSql(squery, "<SQL_ENCRYPTION_KEY>")
                    End If
                    ' The query goes to the first server in gblDbServers, and the table's
                    ' DefaultView is bound with Income_Range_Code as the value.
                    .Properties.DataSource = LookupConnectionDAL.GetDataTable(squery, gblDbName, gblDbUser, gblDbServers(0), ErrorMsg, gblFinYear).DefaultView
                    .Properties.DisplayMember = "Description"
                    .Properties.ValueMember = "Income_Range_Code"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CustomErr(ex, Nothing)
        End Try
    End Sub
End Class
