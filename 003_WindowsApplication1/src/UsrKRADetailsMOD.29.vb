' Fills a lookup editor with KRA titles the first time its handle is created. When a setting is
' on, it checks a typed employee code against the employee master. It also rebuilds the three
' full-name-as-per-PAN boxes from their first, middle and last name boxes. Both queries run
' through fncFillDataTable with the shared connection string, timeout and database parameters. For
' one client alias, a random suffix is added to the SQL and the text is encrypted before it is
' sent. Option Compare Text makes every = string test below case-insensitive, including the
' sender-name and alias checks.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The DataSource Is Nothing guard means a later HandleCreated on the same editor neither
    ''' re-runs the query nor adds the two columns again.
    ''' </summary>
    Private Sub lefhkraAppType_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraAppType.HandleCreated
        Dim strQuery As String = ""
        Dim strErrMsg As String = ""

        Try

            ' sender is typed Object, so every .Properties member here is resolved late-bound at
            ' run time.
            With sender
                If .Properties.DataSource Is Nothing Then
                    strQuery &= " SELECT TITLENAME DISPDATAVALUE, INTERNALCODE DISPDATAKEY "
                    strQuery &= " FROM CCMKRATITLE "
                    strQuery &= " WHERE 1=1 "
                    strQuery &= " ORDER BY DISPDATAVALUE "

                    ' The Rnd value after "~" changes on each call, so the plain SQL differs
                    ' before it is encrypted with the named key. The shared strQueryParamValue is
                    ' overwritten each time.
                    If GeneralClientAlias = "GALNEZO" Then
                        strQueryParamValue = Rnd()
                        strQuery &= "~" & strQueryParamValue
                        Logger.WriteLog(LogCategory.Debug, "strQuery : " & strQuery)


                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "SQL_ENCRYPTION_KEY")

                        Logger.WriteLog(LogCategory.Debug, "strQuery(After Encrypt) : " & strQuery)

                    End If

                    ' If fncFillDataTable returns Nothing, .DefaultView throws and the Catch below
                    ' hands the exception to PublishException, leaving the editor unbound.
                    .Properties.DataSource = fncFillDataTable(strQuery, GetConnStr, intSqlTimeOut, strDbParams(0), strErrMsg, GeneralClientAlias).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DISPDATAVALUE", 10, "DISPDATAVALUE"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DISPDATAKEY", 10, "TitleKey"))

                    .Properties.ValueMember = "DISPDATAKEY"
                    .Properties.DisplayMember = "DISPDATAVALUE"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.AllowFocused = False

                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The DISPDATAVALUE column is hidden, so the dropdown shows only the key
                    ' column under the caption "TitleKey". The edit box still displays the title
                    ' through DisplayMember.
                    .Properties.Columns(0).Visible = False

                End If
            End With

        Catch ex As Exception
            PublishException(ex, Nothing)
        End Try
    End Sub
    Private Sub txtIPVEMPCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtIPVEMPCode.Validating
        ' Text comparison means "true" or "TRUE" in this setting also turns the check on.
        If gobjSettings(16) = "True" Then
            Dim strquery, strErrMsg As String : strquery = "" : strErrMsg = ""
            Dim dtTemp As DataTable = Nothing
            ' Doubling quotes keeps the code inside the literal; for example, A'1 becomes A''1.
            strquery = "SELECT CHANNEL_EMPLEVEL1,CHANNEL_EMPLEVEL2,CHANNEL_EMPLEVEL3,BUSINESS_CATEGORY,SUBBUSINESS_CATEGORY FROM CCMEMPMASTER WHERE CHANNEL_EMPCODE='" & ctxtIPVEMPCode.Text.Trim.Replace("'", "''") & "'"

            If GeneralClientAlias = "GALNEZO" Then
                strQueryParamValue = Rnd()
                strquery &= "~" & strQueryParamValue
                Logger.WriteLog(LogCategory.Debug, "strQuery : " & strquery)


                strquery = CommonCryptoEngine.EncryptSql(strquery, "SQL_ENCRYPTION_KEY")

                Logger.WriteLog(LogCategory.Debug, "strQuery(After Encrypt) : " & strquery)

            End If
            dtTemp = fncFillDataTable(strquery, GetConnStr, intSqlTimeOut, strDbParams(0), strErrMsg, GeneralClientAlias)
            ' A missing code shows a message and clears the box. e.Cancel is never set, so focus
            ' still moves on.
            If dtTemp.Rows.Count = 0 Then
                ShowMessageBox("Employee Code Not Exists", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                ctxtIPVEMPCode.Text = ""
            Else
            End If
        End If
    End Sub
#Region " Nmaes as per Pan(IT)"
    ''' <summary>
    ''' sender.Name is read late-bound, so a branch runs only when the control's Name is exactly f,
    ''' s or t. With an empty middle name, first Asha and last Rao give "Asha Rao".
    ''' </summary>
    Private Sub fhnameaspan_validated(sender As Object, e As EventArgs) Handles ctxtshfnameaspan.Validated, ctxtthfnameaspan.Validated, ctxtfhfnameaspan.Validated
        If sender.name = "f" Then
            If ctxtfhmnameaspan.Text.Trim = "" Then
                ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhlnameaspan.Text.Trim
            Else
                ' The IIf adds the second space only when a middle name exists, so Asha, K, Rao
                ' gives "Asha K Rao".
                ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
            End If
        ElseIf sender.name = "s" Then
            If ctxtshmnameaspan.Text.Trim = "" Then
                ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshlnameaspan.Text.Trim
            Else
                ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
            End If
        ElseIf sender.name = "t" Then
            If ctxtthmnameaspan.Text.Trim = "" Then
                ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthlnameaspan.Text.Trim
            Else
                ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each branch uses the same formula as the Else paths above. An empty middle name gives first
    ''' &amp; " " &amp; "" &amp; "" &amp; last, which is the single-space result of the no-middle
    ''' case.
    ''' </summary>
    Private Sub fhmnameaspan_validated(sender As Object, e As EventArgs) Handles ctxtshlnameaspan.Validated, ctxtshmnameaspan.Validated, ctxtthlnameaspan.Validated, ctxtthmnameaspan.Validated, ctxtfhlnameaspan.Validated, ctxtfhmnameaspan.Validated
        If sender.name = "fl" Then
            ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
        ElseIf sender.name = "fm" Then
            ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
        ElseIf sender.name = "sl" Then
            ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
        ElseIf sender.name = "sm" Then
            ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
        ElseIf sender.name = "tl" Then
            ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
        ElseIf sender.name = "tm" Then
            ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
        End If
    End Sub
#End Region


End Class
