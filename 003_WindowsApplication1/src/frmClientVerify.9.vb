' Code-behind for a client verification screen, built on a DevExpress grid. The maker code gates
' editing of the client code column. F2 lookups through frmCommonSearch return a "~"-separated
' string that is split into fields. The maker code is checked against userdetails, and the D key
' opens the document upload form for the focused client. Option Compare Text makes every string
' comparison here case-insensitive, including the "CO" checks.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    Dim gcMakerId As String
    Dim gcVerifierId As String


#Region "Gridview edit options"

    ''' <summary>
    ''' When gcMakerId is empty the handler returns without setting e.Cancel, so every cell stays
    ''' editable. Otherwise only the CClientcode column is gated: the editor is blocked on rows
    ''' whose NIsVerified is 0 and allowed on any other value.
    ''' </summary>
    Private Sub grVwVerifyClient_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles grVwVerifyClient.ShowingEditor
        If gcMakerId = "" Then
            Exit Sub
        End If
        If grVwVerifyClient.FocusedColumn.FieldName = "CClientcode" Then
            If grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "NIsVerified") = 0 Then
                e.Cancel = True
            Else
                e.Cancel = False

            End If
        End If

    End Sub
#End Region

#Region "frmClient"
    Private Sub rdgrprecordtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rdgrprecordtype.SelectedIndexChanged
        ' Nothing is toggled until an account type has been chosen, whether the value is Nothing
        ' or an empty string.
        If (leAcctType.EditValue Is Nothing) Then
        Else
            If leAcctType.EditValue.ToString() = "" Then
            Else
                ' Index 0 selects the date-range mode: the date pickers are enabled and refresh is
                ' disabled. Any other index does the reverse.
                If rdgrprecordtype.SelectedIndex = 0 Then '  Date
                    Pnldate.Enabled = True
                    ddpfromdt.Enabled = True
                    ddptodt.Enabled = True
                    cmdRefresh.Enabled = False
                Else
                    Pnldate.Enabled = False
                    ddpfromdt.Enabled = False
                    ddptodt.Enabled = False
                    cmdRefresh.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub ddptodt_Validated(sender As Object, e As EventArgs) Handles ddptodt.Validated
        ' Once a verify option is set, leaving the to-date enables refresh and disables save and
        ' exit.
        If gcVerifyoption <> "" Then
            cmdRefresh.Enabled = True
            cmdExit.Enabled = False
            cmdSave.Enabled = False
        End If
    End Sub

    Private Sub repotxtreason_KeyDown(sender As Object, e As KeyEventArgs) Handles repotxtreason.KeyDown
        ' The search form is created whenever the client code column has focus, even if the key is
        ' not F2. It is disposed at the end in both cases.
        If grVwVerifyClient.FocusedColumn.FieldName = "CClientcode" Then
            Dim x As New frmCommonSearch
            Dim lcSearchFields As String = ""

            If e.KeyCode = Keys.F2 Then
                gcsearchString = ""
                lcSearchFields = ""

                lcSearchFields = lcSearchFields + " select CClientcode,CClientname from client"

                With x
                    .pcSearchFormCap = "Search PARTY Name"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcSearchFields
                    .SearchFiledsList = "CClientCode,CClientName"
                    .OrderBy = "order by 1"
                End With
                Dim cResult As DialogResult = x.ShowDialog(Me)

                If Not (x.pcSearchRetString = "") Then
                    ' The first returned field is written to NClientCode and the second to
                    ' CClientcode on the focused row. For example, "101~ABC" sets NClientCode to
                    ' 101 and CClientcode to ABC.
                    Dim arrData As String() = Split(x.pcSearchRetString, "~")

                    grVwVerifyClient.SetRowCellValue(grVwVerifyClient.FocusedRowHandle, "NClientCode", arrData(0))
                    grVwVerifyClient.SetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CClientcode", arrData(1))


                End If

            End If
            x.Dispose()

        End If
    End Sub

    Private Sub ctxtMaker_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtMaker.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim x As New frmCommonSearch
                Dim lcSearchFields As String = ""


                lcSearchFields = ""

                ' Lists distinct employee codes with trimmed user names, but only the code (field
                ' 0) is copied back into the maker box.
                lcSearchFields = lcSearchFields + " select distinct cempcode"
                lcSearchFields = lcSearchFields + " ,ltrim(rtrim(cusername)) cusername"
                lcSearchFields = lcSearchFields + " from userdetails"


                gcsearchString = ""
                With x
                    .pcSearchFormCap = "Search Maker Info"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcSearchFields
                    .SearchFiledsList = "cempcode,cusername"
                    .OrderBy = "order by 1 "
                End With
                x.grvwSearch.OptionsView.ShowAutoFilterRow = True
                Dim cResult As DialogResult = x.ShowDialog(Me)

                If Not (x.pcSearchRetString = "") Then
                    Dim arrData As String() = Split(x.pcSearchRetString, "~")
                    ctxtMaker.Text = arrData(0).Trim

                End If
                x.Dispose()
            End If
        Catch ex As Exception
            ' Any failure while building or showing the lookup is reported through
            ' ShowErrorMessage instead of being raised.
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    Private Sub ctxtMaker_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating
        ' A blank maker code is not checked, so the field may be left empty.
        If ctxtMaker.Text.ToString.Trim() = "" Then Exit Sub
        ' Single quotes are doubled so the typed code cannot end the SQL literal early.
        Dim lsSql As String = "select cEmpCode from userdetails where cempcode='" + ctxtMaker.Text.Trim().Replace("'", "''") + "' "
        ' For the "CO" connection, an extra nmakerid condition is appended. The query is then
        ' encrypted, and it is logged both before and after encryption.
        If gnClntDbCon = "CO" Then
            gcVerifierId = CStr(Rnd())
            lsSql = lsSql & " and nmakerid='" & gcVerifierId & "'"
            Logger.WriteLog(LogCategory.Information, "ctxtMaker_Validating" & lsSql)
            lsSql = CommonCryptoEngine.EncryptSql(lsSql, "ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Information, "ctxtMaker_Validating" & lsSql)
        End If
        Dim loAction As New clsValidate
        Dim gcmakerval As String = ""
        gcmakerval = loAction.GetRecord(lsSql, CInt(gnClntDbCon))
        ' An empty result means no matching maker. The user is told, the text is cleared and focus
        ' is sent back to the box. e.Cancel is never set, so validation itself still succeeds.
        If gcmakerval = "" Then
            Dim ldResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No record found.", Text)
            ctxtMaker.Text = ""
            Dim loSb As Boolean
            loSb = Me.ctxtMaker.Focus
        Else
        End If
    End Sub

    Private Sub grConVerifyClient_KeyDown(sender As Object, e As KeyEventArgs) Handles grConVerifyClient.KeyDown
        ' A new upload form is built on every key press in the grid. It is shown only for the D
        ' key when gcBusTypeId is "CO". It is pre-filled with the focused row's client code and
        ' name and the chosen account type, and left open.
        Dim loacctHolder As New frmUploadDocuments
        With loacctHolder
            If gcBusTypeId = "CO" Then
                If e.KeyCode = Keys.D Then
                    Dim lcClntCode As String = ""
                    Dim lcClntname As String = ""

                    lcClntCode = Convert.ToString(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CClientCode")).Trim()
                    lcClntname = Convert.ToString(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CClientname")).Trim()

                    .ctxtClientCode.Text = lcClntCode
                    .ctxtClientName.Text = lcClntname
                    .leActype.Text = leAcctType.Text
                    .leActype.EditValue = leAcctType.EditValue
                    .FillGridDetails()
                    .Show()
                    Exit Sub
                End If
            End If
            ' Every other key, or any other business type, closes and disposes the unused form.
            .Close()
            .Dispose()
        End With
    End Sub

#End Region

End Class
