' Fills three lookup editors with data on first use and checks proof-reference input on a group of
' validated controls. Each HandleCreated handler builds a query string from the string table. When
' GlobalVariables.IsEncryption is 1, it appends a fresh random key, logs the query and encrypts it
' before passing it to DataLayer.FetchInCombo, then binds the result as a single-column list. The
' Validated handler branches on a property of whichever control fired. It adjusts the reference
' field's length limit and rejects short or single-character references, depending on the selected
' proof and on GlobalVariables.ScreenValues(16).
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leshkraipvflag_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        leshkraipvflag.HandleCreated
        Dim ErrMsg1 As String = ""
        Dim Parameter As String = ""
        Try
            ' Only the first handle creation loads data; a recreated handle keeps the bound list.
            ' If the fetch throws before the assignment, DataSource stays Nothing, so the next
            ' handle creation tries again.
            If leshkraipvflag.Properties.DataSource Is Nothing Then
                ErrMsg1 = StringTable.GetString(1486214)
                If GlobalVariables.IsEncryption = 1 Then
                    ' Rnd returns a Single in [0, 1). It is stored in the shared
                    ' GlobalVariables.RandomKey, so each handler overwrites the key left by the
                    ' one before it.
                    GlobalVariables.RandomKey = Rnd()
                    ErrMsg1 = ErrMsg1 + StringTable.GetString(38018) + GlobalVariables.RandomKey
                    Logger.WriteLog(LogCategory.Debugging, StringTable.GetString(38023) + ErrMsg1)
                    ' The log line above records the query with its key in plain form; only the
                    ' string sent to FetchInCombo is encrypted.
                    ErrMsg1 = CommonCryptoEngine.EncryptSql(ErrMsg1, StringTable.GetString(38056))
                End If
                With leshkraipvflag
                    ' Parameter is still empty here, and the IsEncryption flag tells the data
                    ' layer whether the query text is encrypted.
                    .Properties.DataSource = DataLayer.FetchInCombo(ErrMsg1, GlobalVariables.UserCode, GlobalVariables.HopCode, GlobalVariables.UserColumns(0), Parameter, GlobalVariables.IsEncryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With ShowDropDown set to Never, typing auto-completes without opening the
                    ' popup, and Space is the key that closes it.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' There is one column of width 20, and the same field serves as both display
                    ' and value member, so the stored value equals the shown text.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringTable.GetString(1486394), 20, StringTable.GetString(34742)))
                    .Properties.DisplayMember = StringTable.GetString(1486394)
                    .Properties.ValueMember = StringTable.GetString(1486394)
                End With
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed, leaving the editor usable but possibly empty.
            GlobalVariables.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapanexemp_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        leshkrapanexemp.HandleCreated
        Dim ErrMsg1 As String = ""
        Dim Parameter As String = ""
        Try
            If leshkrapanexemp.Properties.DataSource Is Nothing Then
                ErrMsg1 = StringTable.GetString(1486421)
                If GlobalVariables.IsEncryption = 1 Then
                    GlobalVariables.RandomKey = Rnd()
                    ErrMsg1 = ErrMsg1 + StringTable.GetString(38018) + GlobalVariables.RandomKey
                    Logger.WriteLog(LogCategory.Debugging, StringTable.GetString(38023) + ErrMsg1)
                    ErrMsg1 = CommonCryptoEngine.EncryptSql(ErrMsg1, StringTable.GetString(38056))
                End If
                With leshkrapanexemp
                    .Properties.DataSource = DataLayer.FetchInCombo(ErrMsg1, GlobalVariables.UserCode, GlobalVariables.HopCode, GlobalVariables.UserColumns(0), Parameter, GlobalVariables.IsEncryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim idxCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringTable.GetString(1486601), 20, StringTable.GetString(34742)))
                    .Properties.DisplayMember = StringTable.GetString(1486601)
                    .Properties.ValueMember = StringTable.GetString(1486601)
                End With
            End If
        Catch ex As Exception
            GlobalVariables.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub leshkrapanattached_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        leshkrapanattached.HandleCreated
        Dim ErrMsg1 As String = ""
        Dim Parameter As String = ""
        Try
            If leshkrapanattached.Properties.DataSource Is Nothing Then
                ErrMsg1 = StringTable.GetString(1486628)
                If GlobalVariables.IsEncryption = 1 Then
                    GlobalVariables.RandomKey = Rnd()
                    ErrMsg1 = ErrMsg1 + StringTable.GetString(38018) + GlobalVariables.RandomKey
                    Logger.WriteLog(LogCategory.Debugging, StringTable.GetString(38023) + ErrMsg1)
                    ErrMsg1 = CommonCryptoEngine.EncryptSql(ErrMsg1, StringTable.GetString(38056))
                End If
                With leshkrapanattached
                    .Properties.DataSource = DataLayer.FetchInCombo(ErrMsg1, GlobalVariables.UserCode, GlobalVariables.HopCode, GlobalVariables.UserColumns(0), Parameter, GlobalVariables.IsEncryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(StringTable.GetString(1486824), 20, StringTable.GetString(34742)))
                    .Properties.DisplayMember = StringTable.GetString(1486824)
                    .Properties.ValueMember = StringTable.GetString(1486824)
                End With
            End If
        Catch ex As Exception
            GlobalVariables.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhkraPFRAddproof_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ctxtfhkraPFRrefid.Validated, lefhkrapfrstate.Validated, lefhkraPFRAddproof.Validated, ddpfhkrapfrproofdt.Validated
        Try
            ' With no active record loaded, validation is skipped entirely.
            If GlobalVariables.ActiveRecord.RecordId = "" Then Exit Sub
            ' The sender's property is read by name, so one handler can serve all four controls.
            ' Under Option Compare Text, these equality checks ignore case.
            If CallByName(sender, StringTable.GetString(71271), CallType.Get) = StringTable.GetString(1402804) Then
                ResetPfrReference()
            End If
            ' This runs for every sender, after the optional reset and before the branch-specific
            ' checks.
            Xtrafhkraiinpropctr()
            If CallByName(sender, StringTable.GetString(71271), CallType.Get) = StringTable.GetString(1402714) Then
                If lefhkraPFRAddproof.Text.ToString.Trim = StringTable.GetString(1486859) Then
                    ' Both branches set the same Tag; only MaxLength differs, 12 for the matching
                    ' proof type and 100 otherwise.
                    Me.ctxtfhkraPFRrefid.Properties.Tag = StringTable.GetString(1446697)
                    Me.ctxtfhkraPFRrefid.Properties.MaxLength = 12
                Else
                    Me.ctxtfhkraPFRrefid.Properties.Tag = StringTable.GetString(1446697)
                    Me.ctxtfhkraPFRrefid.Properties.MaxLength = 100
                End If
            ElseIf CallByName(sender, StringTable.GetString(71271), CallType.Get) = StringTable.GetString(1402760) Then
                If lefhkraPFRAddproof.Text.ToString.Trim = StringTable.GetString(1486859) Then
                    ' InStr returns the 1-based position of the match, or 0 when it is absent, and
                    ' CompareMethod.Text makes the search case-insensitive.
                    Dim i As Integer = InStr(CStr(CallByName(sender, StringTable.GetString(67369), CallType.Get)), StringTable.GetString(5403), CompareMethod.Text)
                    If i > 0 Then
                        Dim cMsg1 = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(1485261), StringTable.GetString(1485318))
                        ' The named method is invoked on the sender and the handler stops, so the
                        ' later length and repetition checks do not run for this entry.
                        CallByName(sender, StringTable.GetString(1366508), CallType.Method)
                        Exit Sub
                    End If
                    ' The minimum-length rule applies only when ScreenValues(16) is none of these
                    ' three values.
                    If GlobalVariables.ScreenValues(16) <> StringTable.GetString(1389142) And GlobalVariables.ScreenValues(16) <> StringTable.GetString(1486886) And GlobalVariables.ScreenValues(16) <> StringTable.GetString(970840) Then
                        ' Two nested by-name reads fetch a value whose text must be at least 12
                        ' characters. An 11-character value shows the message and returns.
                        If CallByName(CallByName(sender, StringTable.GetString(67369), CallType.Get), StringTable.GetString(1366179), CallType.Get).ToString().Length < 12 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(1485377), StringTable.GetString(1485436))
                            CallByName(sender, StringTable.GetString(1366508), CallType.Method)
                            Exit Sub
                        End If
                    End If
                    If GlobalVariables.ScreenValues(16) = StringTable.GetString(1186813) Then
                        ' The length test comes first so Substring(0, 1) never runs on empty text.
                        ' Removing every copy of the first character leaves nothing for inputs
                        ' such as "AAAA" or "   ", so references made of a single repeated
                        ' character are rejected.
                        If ctxtfhkraPFRrefid.Text.Length = 0 OrElse Replace(ctxtfhkraPFRrefid.Text, ctxtfhkraPFRrefid.Text.Substring(0, 1), "").Trim.Length = 0 Then
                            Dim cMsg4 = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(1485495), StringTable.GetString(1485436))
                            ' Focus returns to the reference box instead of the sender, because
                            ' that field holds the rejected text.
                            ctxtfhkraPFRrefid.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure during validation is logged rather than raised, so the control loses
            ' focus normally.
            GlobalVariables.LogError(ex, Nothing)
        End Try
    End Sub
End Class
