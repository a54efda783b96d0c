' Fills the state and address-proof lookup editors with database rows the first time each editor's
' window handle is created, then calls a shared form routine when the control loads. Both handlers
' ask the shared m_clsRekycdetails instance for SQL text by a numeric code, run it through
' fun.fillDataTable, and bind the resulting DefaultView to the editor that raised the event.
Imports ClientLevel

Public Class usrEkycAddress

    ''' <summary>
    ''' Shared by both handlers: code 1 yields the state query and code 2 the proof query.
    ''' </summary>
    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails

    ''' <summary>
    ''' One handler serves both state editors; sender is late-bound, so each editor gets identical
    ''' setup.
    ''' </summary>
    Private Sub lecorrstate_HandleCreated(sender As Object, e As EventArgs) Handles lecorrstate.HandleCreated, lepermstate.HandleCreated
        Dim strSql As String = ""
        Dim strCondition As String = ""
        Try
            ' Skipping editors that already have a DataSource keeps a recreated handle from adding
            ' duplicate columns.
            If sender.Properties.DataSource Is Nothing Then
                strSql = strSql + m_clsRekycdetails.getlookupvalues(1, modGlobal.gDbType)
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STate_Name", 40, "State"))
                sender.Properties.DataSource = fun.fillDataTable(strSql, modGlobal.gConnectionString, modGlobal.gProvider, modGlobal.gSchemas(0), strCondition, modGlobal.gDbType).DefaultView
                sender.Properties.DisplayMember = "STate_Name"
                ' Display and value are both the state name, so EditValue holds the name text.
                sender.Properties.ValueMember = "STate_Name"
                sender.Properties.ShowFooter = False
                sender.Properties.PopulateViewColumns()
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed, leaving the editor only partly configured.
            modGlobal.ErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub lecorraddproofcode_HandleCreated(sender As Object, e As EventArgs) Handles lecorraddproofcode.HandleCreated, lepermaddproofcode.HandleCreated
        Dim strSql As String = ""
        Dim strCondition As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                strSql = strSql + m_clsRekycdetails.getlookupvalues(2, modGlobal.gDbType)
                sender.Properties.DataSource = fun.fillDataTable(strSql, modGlobal.gConnectionString, modGlobal.gProvider, modGlobal.gSchemas(0), strCondition, modGlobal.gDbType).DefaultView
                sender.Properties.ShowFooter = False
                sender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShortcutKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_PROOF", 20, "IdProof_Code"))
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("IdProof_Option", 20, "description"))
                sender.Properties.DisplayMember = "IdProof_Option"
                ' EditValue is the ID_PROOF code while the dropdown shows only IdProof_Option,
                ' because the ID column is hidden next.
                sender.Properties.ValueMember = "ID_PROOF"
                sender.Properties.Columns("ID_PROOF").Visible = False
            End If

        Catch ex As Exception
            modGlobal.ErrorLog(ex, Nothing)
        End Try

    End Sub

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles Me.Load
        ' Passes this control and True to the main form on load.
        frmMain.LD_ReadOnly_ekyc(Me, True)
    End Sub

End Class
