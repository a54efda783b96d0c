''' <summary>
''' When the control loads, it fills the lebrokscheme lookup from the table returned by
''' oekyc.getBrokSchemeMaster (using frmREKYCdetails.oCCMcon) and sets it up to show only the ID
''' column. It then passes the whole control to LD_ReadOnly_ekyc.
''' </summary>
Public Class usrekycsegmentdetails
    Dim oekyc As New newekyc.newekycdata()
    Dim dt As New DataTable
    Private Sub usrekycsegmentdetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only an unbound lookup is set up, so a second load does not add the ID and Scheme
        ' columns twice.
        If lebrokscheme.Properties.DataSource Is Nothing Then
            Dim ocom = lebrokscheme
            checkconnection(True)
            dt = oekyc.getBrokSchemeMaster(frmREKYCdetails.oCCMcon, True, "")

            Dim ocon = checkconnection(False)
            With ocom
                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Values are picked by typing with autocomplete, so the drop-down list never opens
                ' on its own.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", 20, "ID"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Scheme", 20, "Scheme"))
                ' ID serves as both the shown text and the edit value, so EditValue is always the
                ' ID.
                .Properties.DisplayMember = "ID"
                .Properties.ValueMember = "ID"
                ' Scheme is kept as a hidden column.
                .Properties.Columns("Scheme").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If

        LD_ReadOnly_ekyc(Me, True)
    End Sub
End Class
