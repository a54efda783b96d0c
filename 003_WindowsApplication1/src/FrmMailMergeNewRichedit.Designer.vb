Partial Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMailMergeNewRichedit))
        Dim GalleryItemGroup1 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim ReduceOperation1 As DevExpress.XtraBars.Ribbon.ReduceOperation = New DevExpress.XtraBars.Ribbon.ReduceOperation()
        Me.StylesRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.StylesRibbonPageGroup()
        Me.GalleryChangeStyleItem1 = New DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tabpagGrid = New DevExpress.XtraTab.XtraTabPage()
        Me.grconData = New DevExpress.XtraGrid.GridControl()
        Me.grvwdata = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.PasteItem1 = New DevExpress.XtraRichEdit.UI.PasteItem()
        Me.CutItem1 = New DevExpress.XtraRichEdit.UI.CutItem()
        Me.CopyItem1 = New DevExpress.XtraRichEdit.UI.CopyItem()
        Me.PasteSpecialItem1 = New DevExpress.XtraRichEdit.UI.PasteSpecialItem()
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ChangeFontNameItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontNameItem()
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
        Me.ChangeFontSizeItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontSizeItem()
        Me.RepositoryItemRichEditFontSizeEdit1 = New DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit()
        Me.RichEditControl1 = New DevExpress.XtraRichEdit.RichEditControl()
        Me.FontSizeIncreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem()
        Me.FontSizeDecreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem()
        Me.BarButtonGroup2 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ToggleFontBoldItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontBoldItem()
        Me.ToggleFontItalicItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontItalicItem()
        Me.ToggleFontUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem()
        Me.ToggleFontDoubleUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem()
        Me.ToggleFontStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem()
        Me.ToggleFontDoubleStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem()
        Me.ToggleFontSuperscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem()
        Me.ToggleFontSubscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem()
        Me.BarButtonGroup3 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ChangeFontColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontColorItem()
        Me.ChangeFontBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem()
        Me.ChangeTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ChangeTextCaseItem()
        Me.MakeTextUpperCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem()
        Me.MakeTextLowerCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem()
        Me.ToggleTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ToggleTextCaseItem()
        Me.ClearFormattingItem1 = New DevExpress.XtraRichEdit.UI.ClearFormattingItem()
        Me.BarButtonGroup4 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ToggleBulletedListItem1 = New DevExpress.XtraRichEdit.UI.ToggleBulletedListItem()
        Me.ToggleNumberingListItem1 = New DevExpress.XtraRichEdit.UI.ToggleNumberingListItem()
        Me.ToggleMultiLevelListItem1 = New DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem()
        Me.BarButtonGroup5 = New DevExpress.XtraBars.BarButtonGroup()
        Me.DecreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.DecreaseIndentItem()
        Me.IncreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.IncreaseIndentItem()
        Me.ToggleShowWhitespaceItem1 = New DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem()
        Me.BarButtonGroup6 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ToggleParagraphAlignmentLeftItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem()
        Me.ToggleParagraphAlignmentCenterItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem()
        Me.ToggleParagraphAlignmentRightItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem()
        Me.ToggleParagraphAlignmentJustifyItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem()
        Me.BarButtonGroup7 = New DevExpress.XtraBars.BarButtonGroup()
        Me.ChangeParagraphLineSpacingItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem()
        Me.SetSingleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem()
        Me.SetSesquialteralParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem()
        Me.SetDoubleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem()
        Me.ShowLineSpacingFormItem1 = New DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem()
        Me.AddSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem()
        Me.RemoveSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem()
        Me.AddSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem()
        Me.RemoveSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem()
        Me.ChangeParagraphBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem()
        Me.FindItem1 = New DevExpress.XtraRichEdit.UI.FindItem()
        Me.ReplaceItem1 = New DevExpress.XtraRichEdit.UI.ReplaceItem()
        Me.InsertMergeFieldItem1 = New DevExpress.XtraRichEdit.UI.InsertMergeFieldItem()
        Me.ShowAllFieldCodesItem1 = New DevExpress.XtraRichEdit.UI.ShowAllFieldCodesItem()
        Me.ShowAllFieldResultsItem1 = New DevExpress.XtraRichEdit.UI.ShowAllFieldResultsItem()
        Me.ToggleViewMergedDataItem1 = New DevExpress.XtraRichEdit.UI.ToggleViewMergedDataItem()
        Me.QuickPrintItem1 = New DevExpress.XtraRichEdit.UI.QuickPrintItem()
        Me.PrintItem1 = New DevExpress.XtraRichEdit.UI.PrintItem()
        Me.PrintPreviewItem1 = New DevExpress.XtraRichEdit.UI.PrintPreviewItem()
        Me.UndoItem1 = New DevExpress.XtraRichEdit.UI.UndoItem()
        Me.RedoItem1 = New DevExpress.XtraRichEdit.UI.RedoItem()
        Me.HomeRibbonPage1 = New DevExpress.XtraRichEdit.UI.HomeRibbonPage()
        Me.ClipboardRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.ClipboardRibbonPageGroup()
        Me.FontRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.FontRibbonPageGroup()
        Me.ParagraphRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.ParagraphRibbonPageGroup()
        Me.EditingRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup()
        Me.MailingsRibbonPage1 = New DevExpress.XtraRichEdit.UI.MailingsRibbonPage()
        Me.MailMergeRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.MailMergeRibbonPageGroup()
        Me.FileRibbonPage1 = New DevExpress.XtraRichEdit.UI.FileRibbonPage()
        Me.CommonRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkactiveclient = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlRiskprofile = New DevExpress.XtraEditors.PanelControl()
        Me.chkSeniorCitizen = New DevExpress.XtraEditors.CheckEdit()
        Me.cmbRiskprofile = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.chkonlyBounceEmail = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlBounceEmail = New DevExpress.XtraEditors.PanelControl()
        Me.ddpEmailSendEnd = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ddpEmailSendStart = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.chkIgnoreBlankEmail = New DevExpress.XtraEditors.CheckEdit()
        Me.chkonlybankemail = New DevExpress.XtraEditors.CheckEdit()
        Me.btnImportFile = New DevExpress.XtraEditors.SimpleButton()
        Me.cboFilter = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblfilter = New DevExpress.XtraEditors.LabelControl()
        Me.lblDate = New DevExpress.XtraEditors.LabelControl()
        Me.nchkEntireDate = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlDate = New DevExpress.XtraEditors.PanelControl()
        Me.lbldatecriteria = New DevExpress.XtraEditors.LabelControl()
        Me.cboDateCriteria = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.chkselectall = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlAddressModify = New DevExpress.XtraEditors.PanelControl()
        Me.chkSendOnBothaddress = New DevExpress.XtraEditors.CheckEdit()
        Me.tabpagLetter = New DevExpress.XtraTab.XtraTabPage()
        Me.dataNavigator = New DevExpress.XtraEditors.DataNavigator()
        Me.tbpagPrintPreview = New DevExpress.XtraTab.XtraTabPage()
        Me.RichEditControl3 = New DevExpress.XtraRichEdit.RichEditControl()
        Me.tbpagEmailBody = New DevExpress.XtraTab.XtraTabPage()
        Me.rchtxtEmailBody = New DevExpress.XtraRichEdit.RichEditControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdWhatsApp = New DevExpress.XtraEditors.SimpleButton()
        Me.chkIndividualPdf = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.cbosublettername = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.RichEditControl2 = New DevExpress.XtraRichEdit.RichEditControl()
        Me.cmdmail = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CboLetterName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cTxtLetterDesc = New DevExpress.XtraEditors.TextEdit()
        Me.RichEditBarController1 = New DevExpress.XtraRichEdit.UI.RichEditBarController(Me.components)
        Me.RichEditBarController2 = New DevExpress.XtraRichEdit.UI.RichEditBarController(Me.components)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.tabpagGrid.SuspendLayout()
        CType(Me.grconData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwdata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkactiveclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlRiskprofile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRiskprofile.SuspendLayout()
        CType(Me.chkSeniorCitizen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRiskprofile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkonlyBounceEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlBounceEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBounceEmail.SuspendLayout()
        CType(Me.ddpEmailSendEnd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEmailSendEnd.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEmailSendStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpEmailSendStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIgnoreBlankEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkonlybankemail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkEntireDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDate.SuspendLayout()
        CType(Me.cboDateCriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlAddressModify, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddressModify.SuspendLayout()
        CType(Me.chkSendOnBothaddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpagLetter.SuspendLayout()
        Me.tbpagPrintPreview.SuspendLayout()
        Me.tbpagEmailBody.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkIndividualPdf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbosublettername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboLetterName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLetterDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RichEditBarController2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StylesRibbonPageGroup1
        '
        Me.StylesRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.StylesRibbonPageGroup1.ImageOptions.Image = CType(resources.GetObject("StylesRibbonPageGroup1.ImageOptions.Image"), System.Drawing.Image)
        Me.StylesRibbonPageGroup1.ItemLinks.Add(Me.GalleryChangeStyleItem1)
        Me.StylesRibbonPageGroup1.Name = "StylesRibbonPageGroup1"
        '
        'GalleryChangeStyleItem1
        '
        Me.GalleryChangeStyleItem1.Gallery.ColumnCount = 10
        Me.GalleryChangeStyleItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup1})
        Me.GalleryChangeStyleItem1.Gallery.ImageSize = New System.Drawing.Size(65, 46)
        Me.GalleryChangeStyleItem1.Id = 52
        Me.GalleryChangeStyleItem1.Name = "GalleryChangeStyleItem1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.tabMain)
        Me.PanelControl2.Controls.Add(Me.PanelControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 150)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1034, 425)
        Me.PanelControl2.TabIndex = 1
        '
        'tabMain
        '
        Me.tabMain.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.Appearance.Options.UseFont = True
        Me.tabMain.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.Header.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tabMain.AppearancePage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tabMain.AppearancePage.PageClient.Options.UseFont = True
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(2, 77)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedTabPage = Me.tabpagGrid
        Me.tabMain.Size = New System.Drawing.Size(1030, 346)
        Me.tabMain.TabIndex = 15
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabpagGrid, Me.tabpagLetter, Me.tbpagPrintPreview, Me.tbpagEmailBody})
        '
        'tabpagGrid
        '
        Me.tabpagGrid.Controls.Add(Me.grconData)
        Me.tabpagGrid.Controls.Add(Me.GroupControl1)
        Me.tabpagGrid.Name = "tabpagGrid"
        Me.tabpagGrid.Size = New System.Drawing.Size(1028, 320)
        Me.tabpagGrid.Text = "Grid"
        '
        'grconData
        '
        Me.grconData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconData.Location = New System.Drawing.Point(0, 106)
        Me.grconData.MainView = Me.grvwdata
        Me.grconData.MenuManager = Me.RibbonControl1
        Me.grconData.Name = "grconData"
        Me.grconData.Size = New System.Drawing.Size(1028, 214)
        Me.grconData.TabIndex = 13
        Me.grconData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwdata, Me.GridView1})
        '
        'grvwdata
        '
        Me.grvwdata.GridControl = Me.grconData
        Me.grvwdata.Name = "grvwdata"
        Me.grvwdata.OptionsView.ColumnAutoWidth = False
        Me.grvwdata.OptionsView.ShowGroupPanel = False
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.PasteItem1, Me.CutItem1, Me.CopyItem1, Me.PasteSpecialItem1, Me.BarButtonGroup1, Me.ChangeFontNameItem1, Me.ChangeFontSizeItem1, Me.FontSizeIncreaseItem1, Me.FontSizeDecreaseItem1, Me.BarButtonGroup2, Me.ToggleFontBoldItem1, Me.ToggleFontItalicItem1, Me.ToggleFontUnderlineItem1, Me.ToggleFontDoubleUnderlineItem1, Me.ToggleFontStrikeoutItem1, Me.ToggleFontDoubleStrikeoutItem1, Me.ToggleFontSuperscriptItem1, Me.ToggleFontSubscriptItem1, Me.BarButtonGroup3, Me.ChangeFontColorItem1, Me.ChangeFontBackColorItem1, Me.ChangeTextCaseItem1, Me.MakeTextUpperCaseItem1, Me.MakeTextLowerCaseItem1, Me.ToggleTextCaseItem1, Me.ClearFormattingItem1, Me.BarButtonGroup4, Me.ToggleBulletedListItem1, Me.ToggleNumberingListItem1, Me.ToggleMultiLevelListItem1, Me.BarButtonGroup5, Me.DecreaseIndentItem1, Me.IncreaseIndentItem1, Me.BarButtonGroup6, Me.ToggleParagraphAlignmentLeftItem1, Me.ToggleParagraphAlignmentCenterItem1, Me.ToggleParagraphAlignmentRightItem1, Me.ToggleParagraphAlignmentJustifyItem1, Me.ToggleShowWhitespaceItem1, Me.BarButtonGroup7, Me.ChangeParagraphLineSpacingItem1, Me.SetSingleParagraphSpacingItem1, Me.SetSesquialteralParagraphSpacingItem1, Me.SetDoubleParagraphSpacingItem1, Me.ShowLineSpacingFormItem1, Me.AddSpacingBeforeParagraphItem1, Me.RemoveSpacingBeforeParagraphItem1, Me.AddSpacingAfterParagraphItem1, Me.RemoveSpacingAfterParagraphItem1, Me.ChangeParagraphBackColorItem1, Me.GalleryChangeStyleItem1, Me.FindItem1, Me.ReplaceItem1, Me.InsertMergeFieldItem1, Me.ShowAllFieldCodesItem1, Me.ShowAllFieldResultsItem1, Me.ToggleViewMergedDataItem1, Me.QuickPrintItem1, Me.PrintItem1, Me.PrintPreviewItem1, Me.UndoItem1, Me.RedoItem1})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 68
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HomeRibbonPage1, Me.MailingsRibbonPage1, Me.FileRibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemFontEdit1, Me.RepositoryItemRichEditFontSizeEdit1})
        Me.RibbonControl1.Size = New System.Drawing.Size(1034, 150)
        '
        'PasteItem1
        '
        Me.PasteItem1.Id = 8
        Me.PasteItem1.Name = "PasteItem1"
        '
        'CutItem1
        '
        Me.CutItem1.Id = 9
        Me.CutItem1.Name = "CutItem1"
        '
        'CopyItem1
        '
        Me.CopyItem1.Id = 10
        Me.CopyItem1.Name = "CopyItem1"
        '
        'PasteSpecialItem1
        '
        Me.PasteSpecialItem1.Id = 11
        Me.PasteSpecialItem1.Name = "PasteSpecialItem1"
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Id = 1
        Me.BarButtonGroup1.ItemLinks.Add(Me.ChangeFontNameItem1, "")
        Me.BarButtonGroup1.ItemLinks.Add(Me.ChangeFontSizeItem1)
        Me.BarButtonGroup1.ItemLinks.Add(Me.FontSizeIncreaseItem1, "")
        Me.BarButtonGroup1.ItemLinks.Add(Me.FontSizeDecreaseItem1, "")
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        Me.BarButtonGroup1.Tag = " "
        '
        'ChangeFontNameItem1
        '
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Id = 12
        Me.ChangeFontNameItem1.Name = "ChangeFontNameItem1"
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'ChangeFontSizeItem1
        '
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Id = 13
        Me.ChangeFontSizeItem1.Name = "ChangeFontSizeItem1"
        '
        'RepositoryItemRichEditFontSizeEdit1
        '
        Me.RepositoryItemRichEditFontSizeEdit1.AutoHeight = False
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Me.RichEditControl1
        Me.RepositoryItemRichEditFontSizeEdit1.Name = "RepositoryItemRichEditFontSizeEdit1"
        '
        'RichEditControl1
        '
        Me.RichEditControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichEditControl1.Location = New System.Drawing.Point(0, 0)
        Me.RichEditControl1.MenuManager = Me.RibbonControl1
        Me.RichEditControl1.Name = "RichEditControl1"
        Me.RichEditControl1.Options.DocumentSaveOptions.CurrentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
        Me.RichEditControl1.ReadOnly = True
        Me.RichEditControl1.Size = New System.Drawing.Size(1028, 320)
        Me.RichEditControl1.TabIndex = 15
        '
        'FontSizeIncreaseItem1
        '
        Me.FontSizeIncreaseItem1.Id = 14
        Me.FontSizeIncreaseItem1.Name = "FontSizeIncreaseItem1"
        '
        'FontSizeDecreaseItem1
        '
        Me.FontSizeDecreaseItem1.Id = 15
        Me.FontSizeDecreaseItem1.Name = "FontSizeDecreaseItem1"
        '
        'BarButtonGroup2
        '
        Me.BarButtonGroup2.Id = 2
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontBoldItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontItalicItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontUnderlineItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontStrikeoutItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontSuperscriptItem1)
        Me.BarButtonGroup2.ItemLinks.Add(Me.ToggleFontSubscriptItem1)
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        Me.BarButtonGroup2.Tag = " "
        '
        'ToggleFontBoldItem1
        '
        Me.ToggleFontBoldItem1.Id = 16
        Me.ToggleFontBoldItem1.Name = "ToggleFontBoldItem1"
        '
        'ToggleFontItalicItem1
        '
        Me.ToggleFontItalicItem1.Id = 17
        Me.ToggleFontItalicItem1.Name = "ToggleFontItalicItem1"
        '
        'ToggleFontUnderlineItem1
        '
        Me.ToggleFontUnderlineItem1.Id = 18
        Me.ToggleFontUnderlineItem1.Name = "ToggleFontUnderlineItem1"
        '
        'ToggleFontDoubleUnderlineItem1
        '
        Me.ToggleFontDoubleUnderlineItem1.Id = 19
        Me.ToggleFontDoubleUnderlineItem1.Name = "ToggleFontDoubleUnderlineItem1"
        '
        'ToggleFontStrikeoutItem1
        '
        Me.ToggleFontStrikeoutItem1.Id = 20
        Me.ToggleFontStrikeoutItem1.Name = "ToggleFontStrikeoutItem1"
        '
        'ToggleFontDoubleStrikeoutItem1
        '
        Me.ToggleFontDoubleStrikeoutItem1.Id = 21
        Me.ToggleFontDoubleStrikeoutItem1.Name = "ToggleFontDoubleStrikeoutItem1"
        '
        'ToggleFontSuperscriptItem1
        '
        Me.ToggleFontSuperscriptItem1.Id = 22
        Me.ToggleFontSuperscriptItem1.Name = "ToggleFontSuperscriptItem1"
        '
        'ToggleFontSubscriptItem1
        '
        Me.ToggleFontSubscriptItem1.Id = 23
        Me.ToggleFontSubscriptItem1.Name = "ToggleFontSubscriptItem1"
        '
        'BarButtonGroup3
        '
        Me.BarButtonGroup3.Id = 3
        Me.BarButtonGroup3.ItemLinks.Add(Me.ChangeFontColorItem1, "")
        Me.BarButtonGroup3.ItemLinks.Add(Me.ChangeFontBackColorItem1, "")
        Me.BarButtonGroup3.Name = "BarButtonGroup3"
        Me.BarButtonGroup3.Tag = " "
        '
        'ChangeFontColorItem1
        '
        Me.ChangeFontColorItem1.Id = 24
        Me.ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        '
        'ChangeFontBackColorItem1
        '
        Me.ChangeFontBackColorItem1.Id = 25
        Me.ChangeFontBackColorItem1.Name = "ChangeFontBackColorItem1"
        '
        'ChangeTextCaseItem1
        '
        Me.ChangeTextCaseItem1.Id = 26
        Me.ChangeTextCaseItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextUpperCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextLowerCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTextCaseItem1)})
        Me.ChangeTextCaseItem1.Name = "ChangeTextCaseItem1"
        '
        'MakeTextUpperCaseItem1
        '
        Me.MakeTextUpperCaseItem1.Id = 27
        Me.MakeTextUpperCaseItem1.Name = "MakeTextUpperCaseItem1"
        '
        'MakeTextLowerCaseItem1
        '
        Me.MakeTextLowerCaseItem1.Id = 28
        Me.MakeTextLowerCaseItem1.Name = "MakeTextLowerCaseItem1"
        '
        'ToggleTextCaseItem1
        '
        Me.ToggleTextCaseItem1.Id = 30
        Me.ToggleTextCaseItem1.Name = "ToggleTextCaseItem1"
        '
        'ClearFormattingItem1
        '
        Me.ClearFormattingItem1.Id = 31
        Me.ClearFormattingItem1.Name = "ClearFormattingItem1"
        '
        'BarButtonGroup4
        '
        Me.BarButtonGroup4.Id = 4
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleBulletedListItem1, "# -")
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleNumberingListItem1, "")
        Me.BarButtonGroup4.ItemLinks.Add(Me.ToggleMultiLevelListItem1, "# -")
        Me.BarButtonGroup4.Name = "BarButtonGroup4"
        Me.BarButtonGroup4.Tag = " "
        '
        'ToggleBulletedListItem1
        '
        Me.ToggleBulletedListItem1.Id = 32
        Me.ToggleBulletedListItem1.Name = "ToggleBulletedListItem1"
        '
        'ToggleNumberingListItem1
        '
        Me.ToggleNumberingListItem1.Id = 33
        Me.ToggleNumberingListItem1.Name = "ToggleNumberingListItem1"
        '
        'ToggleMultiLevelListItem1
        '
        Me.ToggleMultiLevelListItem1.Id = 34
        Me.ToggleMultiLevelListItem1.Name = "ToggleMultiLevelListItem1"
        '
        'BarButtonGroup5
        '
        Me.BarButtonGroup5.Id = 5
        Me.BarButtonGroup5.ItemLinks.Add(Me.DecreaseIndentItem1, "")
        Me.BarButtonGroup5.ItemLinks.Add(Me.IncreaseIndentItem1, "")
        Me.BarButtonGroup5.ItemLinks.Add(Me.ToggleShowWhitespaceItem1)
        Me.BarButtonGroup5.Name = "BarButtonGroup5"
        Me.BarButtonGroup5.Tag = " "
        '
        'DecreaseIndentItem1
        '
        Me.DecreaseIndentItem1.Id = 35
        Me.DecreaseIndentItem1.Name = "DecreaseIndentItem1"
        '
        'IncreaseIndentItem1
        '
        Me.IncreaseIndentItem1.Id = 36
        Me.IncreaseIndentItem1.Name = "IncreaseIndentItem1"
        '
        'ToggleShowWhitespaceItem1
        '
        Me.ToggleShowWhitespaceItem1.Id = 41
        Me.ToggleShowWhitespaceItem1.Name = "ToggleShowWhitespaceItem1"
        '
        'BarButtonGroup6
        '
        Me.BarButtonGroup6.Id = 6
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentLeftItem1, "")
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentCenterItem1, "")
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentRightItem1, "")
        Me.BarButtonGroup6.ItemLinks.Add(Me.ToggleParagraphAlignmentJustifyItem1, "")
        Me.BarButtonGroup6.Name = "BarButtonGroup6"
        Me.BarButtonGroup6.Tag = " "
        '
        'ToggleParagraphAlignmentLeftItem1
        '
        Me.ToggleParagraphAlignmentLeftItem1.Id = 37
        Me.ToggleParagraphAlignmentLeftItem1.Name = "ToggleParagraphAlignmentLeftItem1"
        '
        'ToggleParagraphAlignmentCenterItem1
        '
        Me.ToggleParagraphAlignmentCenterItem1.Id = 38
        Me.ToggleParagraphAlignmentCenterItem1.Name = "ToggleParagraphAlignmentCenterItem1"
        '
        'ToggleParagraphAlignmentRightItem1
        '
        Me.ToggleParagraphAlignmentRightItem1.Id = 39
        Me.ToggleParagraphAlignmentRightItem1.Name = "ToggleParagraphAlignmentRightItem1"
        '
        'ToggleParagraphAlignmentJustifyItem1
        '
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 40
        Me.ToggleParagraphAlignmentJustifyItem1.Name = "ToggleParagraphAlignmentJustifyItem1"
        '
        'BarButtonGroup7
        '
        Me.BarButtonGroup7.Id = 7
        Me.BarButtonGroup7.ItemLinks.Add(Me.ChangeParagraphLineSpacingItem1, "")
        Me.BarButtonGroup7.ItemLinks.Add(Me.ChangeParagraphBackColorItem1, "")
        Me.BarButtonGroup7.Name = "BarButtonGroup7"
        Me.BarButtonGroup7.Tag = " "
        '
        'ChangeParagraphLineSpacingItem1
        '
        Me.ChangeParagraphLineSpacingItem1.Id = 42
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, Me.AddSpacingBeforeParagraphItem1, "", False, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.Standard, "", ""), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)})
        Me.ChangeParagraphLineSpacingItem1.Name = "ChangeParagraphLineSpacingItem1"
        '
        'SetSingleParagraphSpacingItem1
        '
        Me.SetSingleParagraphSpacingItem1.Id = 43
        Me.SetSingleParagraphSpacingItem1.Name = "SetSingleParagraphSpacingItem1"
        '
        'SetSesquialteralParagraphSpacingItem1
        '
        Me.SetSesquialteralParagraphSpacingItem1.Id = 44
        Me.SetSesquialteralParagraphSpacingItem1.Name = "SetSesquialteralParagraphSpacingItem1"
        '
        'SetDoubleParagraphSpacingItem1
        '
        Me.SetDoubleParagraphSpacingItem1.Id = 45
        Me.SetDoubleParagraphSpacingItem1.Name = "SetDoubleParagraphSpacingItem1"
        '
        'ShowLineSpacingFormItem1
        '
        Me.ShowLineSpacingFormItem1.Id = 46
        Me.ShowLineSpacingFormItem1.Name = "ShowLineSpacingFormItem1"
        '
        'AddSpacingBeforeParagraphItem1
        '
        Me.AddSpacingBeforeParagraphItem1.Id = 47
        Me.AddSpacingBeforeParagraphItem1.Name = "AddSpacingBeforeParagraphItem1"
        '
        'RemoveSpacingBeforeParagraphItem1
        '
        Me.RemoveSpacingBeforeParagraphItem1.Id = 48
        Me.RemoveSpacingBeforeParagraphItem1.Name = "RemoveSpacingBeforeParagraphItem1"
        '
        'AddSpacingAfterParagraphItem1
        '
        Me.AddSpacingAfterParagraphItem1.Id = 49
        Me.AddSpacingAfterParagraphItem1.Name = "AddSpacingAfterParagraphItem1"
        '
        'RemoveSpacingAfterParagraphItem1
        '
        Me.RemoveSpacingAfterParagraphItem1.Id = 50
        Me.RemoveSpacingAfterParagraphItem1.Name = "RemoveSpacingAfterParagraphItem1"
        '
        'ChangeParagraphBackColorItem1
        '
        Me.ChangeParagraphBackColorItem1.Id = 51
        Me.ChangeParagraphBackColorItem1.Name = "ChangeParagraphBackColorItem1"
        '
        'FindItem1
        '
        Me.FindItem1.Id = 53
        Me.FindItem1.Name = "FindItem1"
        '
        'ReplaceItem1
        '
        Me.ReplaceItem1.Id = 54
        Me.ReplaceItem1.Name = "ReplaceItem1"
        '
        'InsertMergeFieldItem1
        '
        Me.InsertMergeFieldItem1.Id = 55
        Me.InsertMergeFieldItem1.Name = "InsertMergeFieldItem1"
        '
        'ShowAllFieldCodesItem1
        '
        Me.ShowAllFieldCodesItem1.Id = 56
        Me.ShowAllFieldCodesItem1.Name = "ShowAllFieldCodesItem1"
        '
        'ShowAllFieldResultsItem1
        '
        Me.ShowAllFieldResultsItem1.Id = 57
        Me.ShowAllFieldResultsItem1.Name = "ShowAllFieldResultsItem1"
        '
        'ToggleViewMergedDataItem1
        '
        Me.ToggleViewMergedDataItem1.Id = 58
        Me.ToggleViewMergedDataItem1.Name = "ToggleViewMergedDataItem1"
        '
        'QuickPrintItem1
        '
        Me.QuickPrintItem1.Id = 63
        Me.QuickPrintItem1.Name = "QuickPrintItem1"
        '
        'PrintItem1
        '
        Me.PrintItem1.Id = 64
        Me.PrintItem1.Name = "PrintItem1"
        '
        'PrintPreviewItem1
        '
        Me.PrintPreviewItem1.Id = 65
        Me.PrintPreviewItem1.Name = "PrintPreviewItem1"
        '
        'UndoItem1
        '
        Me.UndoItem1.Id = 66
        Me.UndoItem1.Name = "UndoItem1"
        '
        'RedoItem1
        '
        Me.RedoItem1.Id = 67
        Me.RedoItem1.Name = "RedoItem1"
        '
        'HomeRibbonPage1
        '
        Me.HomeRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ClipboardRibbonPageGroup1, Me.FontRibbonPageGroup1, Me.ParagraphRibbonPageGroup1, Me.StylesRibbonPageGroup1, Me.EditingRibbonPageGroup1})
        Me.HomeRibbonPage1.Name = "HomeRibbonPage1"
        ReduceOperation1.Behavior = DevExpress.XtraBars.Ribbon.ReduceOperationBehavior.UntilAvailable
        ReduceOperation1.GroupName = Nothing
        ReduceOperation1.ItemLinkIndex = 0
        ReduceOperation1.ItemLinksCount = 0
        ReduceOperation1.Operation = DevExpress.XtraBars.Ribbon.ReduceOperationType.Gallery
        Me.HomeRibbonPage1.ReduceOperations.Add(ReduceOperation1)
        '
        'ClipboardRibbonPageGroup1
        '
        Me.ClipboardRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.PasteItem1, "")
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.CutItem1, "")
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.CopyItem1, "")
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.PasteSpecialItem1)
        Me.ClipboardRibbonPageGroup1.Name = "ClipboardRibbonPageGroup1"
        '
        'FontRibbonPageGroup1
        '
        Me.FontRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup1)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup2)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup3)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.ChangeTextCaseItem1)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.ClearFormattingItem1, "")
        Me.FontRibbonPageGroup1.Name = "FontRibbonPageGroup1"
        '
        'ParagraphRibbonPageGroup1
        '
        Me.ParagraphRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup4)
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup5)
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup6)
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup7)
        Me.ParagraphRibbonPageGroup1.Name = "ParagraphRibbonPageGroup1"
        '
        'EditingRibbonPageGroup1
        '
        Me.EditingRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.FindItem1, "")
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.ReplaceItem1, "")
        Me.EditingRibbonPageGroup1.Name = "EditingRibbonPageGroup1"
        '
        'MailingsRibbonPage1
        '
        Me.MailingsRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MailMergeRibbonPageGroup1})
        Me.MailingsRibbonPage1.Name = "MailingsRibbonPage1"
        '
        'MailMergeRibbonPageGroup1
        '
        Me.MailMergeRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.InsertMergeFieldItem1)
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.ShowAllFieldCodesItem1)
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.ShowAllFieldResultsItem1)
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.ToggleViewMergedDataItem1, "")
        Me.MailMergeRibbonPageGroup1.Name = "MailMergeRibbonPageGroup1"
        '
        'FileRibbonPage1
        '
        Me.FileRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonRibbonPageGroup1})
        Me.FileRibbonPage1.Name = "FileRibbonPage1"
        '
        'CommonRibbonPageGroup1
        '
        Me.CommonRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.QuickPrintItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.PrintItem1, "")
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.UndoItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.RedoItem1)
        Me.CommonRibbonPageGroup1.Name = "CommonRibbonPageGroup1"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grconData
        Me.GridView1.Name = "GridView1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.chkactiveclient)
        Me.GroupControl1.Controls.Add(Me.pnlRiskprofile)
        Me.GroupControl1.Controls.Add(Me.chkonlyBounceEmail)
        Me.GroupControl1.Controls.Add(Me.pnlBounceEmail)
        Me.GroupControl1.Controls.Add(Me.chkIgnoreBlankEmail)
        Me.GroupControl1.Controls.Add(Me.chkonlybankemail)
        Me.GroupControl1.Controls.Add(Me.btnImportFile)
        Me.GroupControl1.Controls.Add(Me.cboFilter)
        Me.GroupControl1.Controls.Add(Me.lblfilter)
        Me.GroupControl1.Controls.Add(Me.lblDate)
        Me.GroupControl1.Controls.Add(Me.nchkEntireDate)
        Me.GroupControl1.Controls.Add(Me.pnlDate)
        Me.GroupControl1.Controls.Add(Me.chkselectall)
        Me.GroupControl1.Controls.Add(Me.pnlAddressModify)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1028, 106)
        Me.GroupControl1.TabIndex = 12
        Me.GroupControl1.Text = "GroupControl1"
        '
        'chkactiveclient
        '
        Me.chkactiveclient.Location = New System.Drawing.Point(524, 68)
        Me.chkactiveclient.MenuManager = Me.RibbonControl1
        Me.chkactiveclient.Name = "chkactiveclient"
        Me.chkactiveclient.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkactiveclient.Properties.Appearance.Options.UseFont = True
        Me.chkactiveclient.Properties.Caption = "Actve Client Only"
        Me.chkactiveclient.Size = New System.Drawing.Size(112, 20)
        Me.chkactiveclient.TabIndex = 38
        '
        'pnlRiskprofile
        '
        Me.pnlRiskprofile.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlRiskprofile.Controls.Add(Me.chkSeniorCitizen)
        Me.pnlRiskprofile.Controls.Add(Me.cmbRiskprofile)
        Me.pnlRiskprofile.Controls.Add(Me.LabelControl3)
        Me.pnlRiskprofile.Location = New System.Drawing.Point(287, 52)
        Me.pnlRiskprofile.Name = "pnlRiskprofile"
        Me.pnlRiskprofile.Size = New System.Drawing.Size(230, 31)
        Me.pnlRiskprofile.TabIndex = 36
        Me.pnlRiskprofile.Visible = False
        '
        'chkSeniorCitizen
        '
        Me.chkSeniorCitizen.Location = New System.Drawing.Point(133, 4)
        Me.chkSeniorCitizen.MenuManager = Me.RibbonControl1
        Me.chkSeniorCitizen.Name = "chkSeniorCitizen"
        Me.chkSeniorCitizen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkSeniorCitizen.Properties.Appearance.Options.UseFont = True
        Me.chkSeniorCitizen.Properties.Caption = "Senior Citizen"
        Me.chkSeniorCitizen.Size = New System.Drawing.Size(94, 20)
        Me.chkSeniorCitizen.TabIndex = 36
        '
        'cmbRiskprofile
        '
        Me.cmbRiskprofile.Location = New System.Drawing.Point(64, 4)
        Me.cmbRiskprofile.MenuManager = Me.RibbonControl1
        Me.cmbRiskprofile.Name = "cmbRiskprofile"
        Me.cmbRiskprofile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbRiskprofile.Properties.Items.AddRange(New Object() {"", "ALL", "LOW", "Low to Mediam", "Mediam", "High to Mediam", "High", "Sr. Citizen"})
        Me.cmbRiskprofile.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbRiskprofile.Size = New System.Drawing.Size(66, 20)
        Me.cmbRiskprofile.TabIndex = 34
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(5, 7)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl3.TabIndex = 35
        Me.LabelControl3.Text = "Risk Prof."
        '
        'chkonlyBounceEmail
        '
        Me.chkonlyBounceEmail.Location = New System.Drawing.Point(693, 26)
        Me.chkonlyBounceEmail.MenuManager = Me.RibbonControl1
        Me.chkonlyBounceEmail.Name = "chkonlyBounceEmail"
        Me.chkonlyBounceEmail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkonlyBounceEmail.Properties.Appearance.Options.UseFont = True
        Me.chkonlyBounceEmail.Properties.Caption = "Only Bounce Email"
        Me.chkonlyBounceEmail.Size = New System.Drawing.Size(117, 20)
        Me.chkonlyBounceEmail.TabIndex = 30
        '
        'pnlBounceEmail
        '
        Me.pnlBounceEmail.Controls.Add(Me.ddpEmailSendEnd)
        Me.pnlBounceEmail.Controls.Add(Me.LabelControl4)
        Me.pnlBounceEmail.Controls.Add(Me.ddpEmailSendStart)
        Me.pnlBounceEmail.Controls.Add(Me.LabelControl6)
        Me.pnlBounceEmail.Location = New System.Drawing.Point(680, 39)
        Me.pnlBounceEmail.Name = "pnlBounceEmail"
        Me.pnlBounceEmail.Size = New System.Drawing.Size(353, 39)
        Me.pnlBounceEmail.TabIndex = 33
        '
        'ddpEmailSendEnd
        '
        Me.ddpEmailSendEnd.EditValue = Nothing
        Me.ddpEmailSendEnd.Location = New System.Drawing.Point(236, 16)
        Me.ddpEmailSendEnd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpEmailSendEnd.Name = "ddpEmailSendEnd"
        Me.ddpEmailSendEnd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpEmailSendEnd.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpEmailSendEnd.Size = New System.Drawing.Size(102, 20)
        Me.ddpEmailSendEnd.TabIndex = 10
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(10, 19)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Email Send Date"
        '
        'ddpEmailSendStart
        '
        Me.ddpEmailSendStart.EditValue = Nothing
        Me.ddpEmailSendStart.Location = New System.Drawing.Point(99, 16)
        Me.ddpEmailSendStart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpEmailSendStart.Name = "ddpEmailSendStart"
        Me.ddpEmailSendStart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpEmailSendStart.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpEmailSendStart.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpEmailSendStart.Size = New System.Drawing.Size(100, 20)
        Me.ddpEmailSendStart.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(210, 17)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(13, 14)
        Me.LabelControl6.TabIndex = 11
        Me.LabelControl6.Text = "To:"
        '
        'chkIgnoreBlankEmail
        '
        Me.chkIgnoreBlankEmail.Location = New System.Drawing.Point(523, 30)
        Me.chkIgnoreBlankEmail.MenuManager = Me.RibbonControl1
        Me.chkIgnoreBlankEmail.Name = "chkIgnoreBlankEmail"
        Me.chkIgnoreBlankEmail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkIgnoreBlankEmail.Properties.Appearance.Options.UseFont = True
        Me.chkIgnoreBlankEmail.Properties.Caption = "Ignore Блан Email Ids"
        Me.chkIgnoreBlankEmail.Size = New System.Drawing.Size(130, 20)
        Me.chkIgnoreBlankEmail.TabIndex = 31
        '
        'chkonlybankemail
        '
        Me.chkonlybankemail.Location = New System.Drawing.Point(524, 50)
        Me.chkonlybankemail.MenuManager = Me.RibbonControl1
        Me.chkonlybankemail.Name = "chkonlybankemail"
        Me.chkonlybankemail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkonlybankemail.Properties.Appearance.Options.UseFont = True
        Me.chkonlybankemail.Properties.Caption = "Only Email Services"
        Me.chkonlybankemail.Size = New System.Drawing.Size(130, 20)
        Me.chkonlybankemail.TabIndex = 29
        '
        'btnImportFile
        '
        Me.btnImportFile.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportFile.Appearance.Options.UseFont = True
        Me.btnImportFile.Location = New System.Drawing.Point(424, 29)
        Me.btnImportFile.Name = "btnImportFile"
        Me.btnImportFile.Size = New System.Drawing.Size(75, 23)
        Me.btnImportFile.TabIndex = 28
        Me.btnImportFile.Text = "ImportFile"
        '
        'cboFilter
        '
        Me.cboFilter.Location = New System.Drawing.Point(323, 31)
        Me.cboFilter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFilter.Properties.Appearance.Options.UseFont = True
        Me.cboFilter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFilter.Properties.Items.AddRange(New Object() {"", "Boundce", "Full Body", "Delivered", "Account Number"})
        Me.cboFilter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboFilter.Size = New System.Drawing.Size(95, 20)
        Me.cboFilter.TabIndex = 27
        '
        'lblfilter
        '
        Me.lblfilter.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilter.Appearance.Options.UseFont = True
        Me.lblfilter.Location = New System.Drawing.Point(291, 34)
        Me.lblfilter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblfilter.Name = "lblfilter"
        Me.lblfilter.Size = New System.Drawing.Size(26, 14)
        Me.lblfilter.TabIndex = 26
        Me.lblfilter.Text = "Filter:"
        '
        'lblDate
        '
        Me.lblDate.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.lblDate.Appearance.Options.UseFont = True
        Me.lblDate.Location = New System.Drawing.Point(62, 24)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(24, 14)
        Me.lblDate.TabIndex = 16
        Me.lblDate.Text = "Date:"
        '
        'nchkEntireDate
        '
        Me.nchkEntireDate.Location = New System.Drawing.Point(7, 21)
        Me.nchkEntireDate.MenuManager = Me.RibbonControl1
        Me.nchkEntireDate.Name = "nchkEntireDate"
        Me.nchkEntireDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.nchkEntireDate.Properties.Appearance.Options.UseFont = True
        Me.nchkEntireDate.Properties.Caption = "Entire"
        Me.nchkEntireDate.Size = New System.Drawing.Size(51, 20)
        Me.nchkEntireDate.TabIndex = 13
        '
        'pnlDate
        '
        Me.pnlDate.Controls.Add(Me.lbldatecriteria)
        Me.pnlDate.Controls.Add(Me.cboDateCriteria)
        Me.pnlDate.Controls.Add(Me.ddpTodate)
        Me.pnlDate.Controls.Add(Me.lbldatefrom)
        Me.pnlDate.Controls.Add(Me.ddpFromdate)
        Me.pnlDate.Controls.Add(Me.lblDateTo)
        Me.pnlDate.Location = New System.Drawing.Point(2, 33)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(274, 55)
        Me.pnlDate.TabIndex = 14
        '
        'lbldatecriteria
        '
        Me.lbldatecriteria.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.lbldatecriteria.Appearance.Options.UseFont = True
        Me.lbldatecriteria.Location = New System.Drawing.Point(10, 8)
        Me.lbldatecriteria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatecriteria.Name = "lbldatecriteria"
        Me.lbldatecriteria.Size = New System.Drawing.Size(65, 14)
        Me.lbldatecriteria.TabIndex = 38
        Me.lbldatecriteria.Text = "Date Criteria: "
        '
        'cboDateCriteria
        '
        Me.cboDateCriteria.Location = New System.Drawing.Point(78, 5)
        Me.cboDateCriteria.MenuManager = Me.RibbonControl1
        Me.cboDateCriteria.Name = "cboDateCriteria"
        Me.cboDateCriteria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDateCriteria.Properties.Items.AddRange(New Object() {"Trade_Trans_Date", "Payment_Trans_Date", "AMC Due Date", "DOB Due Date"})
        Me.cboDateCriteria.Size = New System.Drawing.Size(189, 20)
        Me.cboDateCriteria.TabIndex = 37
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(168, 28)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Size = New System.Drawing.Size(99, 20)
        Me.ddpTodate.TabIndex = 10
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatefrom.Appearance.Options.UseFont = True
        Me.lbldatefrom.Location = New System.Drawing.Point(11, 31)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatefrom.Name = "lbldatefrom"
        Me.lbldatefrom.Size = New System.Drawing.Size(25, 14)
        Me.lbldatefrom.TabIndex = 8
        Me.lbldatefrom.Text = "From"
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(44, 28)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromdate.Name = "ddpFromdate"
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromdate.Size = New System.Drawing.Size(99, 20)
        Me.ddpFromdate.TabIndex = 7
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Appearance.Options.UseFont = True
        Me.lblDateTo.Location = New System.Drawing.Point(149, 31)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(13, 14)
        Me.lblDateTo.TabIndex = 11
        Me.lblDateTo.Text = "To:"
        '
        'chkselectall
        '
        Me.chkselectall.Location = New System.Drawing.Point(2, 86)
        Me.chkselectall.MenuManager = Me.RibbonControl1
        Me.chkselectall.Name = "chkselectall"
        Me.chkselectall.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselectall.Properties.Appearance.Options.UseFont = True
        Me.chkselectall.Properties.Caption = "Select All"
        Me.chkselectall.Size = New System.Drawing.Size(75, 20)
        Me.chkselectall.TabIndex = 1
        '
        'pnlAddressModify
        '
        Me.pnlAddressModify.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlAddressModify.Controls.Add(Me.chkSendOnBothaddress)
        Me.pnlAddressModify.Location = New System.Drawing.Point(287, 53)
        Me.pnlAddressModify.Name = "pnlAddressModify"
        Me.pnlAddressModify.Size = New System.Drawing.Size(230, 31)
        Me.pnlAddressModify.TabIndex = 37
        Me.pnlAddressModify.Visible = False
        '
        'chkSendOnBothaddress
        '
        Me.chkSendOnBothaddress.Location = New System.Drawing.Point(8, 6)
        Me.chkSendOnBothaddress.MenuManager = Me.RibbonControl1
        Me.chkSendOnBothaddress.Name = "chkSendOnBothaddress"
        Me.chkSendOnBothaddress.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkSendOnBothaddress.Properties.Appearance.Options.UseFont = True
        Me.chkSendOnBothaddress.Properties.Caption = "Send OnBoth address"
        Me.chkSendOnBothaddress.Size = New System.Drawing.Size(178, 20)
        Me.chkSendOnBothaddress.TabIndex = 36
        '
        'tabpagLetter
        '
        Me.tabpagLetter.Controls.Add(Me.dataNavigator)
        Me.tabpagLetter.Controls.Add(Me.RichEditControl1)
        Me.tabpagLetter.Name = "tabpagLetter"
        Me.tabpagLetter.Size = New System.Drawing.Size(1028, 320)
        Me.tabpagLetter.Text = "Letter"
        '
        'dataNavigator
        '
        Me.dataNavigator.Buttons.Append.Visible = False
        Me.dataNavigator.Buttons.CancelEdit.Visible = False
        Me.dataNavigator.Buttons.EndEdit.Visible = False
        Me.dataNavigator.Buttons.NextPage.Visible = False
        Me.dataNavigator.Buttons.PrevPage.Visible = False
        Me.dataNavigator.Buttons.Remove.Visible = False
        Me.dataNavigator.Location = New System.Drawing.Point(735, 22)
        Me.dataNavigator.Name = "dataNavigator"
        Me.dataNavigator.Size = New System.Drawing.Size(169, 24)
        Me.dataNavigator.TabIndex = 15
        Me.dataNavigator.Text = "DataNavigator1"
        Me.dataNavigator.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'tbpagPrintPreview
        '
        Me.tbpagPrintPreview.Controls.Add(Me.RichEditControl3)
        Me.tbpagPrintPreview.Name = "tbpagPrintPreview"
        Me.tbpagPrintPreview.Size = New System.Drawing.Size(1028, 320)
        Me.tbpagPrintPreview.Text = "Print Preview"
        '
        'RichEditControl3
        '
        Me.RichEditControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichEditControl3.Location = New System.Drawing.Point(0, 0)
        Me.RichEditControl3.MenuManager = Me.RibbonControl1
        Me.RichEditControl3.Name = "RichEditControl3"
        Me.RichEditControl3.Options.DocumentSaveOptions.CurrentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
        Me.RichEditControl3.ReadOnly = True
        Me.RichEditControl3.Size = New System.Drawing.Size(1028, 320)
        Me.RichEditControl3.TabIndex = 0
        '
        'tbpagEmailBody
        '
        Me.tbpagEmailBody.Controls.Add(Me.rchtxtEmailBody)
        Me.tbpagEmailBody.Name = "tbpagEmailBody"
        Me.tbpagEmailBody.Size = New System.Drawing.Size(1028, 320)
        Me.tbpagEmailBody.Text = "E_Mail Body"
        '
        'rchtxtEmailBody
        '
        Me.rchtxtEmailBody.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.rchtxtEmailBody.Appearance.Text.BackColor = System.Drawing.Color.Teal
        Me.rchtxtEmailBody.Appearance.Text.Options.UseBackColor = True
        Me.rchtxtEmailBody.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.rchtxtEmailBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtxtEmailBody.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.rchtxtEmailBody.Location = New System.Drawing.Point(0, 0)
        Me.rchtxtEmailBody.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rchtxtEmailBody.MenuManager = Me.RibbonControl1
        Me.rchtxtEmailBody.Name = "rchtxtEmailBody"
        Me.rchtxtEmailBody.Options.AutoCorrect.UseSpellCheckerSuggestions = True
        Me.rchtxtEmailBody.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtEmailBody.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtEmailBody.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtEmailBody.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtEmailBody.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtEmailBody.Size = New System.Drawing.Size(1028, 320)
        Me.rchtxtEmailBody.TabIndex = 6
        Me.rchtxtEmailBody.Views.PrintLayoutView.BackColor = System.Drawing.Color.CadetBlue
        Me.rchtxtEmailBody.Views.SimpleView.BackColor = System.Drawing.Color.White
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdWhatsApp)
        Me.PanelControl1.Controls.Add(Me.chkIndividualPdf)
        Me.PanelControl1.Controls.Add(Me.cmdPrint)
        Me.PanelControl1.Controls.Add(Me.cbosublettername)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.RichEditControl2)
        Me.PanelControl1.Controls.Add(Me.cmdmail)
        Me.PanelControl1.Controls.Add(Me.cmdRefresh)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.CboLetterName)
        Me.PanelControl1.Controls.Add(Me.CmdExit)
        Me.PanelControl1.Controls.Add(Me.cTxtLetterDesc)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1030, 75)
        Me.PanelControl1.TabIndex = 13
        '
        'cmdWhatsApp
        '
        Me.cmdWhatsApp.ImageOptions.Image = CType(resources.GetObject("cmdWhatsApp.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdWhatsApp.Location = New System.Drawing.Point(686, 11)
        Me.cmdWhatsApp.Name = "cmdWhatsApp"
        Me.cmdWhatsApp.Size = New System.Drawing.Size(40, 37)
        Me.cmdWhatsApp.TabIndex = 15
        '
        'chkIndividualPdf
        '
        Me.chkIndividualPdf.Location = New System.Drawing.Point(968, 43)
        Me.chkIndividualPdf.MenuManager = Me.RibbonControl1
        Me.chkIndividualPdf.Name = "chkIndividualPdf"
        Me.chkIndividualPdf.Properties.Caption = "ind_PDF File"
        Me.chkIndividualPdf.Size = New System.Drawing.Size(76, 20)
        Me.chkIndividualPdf.TabIndex = 14
        '
        'cmdPrint
        '
        Me.cmdPrint.ImageOptions.Image = CType(resources.GetObject("cmdPrint.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrint.Location = New System.Drawing.Point(727, 11)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(40, 37)
        Me.cmdPrint.TabIndex = 13
        '
        'cbosublettername
        '
        Me.cbosublettername.Location = New System.Drawing.Point(129, 44)
        Me.cbosublettername.Name = "cbosublettername"
        Me.cbosublettername.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbosublettername.Properties.Items.AddRange(New Object() {"Blank", "Risk Profile", "Full Body", "Delivery", "EmailReports", "Attachment"})
        Me.cbosublettername.Size = New System.Drawing.Size(413, 20)
        Me.cbosublettername.TabIndex = 12
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(10, 47)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(99, 14)
        Me.LabelControl5.TabIndex = 11
        Me.LabelControl5.Text = "Letter Sub Category"
        '
        'RichEditControl2
        '
        Me.RichEditControl2.Location = New System.Drawing.Point(819, 28)
        Me.RichEditControl2.MenuManager = Me.RibbonControl1
        Me.RichEditControl2.Name = "RichEditControl2"
        Me.RichEditControl2.Options.DocumentSaveOptions.CurrentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
        Me.RichEditControl2.Size = New System.Drawing.Size(43, 20)
        Me.RichEditControl2.TabIndex = 10
        Me.RichEditControl2.Visible = False
        '
        'cmdmail
        '
        Me.cmdmail.ImageOptions.Image = CType(resources.GetObject("cmdmail.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdmail.Location = New System.Drawing.Point(642, 11)
        Me.cmdmail.Name = "cmdmail"
        Me.cmdmail.Size = New System.Drawing.Size(40, 37)
        Me.cmdmail.TabIndex = 8
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.Location = New System.Drawing.Point(596, 11)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(40, 37)
        Me.cmdRefresh.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(234, 17)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Letter Desc"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(10, 17)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Letter Name"
        '
        'CboLetterName
        '
        Me.CboLetterName.Location = New System.Drawing.Point(75, 16)
        Me.CboLetterName.Name = "CboLetterName"
        Me.CboLetterName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboLetterName.Properties.Items.AddRange(New Object() {"Blank", "Risk Profile"})
        Me.CboLetterName.Size = New System.Drawing.Size(153, 20)
        Me.CboLetterName.TabIndex = 4
        '
        'CmdExit
        '
        Me.CmdExit.ImageOptions.Image = CType(resources.GetObject("CmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(773, 11)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(43, 37)
        Me.CmdExit.TabIndex = 3
        '
        'cTxtLetterDesc
        '
        Me.cTxtLetterDesc.Location = New System.Drawing.Point(293, 14)
        Me.cTxtLetterDesc.Name = "cTxtLetterDesc"
        Me.cTxtLetterDesc.Size = New System.Drawing.Size(249, 20)
        Me.cTxtLetterDesc.TabIndex = 0
        '
        'RichEditBarController1
        '
        Me.RichEditBarController1.BarItems.Add(Me.PasteItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CopyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PasteSpecialItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontNameItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeIncreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeDecreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontBoldItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontItalicItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSuperscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSubscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextUpperCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextLowerCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ClearFormattingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleBulletedListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleNumberingListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleMultiLevelListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.DecreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.IncreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowWhitespaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowLineSpacingFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.GalleryChangeStyleItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FindItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ReplaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertMergeFieldItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowAllFieldCodesItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowAllFieldResultsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleViewMergedDataItem1)
        Me.RichEditBarController1.Control = Me.RichEditControl1
        '
        'RichEditBarController2
        '
        Me.RichEditBarController2.BarItems.Add(Me.QuickPrintItem1)
        Me.RichEditBarController2.BarItems.Add(Me.PrintItem1)
        Me.RichEditBarController2.BarItems.Add(Me.PrintPreviewItem1)
        Me.RichEditBarController2.BarItems.Add(Me.UndoItem1)
        Me.RichEditBarController2.BarItems.Add(Me.RedoItem1)
        Me.RichEditBarController2.Control = Me.RichEditControl3
        '
        'FrmMailMergeNewRichedit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 575)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.RibbonControl1)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmMailMergeNewRichedit.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMailMergeNewRichedit"
        Me.Text = "Mail Merge"
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tabpagGrid.ResumeLayout(False)
        CType(Me.grconData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwdata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkactiveclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlRiskprofile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRiskprofile.ResumeLayout(False)
        Me.pnlRiskprofile.PerformLayout()
        CType(Me.chkSeniorCitizen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRiskprofile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkonlyBounceEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlBounceEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBounceEmail.ResumeLayout(False)
        Me.pnlBounceEmail.PerformLayout()
        CType(Me.ddpEmailSendEnd.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEmailSendEnd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEmailSendStart.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpEmailSendStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIgnoreBlankEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkonlybankemail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkEntireDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlDate.PerformLayout()
        CType(Me.cboDateCriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlAddressModify, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddressModify.ResumeLayout(False)
        CType(Me.chkSendOnBothaddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpagLetter.ResumeLayout(False)
        Me.tbpagPrintPreview.ResumeLayout(False)
        Me.tbpagEmailBody.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkIndividualPdf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbosublettername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboLetterName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtLetterDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RichEditBarController2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
