<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAuditLDClBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAuditLDClBrokerage))
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ImgQueryClient = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagFieldList = New DevExpress.XtraTab.XtraTabPage()
        Me.grConFieldList = New DevExpress.XtraGrid.GridControl()
        Me.grvwFieldList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagAuditDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.grConJobbing = New DevExpress.XtraGrid.GridControl()
        Me.grVwJobbing = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConCarryForward = New DevExpress.XtraGrid.GridControl()
        Me.grVwCarry = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConDelivery = New DevExpress.XtraGrid.GridControl()
        Me.grVwDelivery = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConExtraBrok = New DevExpress.XtraGrid.GridControl()
        Me.grVwExtra = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConTurnOverBrok = New DevExpress.XtraGrid.GridControl()
        Me.grVwTurnOverBrok = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgQueryClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.tbpagFieldList.SuspendLayout()
        CType(Me.grConFieldList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFieldList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagAuditDetails.SuspendLayout()
        CType(Me.grConJobbing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwJobbing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.grConCarryForward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCarry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.grConDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.grConExtraBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwExtra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.grConTurnOverBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTurnOverBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ImgQueryClient
        '
        Me.ImgQueryClient.ImageSize = New System.Drawing.Size(28, 28)
        Me.ImgQueryClient.ImageStream = CType(resources.GetObject("ImgQueryClient.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgQueryClient.Images.SetKeyName(0, "close.ico")
        Me.ImgQueryClient.Images.SetKeyName(1, "new.ico")
        Me.ImgQueryClient.Images.SetKeyName(2, "save.ico")
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(319, 10)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(412, 24)
        Me.ctxtClientName.StyleController = Me.stcTextController
        Me.ctxtClientName.TabIndex = 8
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(93, 9)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Size = New System.Drawing.Size(124, 24)
        Me.ctxtClientCode.StyleController = Me.stcTextController
        Me.ctxtClientCode.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(227, 12)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(84, 18)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Client Name:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(8, 12)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(77, 18)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Client Code:"
        '
        'tabMain
        '
        Me.tabMain.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Appearance.Options.UseFont = True
        Me.tabMain.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.Header.Options.UseFont = True
        Me.tabMain.AppearancePage.Header.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderActive.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderDisabled.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderHotTracked.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.PageClient.Options.UseFont = True
        Me.tabMain.AppearancePage.PageClient.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabMain.Location = New System.Drawing.Point(0, 46)
        Me.tabMain.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedTabPage = Me.tbpagFieldList
        Me.tabMain.Size = New System.Drawing.Size(906, 349)
        Me.tabMain.TabIndex = 6
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagFieldList, Me.tbpagAuditDetails, Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4})
        '
        'tbpagFieldList
        '
        Me.tbpagFieldList.Controls.Add(Me.grConFieldList)
        Me.tbpagFieldList.Name = "tbpagFieldList"
        Me.tbpagFieldList.PageVisible = False
        Me.tbpagFieldList.Size = New System.Drawing.Size(900, 318)
        Me.tbpagFieldList.Text = "Field List"
        '
        'grConFieldList
        '
        Me.grConFieldList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConFieldList.Location = New System.Drawing.Point(0, 0)
        Me.grConFieldList.MainView = Me.grvwFieldList
        Me.grConFieldList.Name = "grConFieldList"
        Me.grConFieldList.Size = New System.Drawing.Size(900, 318)
        Me.grConFieldList.TabIndex = 2
        Me.grConFieldList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFieldList})
        '
        'grvwFieldList
        '
        Me.grvwFieldList.GridControl = Me.grConFieldList
        Me.grvwFieldList.Name = "grvwFieldList"
        Me.grvwFieldList.OptionsView.ShowGroupPanel = False
        '
        'tbpagAuditDetails
        '
        Me.tbpagAuditDetails.Controls.Add(Me.grConJobbing)
        Me.tbpagAuditDetails.Name = "tbpagAuditDetails"
        Me.tbpagAuditDetails.Size = New System.Drawing.Size(900, 318)
        Me.tbpagAuditDetails.Text = "Jobbing"
        '
        'grConJobbing
        '
        Me.grConJobbing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConJobbing.Location = New System.Drawing.Point(0, 0)
        Me.grConJobbing.MainView = Me.grVwJobbing
        Me.grConJobbing.Name = "grConJobbing"
        Me.grConJobbing.Size = New System.Drawing.Size(900, 318)
        Me.grConJobbing.TabIndex = 1
        Me.grConJobbing.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwJobbing})
        '
        'grVwJobbing
        '
        Me.grVwJobbing.GridControl = Me.grConJobbing
        Me.grVwJobbing.Name = "grVwJobbing"
        Me.grVwJobbing.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.grConCarryForward)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(900, 318)
        Me.XtraTabPage1.Text = "Carry Forward"
        '
        'grConCarryForward
        '
        Me.grConCarryForward.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCarryForward.Location = New System.Drawing.Point(0, 0)
        Me.grConCarryForward.MainView = Me.grVwCarry
        Me.grConCarryForward.Name = "grConCarryForward"
        Me.grConCarryForward.Size = New System.Drawing.Size(900, 318)
        Me.grConCarryForward.TabIndex = 2
        Me.grConCarryForward.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCarry})
        '
        'grVwCarry
        '
        Me.grVwCarry.GridControl = Me.grConCarryForward
        Me.grVwCarry.Name = "grVwCarry"
        Me.grVwCarry.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.grConDelivery)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(900, 318)
        Me.XtraTabPage2.Text = "Delivery"
        '
        'grConDelivery
        '
        Me.grConDelivery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConDelivery.Location = New System.Drawing.Point(0, 0)
        Me.grConDelivery.MainView = Me.grVwDelivery
        Me.grConDelivery.Name = "grConDelivery"
        Me.grConDelivery.Size = New System.Drawing.Size(900, 318)
        Me.grConDelivery.TabIndex = 2
        Me.grConDelivery.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDelivery})
        '
        'grVwDelivery
        '
        Me.grVwDelivery.GridControl = Me.grConDelivery
        Me.grVwDelivery.Name = "grVwDelivery"
        Me.grVwDelivery.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.grConExtraBrok)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(900, 318)
        Me.XtraTabPage3.Text = "Extra Brokerage"
        '
        'grConExtraBrok
        '
        Me.grConExtraBrok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConExtraBrok.Location = New System.Drawing.Point(0, 0)
        Me.grConExtraBrok.MainView = Me.grVwExtra
        Me.grConExtraBrok.Name = "grConExtraBrok"
        Me.grConExtraBrok.Size = New System.Drawing.Size(900, 318)
        Me.grConExtraBrok.TabIndex = 2
        Me.grConExtraBrok.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwExtra})
        '
        'grVwExtra
        '
        Me.grVwExtra.GridControl = Me.grConExtraBrok
        Me.grVwExtra.Name = "grVwExtra"
        Me.grVwExtra.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.grConTurnOverBrok)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(900, 318)
        Me.XtraTabPage4.Text = "Turn Over Brokerage"
        '
        'grConTurnOverBrok
        '
        Me.grConTurnOverBrok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConTurnOverBrok.Location = New System.Drawing.Point(0, 0)
        Me.grConTurnOverBrok.MainView = Me.grVwTurnOverBrok
        Me.grConTurnOverBrok.Name = "grConTurnOverBrok"
        Me.grConTurnOverBrok.Size = New System.Drawing.Size(900, 318)
        Me.grConTurnOverBrok.TabIndex = 2
        Me.grConTurnOverBrok.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTurnOverBrok})
        '
        'grVwTurnOverBrok
        '
        Me.grVwTurnOverBrok.GridControl = Me.grConTurnOverBrok
        Me.grVwTurnOverBrok.Name = "grVwTurnOverBrok"
        Me.grVwTurnOverBrok.OptionsView.ShowGroupPanel = False
        '
        'cmdExit
        '
        Me.cmdExit.Image = Global.WindowsApplication1.My.Resources.LD_EXIT
        Me.cmdExit.ImageIndex = 4
        Me.cmdExit.Location = New System.Drawing.Point(736, 3)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(31, 30)
        Me.cmdExit.TabIndex = 315
        Me.cmdExit.ToolTip = "EXIT"
        '
        'FrmAuditLDClBrokerage
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 395)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.ctxtClientName)
        Me.Controls.Add(Me.ctxtClientCode)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.tabMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmAuditLDClBrokerage"
        Me.Text = "Audit Details"
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgQueryClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tbpagFieldList.ResumeLayout(False)
        CType(Me.grConFieldList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFieldList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagAuditDetails.ResumeLayout(False)
        CType(Me.grConJobbing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwJobbing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.grConCarryForward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCarry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.grConDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.grConExtraBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwExtra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.grConTurnOverBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTurnOverBrok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImgQueryClient As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagFieldList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConFieldList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFieldList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagAuditDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConJobbing As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwJobbing As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConCarryForward As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCarry As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConDelivery As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwDelivery As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConExtraBrok As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwExtra As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConTurnOverBrok As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwTurnOverBrok As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
End Class
