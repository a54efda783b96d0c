' Fills the customer status lookup with rows from cdsl_cust_status and passes its text changes on
' to the sub-status lookup. The query is built, optionally encrypted, and bound once, when the
' control's handle is created.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lecdslcuststatus_HandleCreated(sender As Object, e As EventArgs) Handles lecdslcuststatus.HandleCreated
        Dim strQuery As String = ""
        Dim strErr As String = ""
        Try
            With lecdslcuststatus
                ' An empty product text leaves the lookup unbound and exits before any query runs.
                If ntxtcdslproduct.Text.ToString = "" Then
                    Exit Sub
                End If


                ' Binding happens only while no data source exists, so later handle creations keep
                ' the first result.
                If .Properties.DataSource Is Nothing Then
                    strQuery = "select a_status_id,a_status_name from cdsl_cust_status "
                    strQuery = strQuery & " where a_status_id =6"
                    strQuery = strQuery & " order by a_status_name asc"
                    ' When gEncryptSql is 1, the random value is appended and the query is logged
                    ' before it is encrypted.
                    If CDbl(modGlobal.gEncryptSql) = 1 Then
                        modGlobal.gRandomValue = CStr(Rnd())
                        strQuery = strQuery & "" & modGlobal.gRandomValue
                        Logger.WriteLog(LogCategory.Database, "" & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = clsOrcl.fill_resultset(strQuery, modGlobal.gConnectionString, modGlobal.gSchemaName, modGlobal.gDbServers(0), strErr, modGlobal.gEncryptSql).DefaultView
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' Columns are added only when none exist, so the existing layout is not
                    ' duplicated.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("a_status_name", 10, "Name"))
                        .Properties.Columns.Add(New LookUpColumnInfo("a_status_id", 10, "Code"))
                    End If
                    ' The id stays hidden and serves as the value, while the name is what the user
                    ' sees.
                    .Properties.Columns("a_status_id").Visible = False
                    .Properties.DisplayMember = "a_status_name"
                    .Properties.ValueMember = "a_status_id"
                    .ItemIndex = 0


                End If
            End With
        Catch ex As Exception
            modGlobal.HandleError(ex, Nothing)
        End Try
    End Sub


    Private Sub lecdslcuststatus_TextChanged(sender As Object, e As EventArgs) Handles lecdslcuststatus.TextChanged
        Try
            ' Each text change reruns the sub-status lookup's handle-created handler, using this
            ' control's sender and arguments.
            lecdslcustsubstatus_HandleCreated(sender, e)
        Catch ex As Exception
            modGlobal.HandleError(ex, Nothing)
        End Try
    End Sub

End Class
