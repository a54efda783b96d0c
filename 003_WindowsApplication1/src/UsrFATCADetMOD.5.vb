' Fills the FATCA source-of-wealth and tax-exemption-code dropdowns with their choices when each
' dropdown is first created. Two handlers cover six dropdowns, three each. Each handler reads its
' choices from the lookupdata table, filtered by its own dataelement value, through clientservice.
' When sqlEncryptMode is "Y", the query is encrypted before it is sent. The handlers share the
' module's connection state (serviceAddress, sessionId, databaseNames) and the randomToken field.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when each of the three source-of-wealth editors gets its window handle, so loading
    ''' waits until the control is first created.
    ''' </summary>
    Private Sub leFatcaSourceWealth_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHSourceWealth.HandleCreated, leFatcaTHSourceWealth.HandleCreated, leFatcaSourceWealth.HandleCreated
        ' In Aditional mode the handler returns at once and the editors are left without a list.
        If (currentAppMode = AppMode.Aditional) Then
            Return
        End If
        Dim sSQL As String = ""
        Dim sError As String = ""
        Try
            ' sender is typed Object, so these members are resolved at run time. A sender without
            ' them throws, and the Catch passes that exception to HandleException.
            With sender
                ' Loading happens only once per control. If the handle is created again,
                ' DataSource is already set, so no second query runs and no duplicate columns are
                ' added.
                If .Properties.DataSource Is Nothing Then
                    sSQL = "select codevalue,shortdesccode,longdesccode,dataelement"
                    sSQL &= " from lookupdata where dataelement = 'fatcasourcewealth'"
                    If sqlEncryptMode = "Y" Then
                        randomToken = CStr(Rnd())
                        ' Text after "--" is a SQL comment, so the token changes the query text
                        ' without changing the rows returned.
                        sSQL = sSQL & " --" & randomToken
                        Logger.WriteLog(LogCategory.Debug, "sSQL:" & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, "ENCRYPTION_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Debug, "sSQL-E:" & sSQL)
                    End If
                    ' The query returns four columns, but only shortdesccode and codevalue are
                    ' shown in the editor.
                    .Properties.DataSource = clientservice.ExecuteQueryXML(sSQL, serviceAddress, sessionId, databaseNames(0), sError, sqlEncryptMode).DefaultView
                    .Properties.popuponly = False
                    .Properties.searchmode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.showdropdown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("shortdesccode", 8, "Description"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codevalue", 8, "codevalue"))
                    .Properties.DisplayMember = "shortdesccode"
                    .Properties.ValueMember = "codevalue"
                    ' Users see and search by shortdesccode, while codevalue is the value the
                    ' editor holds and stays hidden in the popup.
                    .Properties.Columns("codevalue").visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the source-of-wealth handler, filtered on 'fatcataxexemptc' instead. A change
    ''' to one handler's editor setup must be copied to the other to keep them alike.
    ''' </summary>
    Private Sub leFatcaTaxexemptcode_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHTaxexemptcode.HandleCreated, leFatcaTHTaxexemptcode.HandleCreated, leFatcaTaxexemptcode.HandleCreated
        If (currentAppMode = AppMode.Aditional) Then
            Return
        End If
        Dim sSQL As String = ""
        Dim sError As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    sSQL = "select codevalue,shortdesccode,longdesccode,dataelement"
                    sSQL &= " from lookupdata where dataelement = 'fatcataxexemptc'"
                    If sqlEncryptMode = "Y" Then
                        randomToken = CStr(Rnd())
                        sSQL = sSQL & " --" & randomToken
                        Logger.WriteLog(LogCategory.Debug, "sSQL:" & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, "ENCRYPTION_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Debug, "sSQL-E:" & sSQL)
                    End If
                    .Properties.DataSource = clientservice.ExecuteQueryXML(sSQL, serviceAddress, sessionId, databaseNames(0), sError, sqlEncryptMode).DefaultView
                    .Properties.popuponly = False
                    .Properties.searchmode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.showdropdown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("shortdesccode", 8, "Description"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("codevalue", 8, "codevalue"))
                    .Properties.DisplayMember = "shortdesccode"
                    .Properties.ValueMember = "codevalue"
                    .Properties.Columns("codevalue").visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
