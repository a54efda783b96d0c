' Loads three lookup editors the first time each one's window handle is created, unless the access
' check reports NO_ACCESS. Query text is built, encrypted when checking is active, and passed to
' the data connection. The result's default view becomes the editor's list, shown by RECORDDESC.
Option Compare Text
Imports CCMService.Common

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leFatcaSHDataSource_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHDataSource.HandleCreated, leFatcaTHDataSource.HandleCreated, leFatcaDataSource.HandleCreated
        If UserControlTools.chckCOR = "NO_ACCESS" Then
            Exit Sub
        End If
        Dim radText As String = ""
        Dim temprad As String = ""
        Try
            ' sender is Object, so Properties is bound late, at run time.
            With sender
                ' Only an editor without a data source is loaded, so a re-created handle does not
                ' query again.
                If .Properties.DataSource Is Nothing Then
                    radText += "Flase"
                    ' With chckActive 1, a new random value goes into chckrad and the text;
                    ' otherwise the text is sent unencrypted.
                    If UserControlTools.chckActive = 1 Then
                        UserControlTools.chckrad = CStr(Rnd())
                        radText = radText + "{RndVal=" + UserControlTools.chckrad
                        Logger.WriteLog(LogCategory.General, "check __" + radText)
                        radText = CommonCryptoEngine.EncryptSql(radText, "SQL_KEY_PLACEHOLDER")
                    End If
                    .Properties.DataSource = cDataConnection.GetDataTable(radText, UserControlTools.cobjWCpUserParams, UserControlTools.clsSecStream, UserControlTools.arrParam(0), temprad, UserControlTools.chckActive).DefaultView
                    .Properties.PopulateColumns = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.AddNewValue = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    With .Properties.Columns
                        .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RECORDDESC", 8, "description"))
                    End With
                    .Properties.DisplayMember = "RECORDDESC"
                    ' Display and value both use RECORDDESC, so the selected value is the
                    ' description text.
                    .Properties.ValueMember = "RECORDDESC"
                End If
            End With
        Catch ex As Exception
            UserControlTools.LogError(ex, Nothing)
        End Try
    End Sub

End Class
