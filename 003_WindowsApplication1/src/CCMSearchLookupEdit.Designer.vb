Partial Class CCMSearchLookupEdit
    Friend WithEvents CCMSearchLookupEditView As CCMSearchLookupEditView

    Private Sub InitializeComponent()
        Me.CCMSearchLookupEditView = New CCMSearchLookupEditView
        Me.CCMSearchLookupEditView.OptionsView.ColumnAutoWidth = True
        Me.CCMSearchLookupEditView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.CCMSearchLookupEditView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.CCMSearchLookupEditView.OptionsSelection.MultiSelect = True
        Me.CCMSearchLookupEditView.OptionsView.ShowGroupPanel = False

        Me.Name = "CCMSearchLookupEdit1"
        Me.Properties.View = Me.CCMSearchLookupEditView
        Me.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.Properties.NullText = ""
        Me.Properties.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CCMSearchLookupEditView.RepositoryItemCheckEdit0})
    End Sub
End Class
