' Fills the firm lookup the first time its window handle is created, using a query built from the
' current user's code and run on the first configured database server. When the lookup is later
' validated with a value, it reloads the form's data through loaddata. Any setup failure goes to
' the shared error handler along with this form.
Partial Public Class frmAcEkycBrokerageScheme
    Inherits DevExpress.XtraEditors.XtraForm

    Private masterDetails As TORVEDOR.clsLdmasterdetails

    Private Event FormEvent1 As FormEventHandler1
    Private Event FormEvent2 As FormEventHandler2
    Private Event FormEvent3 As FormEventHandler3
    Private Event FormEvent4 As FormEventHandler4

    Private Sub lefirmname_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirmname.HandleCreated
        Dim firmSql As String = ""
        Dim errorMessage As String = ""
        Try
            ' The handle can be recreated, so this check keeps the columns from being added twice.
            ' If the query throws, DataSource stays Nothing and the next handle creation tries
            ' again.
            If sender.Properties.DataSource Is Nothing Then
                firmSql = masterDetails.getALLFirmnumber(GlobalModule.CurrentUserCode, 4, GlobalModule.ConnectionString)
                sender.Properties.DataSource = DataAccess.GetDataTable(firmSql, GlobalModule.DbUser, GlobalModule.DbPassword, GlobalModule.DbServers(0), errorMessage, GlobalModule.ConnectionString).DefaultView
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                sender.Properties.AllowRowSizing = False

                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRMNAME", 20, "Firm Name"))

                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRMNO", 10, "Firm No"))

                ' EditValue therefore holds the firm name, which the Validated handler tests for
                ' Nothing.
                sender.Properties.ValueMember = "FIRMNAME"
                sender.Properties.DisplayMember = "FIRMNO"

                sender.Properties.Columns("FIRMNO").Visible = False
            End If
        Catch ex As Exception
            GlobalModule.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub lefirmname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirmname.Validated
        ' This reloads on every validation of the picker, even when the chosen firm has not
        ' changed.
        ' With no firm chosen there is nothing to load.
        If lefirmname.EditValue IsNot Nothing Then loaddata()
    End Sub

End Class
