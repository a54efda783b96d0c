' Fills lookup editors with a single CODE column the first time their window handle is created. On
' Oracle, a random value is appended to the query and stored in CommonConnection.myRNd, and the
' query is encrypted before the fetch. A validation handler sends focus back to a text box whose
' trimmed, non-blank text has the wrong length. Three hover handlers show each category editor's
' trimmed text as a tooltip through the shared tTip field. Option Compare Text makes the "ORACLE"
' comparison case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared by the three hover handlers, so it must be assigned before any hover fires, or
    ''' SetToolTip raises NullReferenceException.
    ''' </summary>
    Private tTip As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' One handler serves both state editors; sender is Object, so its members are late-bound. The
    ''' DataSource check means setup runs once per editor, so a recreated handle does not add the
    ''' CODE column twice.
    ''' </summary>
    Private Sub lensdlstate_HandleCreated(sender As Object, e As EventArgs) Handles lensdlstate.HandleCreated, lensdlforeignstate.HandleCreated
        Dim QryType As String = ""
        Dim ErrorMessage As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    QryType += ""
                    If CommonConnection.DataBaseType = "ORACLE" Then
                        ' Rnd yields a Single in [0, 1); its text is appended to the query and
                        ' kept on the shared CommonConnection.myRNd.
                        CommonConnection.myRNd = CStr(Rnd())
                        QryType = QryType & "" & CommonConnection.myRNd
                        Logger.WriteLog(LogCategory.DataAccess, "Decrypted Query .  " & QryType)
                        QryType = CommonCryptoEngine.EncryptSql(QryType, "ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.DataAccess, "Encrypted Query .  " & QryType)
                    End If
                    ' ErrorMessage is filled by the call but never checked here; only exceptions
                    ' reach HandleException, which is given no owner.
                    .Properties.DataSource = DBFunctions.GetDataTable(QryType, CommonConnection.ConnectionString, CommonConnection.ProviderName, CommonConnection.DataSourceNames(0), ErrorMessage, CommonConnection.DataBaseType).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 40, "CODE"))
                    .Properties.ValueMember = "CODE"
                    .Properties.DisplayMember = "CODE"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CommonConnection.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Blank text passes; otherwise a trimmed length of 14 or 16 shows the message and returns
    ''' focus.
    ''' </summary>
    Private Sub ctxtnsdlgstnumber_Validated(sender As Object, e As EventArgs) Handles ctxtnsdlgstnumber.Validated
        If sender.Text.Trim <> "" Then
            ' The trimmed length must be exactly fifteen.
            If sender.Text.Trim.Length <> 15 Then
                XtraMessageBox.Show("Sucessfully Updated", "Update Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                sender.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same one-time loading sequence as the state editors, applied to the service branch editor.
    ''' </summary>
    Private Sub lensdlservicebranch_HandleCreated(sender As Object, e As EventArgs) Handles lensdlservicebranch.HandleCreated
        Dim QryType As String = ""
        Dim ErrorMessage As String = ""

        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    QryType += ""
                    If CommonConnection.DataBaseType = "ORACLE" Then
                        CommonConnection.myRNd = CStr(Rnd())
                        QryType = QryType & "" & CommonConnection.myRNd
                        Logger.WriteLog(LogCategory.DataAccess, "Decrypted Query .  " & QryType)
                        QryType = CommonCryptoEngine.EncryptSql(QryType, "ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.DataAccess, "Encrypted Query .  " & QryType)
                    End If
                    .Properties.DataSource = DBFunctions.GetDataTable(QryType, CommonConnection.ConnectionString, CommonConnection.ProviderName, CommonConnection.DataSourceNames(0), ErrorMessage, CommonConnection.DataBaseType).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 40, "CODE"))
                    .Properties.ValueMember = "CODE"
                    .Properties.DisplayMember = "CODE"
                    .Properties.ShowHeader = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CommonConnection.HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub lensdlcategorytype_MouseHover(sender As Object, e As EventArgs) Handles lensdlcategorytype.MouseHover
        ' The tooltip is reset on every hover, so it follows the current text, trimmed of padding.
        Me.tTip.SetToolTip(Me.lensdlcategorytype, Me.lensdlcategorytype.Text.ToString.Trim)
    End Sub

    Private Sub lensdlcategorysubtype_MouseHover(sender As Object, e As EventArgs) Handles lensdlcategorysubtype.MouseHover
        Me.tTip.SetToolTip(Me.lensdlcategorysubtype, Me.lensdlcategorysubtype.Text.ToString.Trim)
    End Sub

    Private Sub lensdlcategory_MouseHover(sender As Object, e As EventArgs) Handles lensdlcategory.MouseHover
        Me.tTip.SetToolTip(Me.lensdlcategory, Me.lensdlcategory.Text.ToString.Trim)
    End Sub
End Class
