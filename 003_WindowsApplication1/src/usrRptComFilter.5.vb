' Three matching sets of handlers let the user choose account types, branches and clients either
' by editing a grid column or by typing codes into a free-text box. Using one input disables the
' other: a grid click or cell edit disables the text box, and typing in the box makes the grid
' column read-only. When a box is validated, its text is split on ";" and each term is checked
' against the database through clsData.fc_GetDataTable. Each matched term adds a LIKE fragment to
' that box's filter string (psFilCon, psFilBnk or psFilCom) and marks its tab with an image. pdTb,
' pcResult and psHdr are shared by all three validations.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Result table of the latest lookup; it is replaced for each term, so it only reflects the
    ''' last query run by any of the three handlers.
    ''' </summary>
    Dim pdTb As DataTable
    ''' <summary>
    ''' Set to a string-table text whenever a typed term has no match, in all three Validating
    ''' handlers.
    ''' </summary>
    Dim psHdr As String
    ''' <summary>
    ''' Account-type filter built from the text box, one fragment per matched term; it is emptied at
    ''' the start of every validation.
    ''' </summary>
    Dim psFilCon As String
    Dim psFilBnk As String
    Dim psFilCom As String
    ''' <summary>
    ''' Passed to fc_GetDataTable and read afterwards: its first two characters are compared as a
    ''' status code, and the text from index 3 on is shown as a message.
    ''' </summary>
    Dim pcResult As String

    ''' <summary>
    ''' While the grid column is editable, clicking the grid disables the text box, so only one way
    ''' of choosing account types stays in use.
    ''' </summary>
    Private Sub grVwAccType_Click(sender As Object, e As EventArgs) Handles grVwAccType.Click
        If grVwAccType.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit Then
            If ctxtAcOther.Enabled Then
                ctxtAcOther.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same as the click handler when a cell edit is committed; the lone Case Else always
    ''' runs its body.
    ''' </summary>
    Private Sub grVwAccType_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles grVwAccType.ValidatingEditor
        Try
            If ctxtAcOther.Enabled Then
                Select Case True
                Case Else
                   ctxtAcOther.Enabled = False
                End Select
            End If
        Catch ex As Exception
            fc_ErrorMsg(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' This is the other direction: typing while the box is enabled and the column editable makes
    ''' the column read-only, so whichever input is used first wins.
    ''' </summary>
    Private Sub ctxtAcOther_TextChanged(sender As Object, e As EventArgs) Handles ctxtAcOther.TextChanged
        Dim lnII As Integer = 0
        Try
            If ctxtAcOther.Enabled And grVwAccType.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit Then
                Select Case True
                Case Else
                    grVwAccType.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit = False
                End Select
            End If
        Catch ex As Exception
            fc_ErrorMsg(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Each key is passed to CustomValidationRule together with the box's Tag; a rejected key is
    ''' replaced by ChrW(0), which WinForms drops, so it never reaches the box.
    ''' </summary>
    Private Sub ctxtAcOther_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtAcOther.KeyPress
        Dim cVld As New clsValidate.CustomValidationRule
        If cVld.Validate(ctxtAcOther, e.KeyChar, ctxtAcOther.Properties.Tag, StringTable.GetString(3639950), False) = False Then
            e.KeyChar = ChrW(0)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Checks every typed account code against the database and rebuilds psFilCon from the codes
    ''' that match.
    ''' </summary>
    Private Sub ctxtAcOther_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtAcOther.Validating
        Dim szParam As String = ""
        Dim psSql As String
        Dim parrData() As String
        Dim I As Long
        Try
            ' The filter is cleared before the early exits, so an empty box or print mode leaves
            ' no filter from an earlier entry.
            psFilCon = ""
            ' Under Option Compare Text this comparison ignores case, so "print" exits too.
            If pcResultData = "PRINT" Then Exit Sub

            If ctxtAcOther.Text.Trim = "" Then Exit Sub
            ' Only the whole text is trimmed: "A1; B2" gives the terms "A1" and " B2", and the
            ' second keeps its leading space.
            parrData = Split(ctxtAcOther.Text.Trim, ";")

            ' The tab image is removed here and set again only after a term matches.
            TabAcType.Image = Nothing
            For I = 0 To parrData.Count - 1
                ' Single quotes are doubled, so O'K becomes O''K and stays inside the LIKE
                ' literal; the query looks for codes that contain the term.
                psSql = " AND AH.CODE LIKE '%" & parrData(I).Replace("'", "''") & "%' "
                pdTb = New DataTable
                ' With ImpType "2", a random hash key is appended and the statement is logged,
                ' encrypted with CommonCryptoEngine, then logged again.
                If oSist.ImpType = "2" Then
                    oSist.m_HashKey = Rnd
                    psSql = psSql & " AND SH.HASHVAL LIKE '%" & oSist.m_HashKey
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) & psSql)
                    psSql = CommonCryptoEngine.EncryptSql(psSql, StringTable.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) & psSql)
                End If
                pdTb = clsData.fc_GetDataTable(psSql, oSist.OraUser, oSist.Server, oSist.arrConn(0), pcResult, oSist.ImpType)

                ' A status string shorter than two characters makes Substring throw; the Catch
                ' below reports that through fc_ErrorMsg.
                If pcResult.Substring(0, 2) <> StringTable.GetString(2104) Then
                    ' This one status code is handled like an empty result: message, filter reset,
                    ' and validation cancelled.
                    If pcResult.Substring(0, 2) = StringTable.GetString(70285) Then
                        XtraMessageBox.Show(Me, StringTable.GetString(3640223) & parrData(I), StringTable.GetString(186748), MessageBoxButtons.OK)
                        psFilCon = ""
                        psHdr = StringTable.GetString(1872409)
                        e.Cancel = True
                        Exit Sub
                    Else
                        Dim dsResult As DialogResult
                        dsResult = XtraMessageBox.Show(Me, pcResult.Substring(3), StringTable.GetString(186748), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If
                ' One unmatched term discards the whole filter, even if earlier terms matched, and
                ' cancelling keeps focus in the box.
                If pdTb.Rows.Count = 0 Then
                    XtraMessageBox.Show(Me, StringTable.GetString(3640223) & parrData(I), StringTable.GetString(186748), MessageBoxButtons.OK)
                    psFilCon = ""
                    psHdr = StringTable.GetString(1872409)
                    e.Cancel = True
                    Exit Sub
                End If
                ' The fragments are added in the order the terms were typed, so "A1;B2" with both
                ' matching yields two fragments.
                psFilCon = psFilCon & StringTable.GetString(3640258) & parrData(I).Replace("'", "''") & "%' "
                TabAcType.Image = My.Resources.LD_ADD_TAB
            Next
            ' Refreshes the tab so the image change shows immediately.
            TabAcType.Refresh()
        Catch ex1 As Exception
            fc_ErrorMsg(ex1, Me)
        End Try
    End Sub


    ''' <summary>
    ''' The branch handlers follow the same rules as the account-type ones, using ctxtBranchOther
    ''' and grVwBranch.
    ''' </summary>
    Private Sub grVwBranch_Click(sender As Object, e As EventArgs) Handles grVwBranch.Click
        If grVwBranch.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit Then
            If ctxtBranchOther.Enabled Then
                ctxtBranchOther.Enabled = False
            End If
        End If
    End Sub
    Private Sub grVwBranch_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles grVwBranch.ValidatingEditor
        Try
            If ctxtBranchOther.Enabled Then
                Select Case True
                Case Else
                    ctxtBranchOther.Enabled = False
                End Select
            End If
        Catch ex As Exception
            fc_ErrorMsg(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the branch grid column read-only once typing starts in the enabled box.
    ''' </summary>
    Private Sub ctxtBranchOther_TextChanged(sender As Object, e As EventArgs) Handles ctxtBranchOther.TextChanged
        Try
            If ctxtBranchOther.Enabled And grVwBranch.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit Then
                Select Case True
                Case Else
                    grVwBranch.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit = False
                End Select
            End If
        Catch ex As Exception
            fc_ErrorMsg(ex, Me)
        End Try
    End Sub
    Private Sub ctxtBranchOther_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtBranchOther.KeyPress
        Dim cVld As New clsValidate.CustomValidationRule
        If cVld.Validate(ctxtBranchOther, e.KeyChar, ctxtBranchOther.Properties.Tag, StringTable.GetString(3639950), False) = False Then
            e.KeyChar = ChrW(0)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Unlike the account-type check, every non-success status here just shows its message and
    ''' leaves without cancelling; no status is treated as an empty result.
    ''' </summary>
    Private Sub ctxtBranchOther_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBranchOther.Validating
        Dim szParam As String = ""
        Dim psSql As String
        Dim parrData() As String
        Dim I As Long
        Try
            psFilBnk = ""
            If pcResultData = "PRINT" Then Exit Sub

            If ctxtBranchOther.Text.Trim = "" Then Exit Sub
            parrData = Split(ctxtBranchOther.Text.Trim, ";")

            TabBranch.Image = Nothing
            For I = 0 To parrData.Count - 1
                ' The query prefix comes from the string table; the escaped term and "%' " are
                ' appended to it.
                psSql = StringTable.GetString(3640327) & parrData(I).Replace("'", "''") & "%' "
                pdTb = New DataTable
                If oSist.ImpType = "2" Then
                    oSist.m_HashKey = Rnd
                    psSql = psSql & " AND SH.HASHVAL LIKE '%" & oSist.m_HashKey
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) & psSql)
                    psSql = CommonCryptoEngine.EncryptSql(psSql, StringTable.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) & psSql)
                End If
                pdTb = clsData.fc_GetDataTable(psSql, oSist.OraUser, oSist.Server, oSist.arrConn(0), pcResult, oSist.ImpType)

                If pcResult.Substring(0, 2) <> StringTable.GetString(2104) Then
                    Dim dsResult As DialogResult
                    dsResult = XtraMessageBox.Show(Me, pcResult.Substring(3), StringTable.GetString(186748), MessageBoxButtons.OK)
                    Exit Sub
                End If


                ' An empty result clears psFilBnk, sets psHdr and keeps focus in the box.
                If pdTb.Rows.Count = 0 Then
                    XtraMessageBox.Show(Me, StringTable.GetString(3640575) & parrData(I), StringTable.GetString(186748), MessageBoxButtons.OK)
                    psFilBnk = ""
                    psHdr = StringTable.GetString(1872409)
                    e.Cancel = True
                    Exit Sub
                End If
                ' Each matched branch term adds one fragment to psFilBnk.
                psFilBnk = psFilBnk & StringTable.GetString(3640630) & parrData(I).Replace("'", "''") & "%' "
                TabBranch.Image = My.Resources.LD_ADD_TAB

            Next
            TabBranch.Refresh()
        Catch ex1 As Exception
            fc_ErrorMsg(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The client handlers follow the same rules for ctxtClient and grVwClient.
    ''' </summary>
    Private Sub grVwClient_Click(sender As Object, e As EventArgs) Handles grVwClient.Click
        If grVwClient.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit Then
            If ctxtClient.Enabled Then
                ctxtClient.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has no Try block, unlike the other two ValidatingEditor handlers; disabling the box is all
    ''' it does.
    ''' </summary>
    Private Sub grVwClient_ValidatingEditor(sender As Object, e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles grVwClient.ValidatingEditor
        If ctxtClient.Enabled Then
            Select Case True
            Case Else
                ctxtClient.Enabled = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Locks the client grid column once typing starts in the enabled box.
    ''' </summary>
    Private Sub ctxtClient_TextChanged(sender As Object, e As EventArgs) Handles ctxtClient.TextChanged
        Try
            If ctxtClient.Enabled And grVwClient.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit Then
                Select Case True
                Case Else
                    grVwClient.Columns(StringTable.GetString(1213572)).OptionsColumn.AllowEdit = False
                End Select
            End If
        Catch ex As Exception
            fc_ErrorMsg(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Trimming is only used to decide whether the box is empty; the split uses the raw text, so
    ''' "A;B " gives the term "B " with its trailing space.
    ''' </summary>
    Private Sub ctxtClient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtClient.Validating
        Dim szParam As String = ""
        Dim psSql As String
        Dim parrData() As String
        Dim I As Long
        Try
            psFilCom = ""
            If pcResultData = "PRINT" Then Exit Sub

            If ctxtClient.Text.Trim = "" Then Exit Sub
            TabClient.Image = Nothing
            parrData = Split(ctxtClient.Text, ";")
            For I = 0 To parrData.Count - 1
                psSql = StringTable.GetString(3640709) & parrData(I).Replace("'", "''") & "%' "
                pdTb = New DataTable
                If oSist.ImpType = "2" Then
                    oSist.m_HashKey = Rnd
                    psSql = psSql & " AND SH.HASHVAL LIKE '%" & oSist.m_HashKey
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) & psSql)
                    psSql = CommonCryptoEngine.EncryptSql(psSql, StringTable.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) & psSql)
                End If
                pdTb = clsData.fc_GetDataTable(psSql, oSist.OraUser, oSist.Server, oSist.arrConn(0), pcResult, oSist.ImpType)

                ' Any non-success status shows its message and exits without cancelling, the same
                ' as the branch check.
                If pcResult.Substring(0, 2) <> StringTable.GetString(2104) Then
                    Dim dsResult As DialogResult
                    dsResult = XtraMessageBox.Show(Me, pcResult.Substring(3), StringTable.GetString(186748), MessageBoxButtons.OK)
                    Exit Sub
                End If


                ' One unmatched client term empties psFilCom and keeps focus in the box.
                If pdTb.Rows.Count = 0 Then
                    Dim dsResult As DialogResult = XtraMessageBox.Show(Me, StringTable.GetString(3640911) & parrData(I), StringTable.GetString(186748), MessageBoxButtons.OK)
                    psFilCom = ""
                    psHdr = StringTable.GetString(1872409)
                    e.Cancel = True
                    Exit Sub
                End If
                ' Each matched client term adds one fragment to psFilCom, in the order typed.
                psFilCom = psFilCom & StringTable.GetString(3640952) & parrData(I).Replace("'", "''") & "%' "
                TabClient.Image = My.Resources.LD_ADD_TAB
            Next
            TabClient.Refresh()
        Catch ex1 As Exception
            fc_ErrorMsg(ex1, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The same key filter and rule string are used as for the other two boxes.
    ''' </summary>
    Private Sub ctxtClient_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtClient.KeyPress
        Dim cVld As New clsValidate.CustomValidationRule
        If cVld.Validate(ctxtClient, e.KeyChar, ctxtClient.Properties.Tag, StringTable.GetString(3639950), False) = False Then
            e.KeyChar = ChrW(0)
            Exit Sub
        End If
    End Sub

End Class
