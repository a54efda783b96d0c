' FrmMailMergeMaster's InitializeComponent, which no file held: it makes the controls, editors and check editors that
' the form's pieces declare and use (the document type, sub category and description, the letter's template and
' e-mail body editors, the saved document types' grid, CmdSave and CmdExit), names them and lays them out as the other
' screens without a designer layout are (ClientMasterLayout.Lay); the form's caption is its menu item's. No file gives
' CmdSave's or CmdExit's caption, so they have none.
Partial Public Class FrmMailMergeMaster
    Private Sub InitializeComponent()
        Me.CboLetterName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cbosublettername = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtLetterDesc = New DevExpress.XtraEditors.TextEdit()
        Me.templateRichEditControl = New DevExpress.XtraRichEdit.RichEditControl()
        Me.rchtxtEmailBody = New DevExpress.XtraRichEdit.RichEditControl()
        Me.grConMailingList = New DevExpress.XtraGrid.GridControl()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SuspendLayout()
        ClientMasterLayout.Lay(Me, Nothing, Nothing,
            {CboLetterName, cbosublettername, cTxtLetterDesc, CmdSave, CmdExit, templateRichEditControl, rchtxtEmailBody, grConMailingList},
            {"CboLetterName", "cbosublettername", "cTxtLetterDesc", "CmdSave", "CmdExit", "templateRichEditControl", "rchtxtEmailBody", "grConMailingList"})
        ' The saved document types' grid, alone on the last row, is made tall enough to list them.
        Dim loLayout = CType(Me.Controls("LayoutControl1"), DevExpress.XtraLayout.LayoutControl)
        loLayout.BeginUpdate()
        Me.grConMailingList.Height = 300
        loLayout.GetItemByControl(Me.grConMailingList).Size = New System.Drawing.Size(980, 300)
        loLayout.EndUpdate()
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Name = "FrmMailMergeMaster"
        Me.Text = "Mail Merge Master"
        Me.ResumeLayout(False)
    End Sub
End Class
