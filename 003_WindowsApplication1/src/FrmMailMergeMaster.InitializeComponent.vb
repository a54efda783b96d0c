' FrmMailMergeMaster's InitializeComponent, which no file held: it makes the controls, editors and check editors that
' the form's pieces declare and use (the document type, sub category and description, the letter's template and
' e-mail body editors, the saved document types' grid, Save), and places them; the form's caption is its menu item's.
Partial Public Class FrmMailMergeMaster
    Private Sub InitializeComponent()
        Me.CboLetterName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cbosublettername = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtLetterDesc = New DevExpress.XtraEditors.TextEdit()
        Me.templateRichEditControl = New DevExpress.XtraRichEdit.RichEditControl()
        Me.rchtxtEmailBody = New DevExpress.XtraRichEdit.RichEditControl()
        Me.grConMailingList = New DevExpress.XtraGrid.GridControl()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SuspendLayout()
        Me.CboLetterName.Name = "CboLetterName"
        Me.CboLetterName.SetBounds(12, 12, 200, 20)
        Me.cbosublettername.Name = "cbosublettername"
        Me.cbosublettername.SetBounds(220, 12, 200, 20)
        Me.cTxtLetterDesc.Name = "cTxtLetterDesc"
        Me.cTxtLetterDesc.SetBounds(428, 12, 300, 20)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Text = "Save"
        Me.CmdSave.SetBounds(736, 10, 75, 23)
        Me.templateRichEditControl.Name = "templateRichEditControl"
        Me.templateRichEditControl.SetBounds(12, 40, 500, 300)
        Me.rchtxtEmailBody.Name = "rchtxtEmailBody"
        Me.rchtxtEmailBody.SetBounds(520, 40, 300, 300)
        Me.grConMailingList.Name = "grConMailingList"
        Me.grConMailingList.SetBounds(12, 348, 808, 150)
        Me.ClientSize = New System.Drawing.Size(832, 510)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboLetterName, Me.cbosublettername, Me.cTxtLetterDesc, Me.CmdSave,
                             Me.templateRichEditControl, Me.rchtxtEmailBody, Me.grConMailingList})
        Me.Name = "FrmMailMergeMaster"
        Me.Text = "Mail Merge Master"
        Me.ResumeLayout(False)
    End Sub
End Class
