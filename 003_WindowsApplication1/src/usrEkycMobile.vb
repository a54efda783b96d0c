' A user control whose lookup editor loads its list the first time its window handle is created,
' building the query through m_clsRekycdetails and running it on the shared connection and
' transaction held in VariableStatic.
Imports TORVEDOR.clsRekycdetails
Imports TORVEDOR.Ekyc_Reapplydetails
Imports CCMService.Entity.M_Family

Public Class usrEkycMobile
    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails
    Private Sub leMobilelfamily_HandleCreated(sender As Object, e As EventArgs) Handles leMobilelfamily.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try

            With leMobilelfamily
                ' Guarding on DataSource stops a recreated handle from re-querying and adding a
                ' second RELATION column.
                If .Properties.DataSource Is Nothing Then
                    Sql = Sql + m_clsRekycdetails.getlookupvalues(lookups.fl_Address, VariableStatic.CCMSchemaName)
                    .Properties.DataSource = OraDbUti.GetDataTable(Sql, VariableStatic.oraConnection, VariableStatic.oraTransection, VariableStatic.TimeOut(0), ErrMsg, VariableStatic.CCMSchemaName).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    ' RELATION serves as both display and value, so the edit value equals the
                    ' shown text.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RELATION", 50, "RELATION"))
                    .Properties.DisplayMember = "RELATION"
                    .Properties.ValueMember = "RELATION"

                End If
            End With
        Catch ex As Exception
            ' Errors are logged, not rethrown; if the query failed, DataSource stays Nothing and
            ' the next handle creation retries.
            VariableStatic.LogError(ex, Nothing)
        End Try

    End Sub
    Private Sub ctxtOldmobile_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtOldmobile.EditValueChanged

    End Sub
End Class
