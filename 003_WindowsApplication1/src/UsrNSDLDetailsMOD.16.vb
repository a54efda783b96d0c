' Handles the NSDL detail fields on this user control: validating handlers for two email boxes, a
' change-reason code box, and the annual income lookup's list. Each email handler checks the
' address, keeps the raw value in the editor's Properties.Tag and shows a masked form. The reason
' handler looks up the typed code and fills the description. The income list is rebuilt whenever
' the lookup's handle is created, filtered by the entity type held in
' clsUserSettings.loUsrKRADetails. Option Compare Text makes string comparisons here
' case-insensitive, so "individual" and "axnsdl" also match.
Option Compare Text
#If Not CONFIG_LevelDown Then
Imports DevExpress.XtraEditors
Imports CCMService.Common


Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtnsdlchangereason As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReasonDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lensdlannualincome As DevExpress.XtraEditors.LookUpEdit

    Private Sub ctxtnsdlshemail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlshemail.Validating
        Try
            If clsUserSettings.CLIENT_HOCODE = "" Then Exit Sub
            ' sender is typed Object, so Text and Properties.Tag are late-bound and must exist on
            ' the sending editor. Blank text clears the stored value.
            If sender.text.Trim = "" Then
                sender.Properties.Tag = ""
            ElseIf sender.text.IndexOf("*") < 0 Then
                If sender.Text <> "" Then
                    Dim ldCf As New LDcommonFunctions
                    If Not ldCf.LD_EmailCheck(sender.text, True) Then
                        ' A failed email check returns focus and exits, leaving Tag and the
                        ' unmasked text unchanged. e.Cancel is not set.
                        Dim d As Object = sender.Focus()
                        ldCf = Nothing
                        Exit Sub
                    End If
                End If
                ' Tag keeps the raw address and the box shows the masked one. Text that already
                ' contains "*" skips this branch, so the masked string never overwrites the stored
                ' address.
                sender.Properties.Tag = sender.text
                sender.text = MaskData("EMAIL", CStr(sender.Properties.Tag))
            End If
        Catch ex As Exception
            LogError(ex, Nothing)

        End Try


    End Sub

    Private Sub ctxtnsdlthemail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlthemail.Validating
        Try
            If clsUserSettings.CLIENT_HOCODE = "" Then Exit Sub
            If sender.text.Trim = "" Then
                sender.Properties.Tag = ""
            ElseIf sender.text.IndexOf("*") < 0 Then
                If sender.Text <> "" Then
                    Dim ldCf As New LDcommonFunctions
                    If Not ldCf.LD_EmailCheck(sender.text, True) Then
                        ' Same flow as the shareholder email handler: on a failed check, focus
                        ' returns and Tag keeps its previous value.
                        Dim d As Object = sender.Focus()
                        ldCf = Nothing
                        Exit Sub
                    End If
                End If
                ' The raw address is stored before masking. Later validations of masked text,
                ' which contains "*", leave the Tag alone.
                sender.Properties.Tag = sender.text
                sender.text = MaskData("EMAIL", CStr(sender.Properties.Tag))
            End If
        Catch ex As Exception
            LogError(ex, Nothing)

        End Try


    End Sub
    Private Sub ctxtnsdlchangereason_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlchangereason.Validating
        Dim Sqlqry1 As String = ""
        Dim formstrclt() As String
        Dim ds As DataTable
        ' Non-numeric, non-empty input is rejected before any query. Empty text passes on and is
        ' queried as ''.
        If IsNumeric(ctxtnsdlchangereason.Text) = False And ctxtnsdlchangereason.Text <> "" Then
            Dim result As DialogResult = XtraMessageBox.Show(strInvalidReason, strInvalidCaption)
            Dim isFocused As Boolean = ctxtnsdlchangereason.Focus()
            Exit Sub
        End If
        Sqlqry1 = Sqlqry1 & "select RSD_REASONCODE,RSD_REASONDESC from ReasonDets where RSD_REASONCODE='" & ctxtnsdlchangereason.Text & "'"
        ' For the AXNSDL head office, a random value follows a "~" and the whole string is
        ' encrypted before GetFW20Data runs it.
        If CLIENT_HOCODE = "AXNSDL" Then
            server_date = CStr(Rnd())
            Sqlqry1 = Sqlqry1 & "~" & server_date
            Logger.WriteLog(LogCategory.Trace, "Formed Sql::  " & Sqlqry1)
            Sqlqry1 = CommonCryptoEngine.EncryptSql(Sqlqry1, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Trace, "Encrypted Sql::  " & Sqlqry1)
        End If
        ds = GetFW20Data(Sqlqry1, CLIENT_HOCODE)
        ' No matching row shows the invalid-reason message, but txtReasonDesc keeps whatever
        ' description it held before.
        If ds.Rows.Count = 0 And ctxtnsdlchangereason.Text <> "" Then
            Dim result As DialogResult = XtraMessageBox.Show(strInvalidReason, strInvalidCaption)
            Dim isFocused As Boolean = ctxtnsdlchangereason.Focus()
        ElseIf ds.Rows.Count > 0 Then
            ' The description comes from the second selected column, RSD_REASONDESC, and the box
            ' is locked.
            txtReasonDesc.Text = ds.Rows(0).Item(1).ToString
            txtReasonDesc.Enabled = False

        End If
    End Sub

    Friend Sub lensdlannualincome_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lensdlannualincome.HandleCreated
        Dim Sqlqry As String = ""
        Dim ForCtxt As String = ""
        Try
            With lensdlannualincome.Properties
                ' Clearing DataSource first means the Nothing check always passes, so columns and
                ' data are rebuilt on every handle creation.
                .DataSource = Nothing
                If .DataSource Is Nothing Then
                    .Columns.Clear()
                    Sqlqry = Sqlqry & "SELECT acm_incomecode, acm_incomedesc FROM AnnualIncomeMaster where ACM_COMMENTS='O' "
                    ' Only the exact text "Individual" (any case) excludes CORPORATE rows. Any
                    ' other entity text, including empty, selects only CORPORATE rows.
                    If clsUserSettings.loUsrKRADetails.ctxtfhkraentity.Text = "Individual" Then
                        Sqlqry = Sqlqry & "and ACM_RECTYPE!='CORPORATE' ORDER BY acm_incomecode"
                    Else
                        Sqlqry = Sqlqry & "and ACM_RECTYPE='CORPORATE' ORDER BY acm_incomecode"
                    End If
                    If CLIENT_HOCODE = "AXNSDL" Then
                        server_date = CStr(Rnd())
                        Sqlqry = Sqlqry & "~" & server_date
                        Logger.WriteLog(LogCategory.Trace, "Formed Sql::  " & Sqlqry)
                        Sqlqry = CommonCryptoEngine.EncryptSql(Sqlqry, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Trace, "Encrypted Sql::  " & Sqlqry)
                    End If
                    ' The initial widths of 40 and 2 are recalculated by BestFit after the data is
                    ' bound.
                    Dim indexvalue As Integer = .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acm_incomecode", 40, "COLICODE"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acm_incomedesc", 2, "COLINAME"))
                    ' arrKeyFields must hold at least one element, or this raises and falls to
                    ' LogError.
                    .DataSource = GetDetailsAutotab(Sqlqry, strNodeName, strLoadType, arrKeyFields(0), ForCtxt, CLIENT_HOCODE).DefaultView
                    .DisplayMember = "acm_incomecode"
                    .ValueMember = "acm_incomedesc"
                    .ShowPopupShadow = False
                    Dim bestWidth As Integer = .BestFit()
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)

        End Try
    End Sub

End Class
#End If
