' Binds the email-family lookup editor to codes from a lookup query when its handle is first
' created, and sets it up as a type-ahead code box that never drops down.
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class usrEkycEmail
    Public m_clsRekycdetails As New clsRekycdetails

    Private Sub leEmailfamily_HandleCreated(sender As Object, e As EventArgs) Handles leEmailfamily.HandleCreated
        Dim UniSQL As String = "", strError As String = ""
        Try
            With Me.leEmailfamily
                ' The check stops the query from running again when the handle is recreated.
                If .Properties.DataSource Is Nothing Then
                    UniSQL += m_clsRekycdetails.getlookupvalues(6, giFeedBackModuleNo)
                    .Properties.DataSource = gdRead(UniSQL, gsLookUp_local, gsLookUp_server, gsLookUp_Oracle(0), strError, giFeedBackModuleNo).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("id_cod", 50, "Code"))
                    ' Display and value members are both id_cod, so the shown text is the stored
                    ' value.
                    .Properties.DisplayMember = "id_cod"
                    .Properties.ValueMember = "id_cod"
                End If
            End With
        Catch ex As Exception
            ' Errors are logged and swallowed; if the failure comes before the data source is set,
            ' a later handle creation tries again.
            WriteLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub chkEconfirmation_CheckedChanged(sender As Object, e As EventArgs) Handles chkEconfirmation.CheckedChanged

    End Sub
End Class
