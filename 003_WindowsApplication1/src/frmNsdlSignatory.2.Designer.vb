<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNsdlSignatory
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.grconNsdlSignatory = New DevExpress.XtraGrid.GridControl()
        Me.grvwNsdlSignatory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.grconNsdlSignatory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwNsdlSignatory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grconNsdlSignatory
        '
        Me.grconNsdlSignatory.Dock = System.Windows.Forms.DockStyle.Left
        Me.grconNsdlSignatory.Location = New System.Drawing.Point(0, 0)
        Me.grconNsdlSignatory.MainView = Me.grvwNsdlSignatory
        Me.grconNsdlSignatory.Name = "grconNsdlSignatory"
        Me.grconNsdlSignatory.Size = New System.Drawing.Size(396, 426)
        Me.grconNsdlSignatory.TabIndex = 287
        Me.grconNsdlSignatory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwNsdlSignatory})
        '
        'grvwNsdlSignatory
        '
        Me.grvwNsdlSignatory.GridControl = Me.grconNsdlSignatory
        Me.grvwNsdlSignatory.Name = "grvwNsdlSignatory"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureEdit1.Location = New System.Drawing.Point(396, 0)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Size = New System.Drawing.Size(518, 426)
        Me.PictureEdit1.TabIndex = 288
        '
        'frmNsdlSignatory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 426)
        Me.Controls.Add(Me.PictureEdit1)
        Me.Controls.Add(Me.grconNsdlSignatory)
        Me.Name = "frmNsdlSignatory"
        Me.Text = "frmNsdlSignatory"
        CType(Me.grconNsdlSignatory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwNsdlSignatory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents grconNsdlSignatory As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwNsdlSignatory As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
End Class
