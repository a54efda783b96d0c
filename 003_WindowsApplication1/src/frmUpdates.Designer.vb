<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdates
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdates))
        Me.rchtxtUpdate = New DevExpress.XtraRichEdit.RichEditControl()
        Me.SuspendLayout()
        '
        'rchtxtUpdate
        '
        Me.rchtxtUpdate.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.rchtxtUpdate.Appearance.Text.BackColor = System.Drawing.Color.Teal
        Me.rchtxtUpdate.Appearance.Text.Options.UseBackColor = True
        Me.rchtxtUpdate.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.rchtxtUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtxtUpdate.Location = New System.Drawing.Point(0, 0)
        Me.rchtxtUpdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rchtxtUpdate.Name = "rchtxtUpdate"
        Me.rchtxtUpdate.Options.AutoCorrect.UseSpellCheckerSuggestions = True
        Me.rchtxtUpdate.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtUpdate.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtUpdate.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtUpdate.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtUpdate.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtUpdate.Size = New System.Drawing.Size(882, 523)
        Me.rchtxtUpdate.TabIndex = 4
        Me.rchtxtUpdate.Views.PrintLayoutView.BackColor = System.Drawing.Color.CadetBlue
        Me.rchtxtUpdate.Views.SimpleView.BackColor = System.Drawing.Color.White
        '
        'frmUpdates
        '
        Me.Appearance.BackColor = System.Drawing.Color.CadetBlue
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 523)
        Me.Controls.Add(Me.rchtxtUpdate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUpdates"
        Me.Text = "Updates"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rchtxtUpdate As DevExpress.XtraRichEdit.RichEditControl
End Class
