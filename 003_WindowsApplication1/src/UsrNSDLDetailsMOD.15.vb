' Fills DevExpress lookup editors on this user control from master tables and checks a few inputs
' as the user edits. Each HandleCreated handler builds a SELECT. When Common.HostConnectionString
' is "LOCAL", the handler appends its own name and a fresh Common.TimeStamp, logs the text and
' encrypts it before passing it to EntryClient.GetDataSet. Every lookup handler returns early once
' a DataSource is set, so a recreated handle neither queries again nor adds duplicate columns.
' Option Compare Text makes the "LOCAL" test, the blank tests and InStr in this file
' case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Serves three reason lookups through late-bound access on sender, so each handled control
    ''' must expose Properties. All three share the one query and column setup.
    ''' </summary>
    Private Sub leNsdlNonuploadedReson_HandleCreated(sender As Object, e As EventArgs) Handles leNsdlNonuploadedReson.HandleCreated, leNsdlthNonuploadedReson.HandleCreated, leNsdlshNonuploadedReson.HandleCreated

        Dim strQuery As String = ""
        Dim strError As String = ""
        Try
            With sender
                ' Guards the whole setup, so a second HandleCreated on the same control leaves its
                ' data and columns unchanged.
                If .Properties.DataSource Is Nothing Then

                    strQuery += " SELECT BANK_RSN_REJ_CD,BANK_RSN_REJ_DSCR FROM ZENSATRO.TBL_NSDL_BANK_RSN_REJ_MST "

                    If Common.HostConnectionString = "LOCAL" Then
                        ' Rnd gives a new value on each call, so each LOCAL query string differs
                        ' before encryption. The value also stays in shared Common.TimeStamp.
                        Common.TimeStamp = Rnd()
                        strQuery = strQuery & "leNsdlNonuploadedReson_HandleCreated " & Common.TimeStamp
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "leNsdlNonuploadedReson_HandleCreated Query Before Encryption = " & strQuery)
                        strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "EncryptException")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "leNsdlNonuploadedReson_HandleCreated Query Encrypted = " & strQuery)
                    End If

                    ' The lookup is bound to the DefaultView. Only the description column is shown.
                    .Properties.DataSource = EntryClient.GetDataSet(strQuery, Common.UserId, Common.BranchCode, Common.ModuleName(0), strError, Common.HostConnectionString).DefaultView
                    ' Only the description column is listed in the popup, while the hidden code is
                    ' what EditValue holds.
                    .Properties.Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BANK_RSN_REJ_DSCR", 20, "Name")))
                    .Properties.DisplayMember = "BANK_RSN_REJ_DSCR"
                    .Properties.ValueMember = "BANK_RSN_REJ_CD"
                    .Properties.ShowPopupShadow = False
                    ' Runs after binding, so column widths fit the loaded rows.
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Failures, including one from GetDataSet or a late-bound member, are passed to
            ' CheckException and the lookup stays empty.
            CheckException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' With an empty EntryMode nothing happens. Otherwise, validating the last row appends a new
    ''' row and moves focus to the recomputed last handle. For example, RowCount 3 with focus on
    ''' handle 2 adds a row, so the grid keeps growing while the user works at its end.
    ''' </summary>
    Private Sub grvwnsdlcoparcener_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwnsdlcoparcener.ValidateRow
        Try
            If Common.CurrentEntry.EntryMode = "" Then
            ElseIf grvwnsdlcoparcener.FocusedRowHandle = grvwnsdlcoparcener.RowCount - 1 Then
                grvwnsdlcoparcener.AddNewRow()
                grvwnsdlcoparcener.UpdateCurrentRow()
                grvwnsdlcoparcener.FocusedRowHandle = grvwnsdlcoparcener.RowCount - 1
            End If
        Catch ex As Exception
            CheckException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A blank value is accepted. Otherwise the text is rejected if it contains D or is too short.
    ''' e.Cancel is never set, so the only effects are the message box and the Focus call.
    ''' </summary>
    Private Sub ctxtnsdlkartaaadharno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlkartaaadharno.Validating
        If ctxtnsdlkartaaadharno.Text.Trim = "" Then
        Else
            ' InStr returns a 1-based position, or 0 when absent, and under Option Compare Text a
            ' lowercase d also matches.
            Dim abc = InStr(ctxtnsdlkartaaadharno.Text, "D")
            If abc > 0 Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid Aadhar No", "Code ERR-AadharNo-01")
                ctxtnsdlkartaaadharno.Focus()
                Exit Sub
            End If

            'newchanges 21122022
            If ctxtnsdlkartaaadharno.Text.Trim.ToString.Length < 12 Then
                ' Length is counted after trimming, so "12345678901" (11 characters) shows this
                ' message while 12 or more characters pass.
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid 12 Digit Aadhar No.", "Code ERR-AadharNo-01")
                ctxtnsdlkartaaadharno.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same build, encrypt and bind pattern as the other lookups, but it binds the
    ''' DataSet itself rather than a DefaultView.
    ''' </summary>
    Private Sub lensdlhufchangenamereason_HandleCreated(sender As Object, e As EventArgs) Handles lensdlhufchangenamereason.HandleCreated
        Dim strQuery As String = ""
        Dim strError As String = ""
        ' The early exit keeps the code and name columns from being added twice.
        If lensdlhufchangenamereason.Properties.DataSource IsNot Nothing Then Exit Sub
        strQuery = "SELECT REASON_CD,REASON_DSCR "
        strQuery += "FROM ZENSATRO.TBL_NSDL_HUF_CHG_NAME_RSN_MST"
        If Common.HostConnectionString = "LOCAL" Then
            Common.TimeStamp = Rnd()
            strQuery = strQuery & "lensdlhufchangenamereason_HandleCreated " & Common.TimeStamp
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "lensdlhufchangenamereason_HandleCreated Query Before Encryption = " & strQuery)
            strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "EncryptException")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "lensdlhufchangenamereason_HandleCreated Query Encrypted = " & strQuery)
        End If
        With lensdlhufchangenamereason
            .Properties.DataSource = EntryClient.GetDataSet(strQuery, Common.UserId, Common.BranchCode, Common.ModuleName(0), strError, Common.HostConnectionString)
            .Properties.DisplayMember = "REASON_DSCR"
            .Properties.ValueMember = "REASON_CD"
            .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' With Never, the popup does not open automatically while the user types.
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.ShowPopupShadow = False
            Dim imonTn As Integer = .Properties.Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REASON_CD", 10, "Code")))

            'newchanges
            Dim imonTn1 As Integer = .Properties.Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REASON_DSCR", 20, "Name")))
        End With
    End Sub
    Private Sub ctxtnoofcoparceners_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtnoofcoparceners.KeyPress
        Try
            Dim dtv As New clsValidate.CustomValidationRule
            ' The rule receives the control's Tag with a comma appended and Chr(13). A False
            ' result replaces the key with ChrW(0), so the keystroke is discarded.
            Dim desc As Boolean = dtv.Validate(sender, e.KeyChar, sender.Properties.Tag & ",", Chr(13), False)
            If desc = False Then e.KeyChar = ChrW(0)
        Catch ex As Exception
            CheckException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A non-blank UPI ID clears the chosen non-uploaded reason. A blank ID leaves that reason
    ''' unchanged.
    ''' </summary>
    Private Sub ctxtnsdlupid_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlupid.Validating
        If ctxtnsdlupid.Text.Trim = "" Then
            Exit Sub
        End If
        ' Setting EditValue to Nothing empties the selection, but the loaded lookup list stays in
        ' place.
        leNsdlNonuploadedReson.EditValue = Nothing
    End Sub
    ''' <summary>
    ''' Serves both country lookups with one late-bound handler, and each control gets the same
    ''' query, columns and bindings.
    ''' </summary>
    Private Sub lensdlcountry_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcountry.HandleCreated, lensdlforeigncountry.HandleCreated
        Dim strQuery As String = ""
        Dim strError As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    ' Rows come ordered by TOP_DESCENDING first, then alphabetically by name
                    ' within equal TOP_DESCENDING values.
                    strQuery += " SELECT COUNTRY_CODE,COUNTRY_NAME From ZENSATRO.TBL_NSDL_COUNTRY_MST ORDER BY TOP_DESCENDING,COUNTRY_NAME ASC  "
                    If Common.HostConnectionString = "LOCAL" Then
                        Common.TimeStamp = Rnd()
                        strQuery = strQuery & "lensdlcountry_HandleCreated " & Common.TimeStamp
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "lensdlcountry_HandleCreated Query Before Encryption = " & strQuery)
                        strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "EncryptException")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Trace, "lensdlcountry_HandleCreated Query Encrypted = " & strQuery)
                    End If

                    .Properties.DataSource = EntryClient.GetDataSet(strQuery, Common.UserId, Common.BranchCode, Common.ModuleName(0), strError, Common.HostConnectionString).DefaultView
                    .Properties.Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_NAME", 40, "Name")))
                    'newchanges
                    .Properties.Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_CODE", 3, "Code")))
                    ' The name is shown in the editor, while COUNTRY_CODE is stored as the value.
                    .Properties.DisplayMember = "COUNTRY_NAME"
                    .Properties.ValueMember = "COUNTRY_CODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Any failure leaves DataSource unset, so a later HandleCreated on the same control
            ' tries the query again.
            CheckException(ex, Nothing)
        End Try
    End Sub
End Class
