Partial Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLetterSetting))
        Dim OptionsSpelling1 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim SpellCheckerDictionary1 As DevExpress.XtraSpellChecker.SpellCheckerDictionary = New DevExpress.XtraSpellChecker.SpellCheckerDictionary()
        Dim OptionsSpelling2 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling3 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Dim OptionsSpelling4 As DevExpress.XtraSpellChecker.OptionsSpelling = New DevExpress.XtraSpellChecker.OptionsSpelling()
        Me.imgLetterSetting = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.ClipboardBar1 = New DevExpress.XtraRichEdit.UI.ClipboardBar()
        Me.CutItem1 = New DevExpress.XtraRichEdit.UI.CutItem()
        Me.CopyItem1 = New DevExpress.XtraRichEdit.UI.CopyItem()
        Me.PasteItem1 = New DevExpress.XtraRichEdit.UI.PasteItem()
        Me.PasteSpecialItem1 = New DevExpress.XtraRichEdit.UI.PasteSpecialItem()
        Me.FontBar1 = New DevExpress.XtraRichEdit.UI.FontBar()
        Me.ChangeFontNameItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontNameItem()
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
        Me.ChangeFontSizeItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontSizeItem()
        Me.RepositoryItemRichEditFontSizeEdit1 = New DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit()
        Me.rchtxtpara = New DevExpress.XtraRichEdit.RichEditControl()
        Me.SpellChecker = New DevExpress.XtraSpellChecker.SpellChecker(Me.components)
        Me.rchtxtFooter = New DevExpress.XtraRichEdit.RichEditControl()
        Me.rchtxtEmailBody = New DevExpress.XtraRichEdit.RichEditControl()
        Me.ChangeFontColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontColorItem()
        Me.ChangeFontBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem()
        Me.ToggleFontBoldItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontBoldItem()
        Me.ToggleFontItalicItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontItalicItem()
        Me.ToggleFontUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem()
        Me.ToggleFontDoubleUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem()
        Me.ToggleFontStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem()
        Me.ToggleFontDoubleStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem()
        Me.ToggleFontSuperscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem()
        Me.ToggleFontSubscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem()
        Me.ChangeTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ChangeTextCaseItem()
        Me.MakeTextUpperCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem()
        Me.MakeTextLowerCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem()
        Me.ToggleTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ToggleTextCaseItem()
        Me.FontSizeIncreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem()
        Me.FontSizeDecreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem()
        Me.ClearFormattingItem1 = New DevExpress.XtraRichEdit.UI.ClearFormattingItem()
        Me.ShowFontFormItem1 = New DevExpress.XtraRichEdit.UI.ShowFontFormItem()
        Me.ParagraphBar1 = New DevExpress.XtraRichEdit.UI.ParagraphBar()
        Me.ToggleParagraphAlignmentLeftItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem()
        Me.ToggleParagraphAlignmentCenterItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem()
        Me.ToggleParagraphAlignmentRightItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem()
        Me.ToggleParagraphAlignmentJustifyItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem()
        Me.ChangeParagraphLineSpacingItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem()
        Me.SetSingleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem()
        Me.SetSesquialteralParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem()
        Me.SetDoubleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem()
        Me.ShowLineSpacingFormItem1 = New DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem()
        Me.AddSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem()
        Me.RemoveSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem()
        Me.AddSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem()
        Me.RemoveSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem()
        Me.ToggleBulletedListItem1 = New DevExpress.XtraRichEdit.UI.ToggleBulletedListItem()
        Me.ToggleNumberingListItem1 = New DevExpress.XtraRichEdit.UI.ToggleNumberingListItem()
        Me.ToggleMultiLevelListItem1 = New DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem()
        Me.DecreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.DecreaseIndentItem()
        Me.IncreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.IncreaseIndentItem()
        Me.ToggleShowWhitespaceItem1 = New DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem()
        Me.ShowParagraphFormItem1 = New DevExpress.XtraRichEdit.UI.ShowParagraphFormItem()
        Me.StylesBar1 = New DevExpress.XtraRichEdit.UI.StylesBar()
        Me.ChangeStyleItem1 = New DevExpress.XtraRichEdit.UI.ChangeStyleItem()
        Me.RepositoryItemRichEditStyleEdit1 = New DevExpress.XtraRichEdit.Design.RepositoryItemRichEditStyleEdit()
        Me.btnSpellChk = New DevExpress.XtraBars.BarButtonItem()
        Me.EditingBar1 = New DevExpress.XtraRichEdit.UI.EditingBar()
        Me.FindItem1 = New DevExpress.XtraRichEdit.UI.FindItem()
        Me.ReplaceItem1 = New DevExpress.XtraRichEdit.UI.ReplaceItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.RepositoryItemRichTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit()
        Me.RichEditBarController1 = New DevExpress.XtraRichEdit.UI.RichEditBarController()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.cmddefaultsave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmddefaultSetting = New DevExpress.XtraEditors.SimpleButton()
        Me.leFirmName = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdOk = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tbPagPara = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagFooter = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpageHeader = New DevExpress.XtraTab.XtraTabPage()
        Me.gcSetting = New DevExpress.XtraGrid.GridControl()
        Me.grvwSetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpaglinks = New DevExpress.XtraTab.XtraTabPage()
        Me.gclinks = New DevExpress.XtraGrid.GridControl()
        Me.grvwLinks = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabpagcomp = New DevExpress.XtraTab.XtraTabPage()
        Me.gcCompliance = New DevExpress.XtraGrid.GridControl()
        Me.grvwCompliance = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabpagDP = New DevExpress.XtraTab.XtraTabPage()
        Me.grconDP = New DevExpress.XtraGrid.GridControl()
        Me.grvwDP = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabpagEmailBody = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.pcr_tab_page = New DevExpress.XtraTab.XtraTabPage()
        Me.pcrpanel = New DevExpress.XtraEditors.PanelControl()
        Me.lblTodate = New DevExpress.XtraEditors.LabelControl()
        Me.lblOption = New DevExpress.XtraEditors.LabelControl()
        Me.leoption = New DevExpress.XtraEditors.LookUpEdit()
        Me.leRequestdesc = New DevExpress.XtraEditors.LookUpEdit()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.rchtxtpcrbody = New DevExpress.XtraRichEdit.RichEditControl()
        CType(Me.imgLetterSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichEditStyleEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.leFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tbPagPara.SuspendLayout()
        Me.tbpagFooter.SuspendLayout()
        Me.tbpageHeader.SuspendLayout()
        CType(Me.gcSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpaglinks.SuspendLayout()
        CType(Me.gclinks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpagcomp.SuspendLayout()
        CType(Me.gcCompliance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCompliance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpagDP.SuspendLayout()
        CType(Me.grconDP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabpagEmailBody.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcr_tab_page.SuspendLayout()
        CType(Me.pcrpanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcrpanel.SuspendLayout()
        CType(Me.leoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRequestdesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgLetterSetting
        '
        Me.imgLetterSetting.ImageSize = New System.Drawing.Size(28, 28)
        Me.imgLetterSetting.ImageStream = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5597949)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgLetterSetting.Images.SetKeyName(0, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1870649))
        Me.imgLetterSetting.Images.SetKeyName(1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1870668))
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.ClipboardBar1, Me.FontBar1, Me.ParagraphBar1, Me.StylesBar1, Me.EditingBar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.HideBarsWhenMerging = False
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CutItem1, Me.CopyItem1, Me.PasteItem1, Me.PasteSpecialItem1, Me.ChangeFontNameItem1, Me.ChangeFontSizeItem1, Me.ChangeFontColorItem1, Me.ChangeFontBackColorItem1, Me.ToggleFontBoldItem1, Me.ToggleFontItalicItem1, Me.ToggleFontUnderlineItem1, Me.ToggleFontDoubleUnderlineItem1, Me.ToggleFontStrikeoutItem1, Me.ToggleFontDoubleStrikeoutItem1, Me.ToggleFontSuperscriptItem1, Me.ToggleFontSubscriptItem1, Me.ChangeTextCaseItem1, Me.MakeTextUpperCaseItem1, Me.MakeTextLowerCaseItem1, Me.ToggleTextCaseItem1, Me.FontSizeIncreaseItem1, Me.FontSizeDecreaseItem1, Me.ClearFormattingItem1, Me.ShowFontFormItem1, Me.ToggleParagraphAlignmentLeftItem1, Me.ToggleParagraphAlignmentCenterItem1, Me.ToggleParagraphAlignmentRightItem1, Me.ToggleParagraphAlignmentJustifyItem1, Me.ChangeParagraphLineSpacingItem1, Me.SetSingleParagraphSpacingItem1, Me.SetSesquialteralParagraphSpacingItem1, Me.SetDoubleParagraphSpacingItem1, Me.ShowLineSpacingFormItem1, Me.AddSpacingBeforeParagraphItem1, Me.RemoveSpacingBeforeParagraphItem1, Me.AddSpacingAfterParagraphItem1, Me.RemoveSpacingAfterParagraphItem1, Me.ToggleBulletedListItem1, Me.ToggleNumberingListItem1, Me.ToggleMultiLevelListItem1, Me.DecreaseIndentItem1, Me.IncreaseIndentItem1, Me.ToggleShowWhitespaceItem1, Me.ShowParagraphFormItem1, Me.ChangeStyleItem1, Me.FindItem1, Me.ReplaceItem1, Me.btnSpellChk})
        Me.BarManager1.MaxItemId = 49
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemFontEdit1, Me.RepositoryItemRichEditFontSizeEdit1, Me.RepositoryItemRichEditStyleEdit1, Me.RepositoryItemRichTextEdit1})
        '
        'ClipboardBar1
        '
        Me.ClipboardBar1.Control = Me.rchtxtpara
        Me.ClipboardBar1.DockCol = 1
        Me.ClipboardBar1.DockRow = 0
        Me.ClipboardBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ClipboardBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.CutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PasteItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PasteSpecialItem1)})
        Me.ClipboardBar1.Offset = 718
        Me.ClipboardBar1.OptionsBar.AllowQuickCustomization = False
        Me.ClipboardBar1.OptionsBar.DisableClose = True
        '
        'CutItem1
        '
        Me.CutItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598006)), System.Drawing.Image)
        Me.CutItem1.Id = 0
        Me.CutItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598035)), System.Drawing.Image)
        Me.CutItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332798)
        '
        'CopyItem1
        '
        Me.CopyItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598074)), System.Drawing.Image)
        Me.CopyItem1.Id = 1
        Me.CopyItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598105)), System.Drawing.Image)
        Me.CopyItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332815)
        '
        'PasteItem1
        '
        Me.PasteItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598146)), System.Drawing.Image)
        Me.PasteItem1.Id = 2
        Me.PasteItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598179)), System.Drawing.Image)
        Me.PasteItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332777)
        '
        'PasteSpecialItem1
        '
        Me.PasteSpecialItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598222)), System.Drawing.Image)
        Me.PasteSpecialItem1.Id = 3
        Me.PasteSpecialItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598269)), System.Drawing.Image)
        Me.PasteSpecialItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332834)
        '
        'FontBar1
        '
        Me.FontBar1.Control = Me.rchtxtpara
        Me.FontBar1.DockCol = 0
        Me.FontBar1.DockRow = 0
        Me.FontBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FontBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontNameItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontSizeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontColorItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontBackColorItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontBoldItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontItalicItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontUnderlineItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontDoubleUnderlineItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontStrikeoutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontDoubleStrikeoutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontSuperscriptItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontSubscriptItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeTextCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FontSizeIncreaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FontSizeDecreaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ClearFormattingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowFontFormItem1)})
        Me.FontBar1.OptionsBar.AllowQuickCustomization = False
        Me.FontBar1.OptionsBar.DisableClose = True
        '
        'ChangeFontNameItem1
        '
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Id = 4
        Me.ChangeFontNameItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1219310)
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1212749)
        '
        'ChangeFontSizeItem1
        '
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Id = 5
        Me.ChangeFontSizeItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1219349)
        '
        'RepositoryItemRichEditFontSizeEdit1
        '
        Me.RepositoryItemRichEditFontSizeEdit1.AutoHeight = False
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Me.rchtxtpara
        Me.RepositoryItemRichEditFontSizeEdit1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332869)
        '
        'rchtxtpara
        '
        Me.rchtxtpara.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.rchtxtpara.Appearance.Text.BackColor = System.Drawing.Color.Teal
        Me.rchtxtpara.Appearance.Text.Options.UseBackColor = True
        Me.rchtxtpara.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.rchtxtpara.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtxtpara.Location = New System.Drawing.Point(0, 0)
        Me.rchtxtpara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rchtxtpara.MenuManager = Me.BarManager1
        Me.rchtxtpara.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598326)
        Me.rchtxtpara.Options.AutoCorrect.UseSpellCheckerSuggestions = True
        Me.rchtxtpara.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtpara.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtpara.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtpara.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.rchtxtpara.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtpara.Options.MailMerge.KeepLastParagraph = False
        Me.rchtxtpara.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.SpellChecker.SetShowSpellCheckMenu(Me.rchtxtpara, False)
        Me.rchtxtpara.Size = New System.Drawing.Size(903, 369)
        Me.rchtxtpara.SpellChecker = Me.SpellChecker
        Me.SpellChecker.SetSpellCheckerOptions(Me.rchtxtpara, OptionsSpelling1)
        Me.rchtxtpara.TabIndex = 3
        Me.rchtxtpara.Views.PrintLayoutView.BackColor = System.Drawing.Color.CadetBlue
        Me.rchtxtpara.Views.SimpleView.BackColor = System.Drawing.Color.White
        '
        'SpellChecker
        '
        Me.SpellChecker.Culture = New System.Globalization.CultureInfo(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3664420))
        SpellCheckerDictionary1.AlphabetPath = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3018837)
        SpellCheckerDictionary1.CacheKey = Nothing
        SpellCheckerDictionary1.Culture = New System.Globalization.CultureInfo(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3664420))
        SpellCheckerDictionary1.DictionaryPath = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3018837)
        SpellCheckerDictionary1.Encoding = System.Text.Encoding.GetEncoding(437)
        Me.SpellChecker.Dictionaries.Add(SpellCheckerDictionary1)
        Me.SpellChecker.OptionsSpelling.CheckFromCursorPos = DevExpress.Utils.DefaultBoolean.[True]
        Me.SpellChecker.OptionsSpelling.CheckSelectedTextFirst = DevExpress.Utils.DefaultBoolean.[True]
        Me.SpellChecker.OptionsSpelling.IgnoreMixedCaseWords = DevExpress.Utils.DefaultBoolean.[False]
        Me.SpellChecker.OptionsSpelling.IgnoreRepeatedWords = DevExpress.Utils.DefaultBoolean.[True]
        Me.SpellChecker.OptionsSpelling.IgnoreUpperCaseWords = DevExpress.Utils.DefaultBoolean.[False]
        Me.SpellChecker.ParentContainer = Nothing
        Me.SpellChecker.SpellCheckMode = DevExpress.XtraSpellChecker.SpellCheckMode.AsYouType
        Me.SpellChecker.UseSharedDictionaries = False
        '
        'rchtxtFooter
        '
        Me.rchtxtFooter.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.rchtxtFooter.Appearance.Text.BackColor = System.Drawing.Color.Teal
        Me.rchtxtFooter.Appearance.Text.Options.UseBackColor = True
        Me.rchtxtFooter.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.rchtxtFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtxtFooter.Location = New System.Drawing.Point(0, 0)
        Me.rchtxtFooter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rchtxtFooter.MenuManager = Me.BarManager1
        Me.rchtxtFooter.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598347)
        Me.rchtxtFooter.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtFooter.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtFooter.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtFooter.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.rchtxtFooter.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtFooter.Options.MailMerge.KeepLastParagraph = False
        Me.rchtxtFooter.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.SpellChecker.SetShowSpellCheckMenu(Me.rchtxtFooter, False)
        Me.rchtxtFooter.Size = New System.Drawing.Size(903, 369)
        Me.rchtxtFooter.SpellChecker = Me.SpellChecker
        Me.SpellChecker.SetSpellCheckerOptions(Me.rchtxtFooter, OptionsSpelling2)
        Me.rchtxtFooter.TabIndex = 4
        Me.rchtxtFooter.Views.PrintLayoutView.BackColor = System.Drawing.Color.CadetBlue
        Me.rchtxtFooter.Views.SimpleView.BackColor = System.Drawing.Color.White
        '
        'rchtxtEmailBody
        '
        Me.rchtxtEmailBody.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.rchtxtEmailBody.Appearance.Text.BackColor = System.Drawing.Color.Teal
        Me.rchtxtEmailBody.Appearance.Text.Options.UseBackColor = True
        Me.rchtxtEmailBody.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.rchtxtEmailBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtxtEmailBody.Location = New System.Drawing.Point(2, 2)
        Me.rchtxtEmailBody.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rchtxtEmailBody.MenuManager = Me.BarManager1
        Me.rchtxtEmailBody.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1900512)
        Me.rchtxtEmailBody.Options.AutoCorrect.UseSpellCheckerSuggestions = True
        Me.rchtxtEmailBody.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtEmailBody.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtEmailBody.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtEmailBody.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.rchtxtEmailBody.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtEmailBody.Options.MailMerge.KeepLastParagraph = False
        Me.rchtxtEmailBody.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.SpellChecker.SetShowSpellCheckMenu(Me.rchtxtEmailBody, False)
        Me.rchtxtEmailBody.Size = New System.Drawing.Size(899, 365)
        Me.rchtxtEmailBody.SpellChecker = Me.SpellChecker
        Me.SpellChecker.SetSpellCheckerOptions(Me.rchtxtEmailBody, OptionsSpelling3)
        Me.rchtxtEmailBody.TabIndex = 4
        Me.rchtxtEmailBody.Views.PrintLayoutView.BackColor = System.Drawing.Color.CadetBlue
        Me.rchtxtEmailBody.Views.SimpleView.BackColor = System.Drawing.Color.White
        '
        'ChangeFontColorItem1
        '
        Me.ChangeFontColorItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598372)), System.Drawing.Image)
        Me.ChangeFontColorItem1.Id = 6
        Me.ChangeFontColorItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598425)), System.Drawing.Image)
        Me.ChangeFontColorItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1222115)
        '
        'ChangeFontBackColorItem1
        '
        Me.ChangeFontBackColorItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598488)), System.Drawing.Image)
        Me.ChangeFontBackColorItem1.Id = 7
        Me.ChangeFontBackColorItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598549)), System.Drawing.Image)
        Me.ChangeFontBackColorItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333430)
        '
        'ToggleFontBoldItem1
        '
        Me.ToggleFontBoldItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598620)), System.Drawing.Image)
        Me.ToggleFontBoldItem1.Id = 8
        Me.ToggleFontBoldItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598671)), System.Drawing.Image)
        Me.ToggleFontBoldItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333026)
        '
        'ToggleFontItalicItem1
        '
        Me.ToggleFontItalicItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598732)), System.Drawing.Image)
        Me.ToggleFontItalicItem1.Id = 9
        Me.ToggleFontItalicItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598787)), System.Drawing.Image)
        Me.ToggleFontItalicItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333065)
        '
        'ToggleFontUnderlineItem1
        '
        Me.ToggleFontUnderlineItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598852)), System.Drawing.Image)
        Me.ToggleFontUnderlineItem1.Id = 10
        Me.ToggleFontUnderlineItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598913)), System.Drawing.Image)
        Me.ToggleFontUnderlineItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333108)
        '
        'ToggleFontDoubleUnderlineItem1
        '
        Me.ToggleFontDoubleUnderlineItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5598984)), System.Drawing.Image)
        Me.ToggleFontDoubleUnderlineItem1.Id = 11
        Me.ToggleFontDoubleUnderlineItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599057)), System.Drawing.Image)
        Me.ToggleFontDoubleUnderlineItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333157)
        '
        'ToggleFontStrikeoutItem1
        '
        Me.ToggleFontStrikeoutItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599140)), System.Drawing.Image)
        Me.ToggleFontStrikeoutItem1.Id = 12
        Me.ToggleFontStrikeoutItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599201)), System.Drawing.Image)
        Me.ToggleFontStrikeoutItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333218)
        '
        'ToggleFontDoubleStrikeoutItem1
        '
        Me.ToggleFontDoubleStrikeoutItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599272)), System.Drawing.Image)
        Me.ToggleFontDoubleStrikeoutItem1.Id = 13
        Me.ToggleFontDoubleStrikeoutItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599345)), System.Drawing.Image)
        Me.ToggleFontDoubleStrikeoutItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333267)
        '
        'ToggleFontSuperscriptItem1
        '
        Me.ToggleFontSuperscriptItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599428)), System.Drawing.Image)
        Me.ToggleFontSuperscriptItem1.Id = 14
        Me.ToggleFontSuperscriptItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599493)), System.Drawing.Image)
        Me.ToggleFontSuperscriptItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333328)
        '
        'ToggleFontSubscriptItem1
        '
        Me.ToggleFontSubscriptItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599568)), System.Drawing.Image)
        Me.ToggleFontSubscriptItem1.Id = 15
        Me.ToggleFontSubscriptItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599629)), System.Drawing.Image)
        Me.ToggleFontSubscriptItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333381)
        '
        'ChangeTextCaseItem1
        '
        Me.ChangeTextCaseItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599700)), System.Drawing.Image)
        Me.ChangeTextCaseItem1.Id = 16
        Me.ChangeTextCaseItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599751)), System.Drawing.Image)
        Me.ChangeTextCaseItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextUpperCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextLowerCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTextCaseItem1)})
        Me.ChangeTextCaseItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333479)
        '
        'MakeTextUpperCaseItem1
        '
        Me.MakeTextUpperCaseItem1.Id = 17
        Me.MakeTextUpperCaseItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333518)
        '
        'MakeTextLowerCaseItem1
        '
        Me.MakeTextLowerCaseItem1.Id = 18
        Me.MakeTextLowerCaseItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333563)
        '
        'ToggleTextCaseItem1
        '
        Me.ToggleTextCaseItem1.Id = 19
        Me.ToggleTextCaseItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333608)
        '
        'FontSizeIncreaseItem1
        '
        Me.FontSizeIncreaseItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599812)), System.Drawing.Image)
        Me.FontSizeIncreaseItem1.Id = 20
        Me.FontSizeIncreaseItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599867)), System.Drawing.Image)
        Me.FontSizeIncreaseItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332940)
        '
        'FontSizeDecreaseItem1
        '
        Me.FontSizeDecreaseItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599932)), System.Drawing.Image)
        Me.FontSizeDecreaseItem1.Id = 21
        Me.FontSizeDecreaseItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5599987)), System.Drawing.Image)
        Me.FontSizeDecreaseItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332983)
        '
        'ClearFormattingItem1
        '
        Me.ClearFormattingItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600052)), System.Drawing.Image)
        Me.ClearFormattingItem1.Id = 22
        Me.ClearFormattingItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600105)), System.Drawing.Image)
        Me.ClearFormattingItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333647)
        '
        'ShowFontFormItem1
        '
        Me.ShowFontFormItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600168)), System.Drawing.Image)
        Me.ShowFontFormItem1.Id = 23
        Me.ShowFontFormItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600215)), System.Drawing.Image)
        Me.ShowFontFormItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333688)
        '
        'ParagraphBar1
        '
        Me.ParagraphBar1.Control = Me.rchtxtpara
        Me.ParagraphBar1.DockCol = 0
        Me.ParagraphBar1.DockRow = 1
        Me.ParagraphBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ParagraphBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentLeftItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentCenterItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentRightItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentJustifyItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeParagraphLineSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleBulletedListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleNumberingListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleMultiLevelListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DecreaseIndentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.IncreaseIndentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowWhitespaceItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowParagraphFormItem1)})
        Me.ParagraphBar1.OptionsBar.AllowQuickCustomization = False
        Me.ParagraphBar1.OptionsBar.DisableClose = True
        '
        'ToggleParagraphAlignmentLeftItem1
        '
        Me.ToggleParagraphAlignmentLeftItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600272)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentLeftItem1.Id = 24
        Me.ToggleParagraphAlignmentLeftItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600351)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentLeftItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333948)
        '
        'ToggleParagraphAlignmentCenterItem1
        '
        Me.ToggleParagraphAlignmentCenterItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600440)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentCenterItem1.Id = 25
        Me.ToggleParagraphAlignmentCenterItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600523)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentCenterItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334015)
        '
        'ToggleParagraphAlignmentRightItem1
        '
        Me.ToggleParagraphAlignmentRightItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600616)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentRightItem1.Id = 26
        Me.ToggleParagraphAlignmentRightItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600697)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentRightItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334086)
        '
        'ToggleParagraphAlignmentJustifyItem1
        '
        Me.ToggleParagraphAlignmentJustifyItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600788)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 27
        Me.ToggleParagraphAlignmentJustifyItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600873)), System.Drawing.Image)
        Me.ToggleParagraphAlignmentJustifyItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334155)
        '
        'ChangeParagraphLineSpacingItem1
        '
        Me.ChangeParagraphLineSpacingItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5600968)), System.Drawing.Image)
        Me.ChangeParagraphLineSpacingItem1.Id = 28
        Me.ChangeParagraphLineSpacingItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601043)), System.Drawing.Image)
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)})
        Me.ChangeParagraphLineSpacingItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334279)
        '
        'SetSingleParagraphSpacingItem1
        '
        Me.SetSingleParagraphSpacingItem1.Id = 29
        Me.SetSingleParagraphSpacingItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334342)
        '
        'SetSesquialteralParagraphSpacingItem1
        '
        Me.SetSesquialteralParagraphSpacingItem1.Id = 30
        Me.SetSesquialteralParagraphSpacingItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334403)
        '
        'SetDoubleParagraphSpacingItem1
        '
        Me.SetDoubleParagraphSpacingItem1.Id = 31
        Me.SetDoubleParagraphSpacingItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334478)
        '
        'ShowLineSpacingFormItem1
        '
        Me.ShowLineSpacingFormItem1.Id = 32
        Me.ShowLineSpacingFormItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334539)
        '
        'AddSpacingBeforeParagraphItem1
        '
        Me.AddSpacingBeforeParagraphItem1.Id = 33
        Me.AddSpacingBeforeParagraphItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334588)
        '
        'RemoveSpacingBeforeParagraphItem1
        '
        Me.RemoveSpacingBeforeParagraphItem1.Id = 34
        Me.RemoveSpacingBeforeParagraphItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334649)
        '
        'AddSpacingAfterParagraphItem1
        '
        Me.AddSpacingAfterParagraphItem1.Id = 35
        Me.AddSpacingAfterParagraphItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334716)
        '
        'RemoveSpacingAfterParagraphItem1
        '
        Me.RemoveSpacingAfterParagraphItem1.Id = 36
        Me.RemoveSpacingAfterParagraphItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334775)
        '
        'ToggleBulletedListItem1
        '
        Me.ToggleBulletedListItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601128)), System.Drawing.Image)
        Me.ToggleBulletedListItem1.Id = 37
        Me.ToggleBulletedListItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601187)), System.Drawing.Image)
        Me.ToggleBulletedListItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333723)
        '
        'ToggleNumberingListItem1
        '
        Me.ToggleNumberingListItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601256)), System.Drawing.Image)
        Me.ToggleNumberingListItem1.Id = 38
        Me.ToggleNumberingListItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601317)), System.Drawing.Image)
        Me.ToggleNumberingListItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333770)
        '
        'ToggleMultiLevelListItem1
        '
        Me.ToggleMultiLevelListItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601388)), System.Drawing.Image)
        Me.ToggleMultiLevelListItem1.Id = 39
        Me.ToggleMultiLevelListItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601451)), System.Drawing.Image)
        Me.ToggleMultiLevelListItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333819)
        '
        'DecreaseIndentItem1
        '
        Me.DecreaseIndentItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601524)), System.Drawing.Image)
        Me.DecreaseIndentItem1.Id = 40
        Me.DecreaseIndentItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601575)), System.Drawing.Image)
        Me.DecreaseIndentItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333870)
        '
        'IncreaseIndentItem1
        '
        Me.IncreaseIndentItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601636)), System.Drawing.Image)
        Me.IncreaseIndentItem1.Id = 41
        Me.IncreaseIndentItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601687)), System.Drawing.Image)
        Me.IncreaseIndentItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1333909)
        '
        'ToggleShowWhitespaceItem1
        '
        Me.ToggleShowWhitespaceItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601748)), System.Drawing.Image)
        Me.ToggleShowWhitespaceItem1.Id = 42
        Me.ToggleShowWhitespaceItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601811)), System.Drawing.Image)
        Me.ToggleShowWhitespaceItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334228)
        '
        'ShowParagraphFormItem1
        '
        Me.ShowParagraphFormItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601884)), System.Drawing.Image)
        Me.ShowParagraphFormItem1.Id = 43
        Me.ShowParagraphFormItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5601941)), System.Drawing.Image)
        Me.ShowParagraphFormItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334899)
        '
        'StylesBar1
        '
        Me.StylesBar1.Control = Me.rchtxtpara
        Me.StylesBar1.DockCol = 2
        Me.StylesBar1.DockRow = 1
        Me.StylesBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.StylesBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeStyleItem1), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.KeyTip, Me.btnSpellChk, "", False, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.Standard, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602008), "")})
        Me.StylesBar1.Offset = 561
        Me.StylesBar1.OptionsBar.AllowQuickCustomization = False
        Me.StylesBar1.OptionsBar.DisableClose = True
        '
        'ChangeStyleItem1
        '
        Me.ChangeStyleItem1.Edit = Me.RepositoryItemRichEditStyleEdit1
        Me.ChangeStyleItem1.Id = 44
        Me.ChangeStyleItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334944)
        Me.ChangeStyleItem1.Width = 125
        '
        'RepositoryItemRichEditStyleEdit1
        '
        Me.RepositoryItemRichEditStyleEdit1.AutoHeight = False
        Me.RepositoryItemRichEditStyleEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditStyleEdit1.Control = Me.rchtxtpara
        Me.RepositoryItemRichEditStyleEdit1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1334977)
        '
        'btnSpellChk
        '
        Me.btnSpellChk.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602035)), System.Drawing.Image)
        Me.btnSpellChk.Id = 48
        Me.btnSpellChk.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602070)
        '
        'EditingBar1
        '
        Me.EditingBar1.Control = Me.rchtxtpara
        Me.EditingBar1.DockCol = 1
        Me.EditingBar1.DockRow = 1
        Me.EditingBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.EditingBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FindItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ReplaceItem1)})
        Me.EditingBar1.Offset = 388
        Me.EditingBar1.OptionsBar.AllowQuickCustomization = False
        Me.EditingBar1.OptionsBar.DisableClose = True
        '
        'FindItem1
        '
        Me.FindItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602093)), System.Drawing.Image)
        Me.FindItem1.Id = 45
        Me.FindItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602124)), System.Drawing.Image)
        Me.FindItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1335087)
        '
        'ReplaceItem1
        '
        Me.ReplaceItem1.Glyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602165)), System.Drawing.Image)
        Me.ReplaceItem1.Id = 46
        Me.ReplaceItem1.LargeGlyph = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602202)), System.Drawing.Image)
        Me.ReplaceItem1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1335106)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(913, 80)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 526)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(913, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 80)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 446)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(913, 80)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 446)
        '
        'RepositoryItemRichTextEdit1
        '
        Me.RepositoryItemRichTextEdit1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602249)
        Me.RepositoryItemRichTextEdit1.ShowCaretInReadOnly = False
        '
        'RichEditBarController1
        '
        Me.RichEditBarController1.BarItems.Add(Me.CutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CopyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PasteItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PasteSpecialItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontNameItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontBoldItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontItalicItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSuperscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSubscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextUpperCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextLowerCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeIncreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeDecreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ClearFormattingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowFontFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowLineSpacingFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleBulletedListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleNumberingListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleMultiLevelListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.DecreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.IncreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowWhitespaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowParagraphFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeStyleItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FindItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ReplaceItem1)
        Me.RichEditBarController1.Control = Me.rchtxtpara
        '
        'PanelControl8
        '
        Me.PanelControl8.Controls.Add(Me.cmddefaultsave)
        Me.PanelControl8.Controls.Add(Me.cmddefaultSetting)
        Me.PanelControl8.Controls.Add(Me.leFirmName)
        Me.PanelControl8.Controls.Add(Me.LabelControl1)
        Me.PanelControl8.Controls.Add(Me.PanelControl7)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl8.Location = New System.Drawing.Point(0, 80)
        Me.PanelControl8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl8.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1519814)
        Me.PanelControl8.Size = New System.Drawing.Size(913, 42)
        Me.PanelControl8.TabIndex = 20
        '
        'cmddefaultsave
        '
        Me.cmddefaultsave.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddefaultsave.Appearance.Options.UseFont = True
        Me.cmddefaultsave.ImageList = Me.imgLetterSetting
        Me.cmddefaultsave.Location = New System.Drawing.Point(447, 6)
        Me.cmddefaultsave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmddefaultsave.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602304)
        Me.cmddefaultsave.Size = New System.Drawing.Size(66, 30)
        Me.cmddefaultsave.TabIndex = 32
        Me.cmddefaultsave.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280)
        Me.cmddefaultsave.ToolTipTitle = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4896266)
        Me.cmddefaultsave.Visible = False
        '
        'cmddefaultSetting
        '
        Me.cmddefaultSetting.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddefaultSetting.Appearance.Options.UseFont = True
        Me.cmddefaultSetting.ImageList = Me.imgLetterSetting
        Me.cmddefaultSetting.Location = New System.Drawing.Point(421, 6)
        Me.cmddefaultSetting.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmddefaultSetting.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602333)
        Me.cmddefaultSetting.Size = New System.Drawing.Size(121, 30)
        Me.cmddefaultSetting.TabIndex = 31
        Me.cmddefaultSetting.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602368)
        Me.cmddefaultSetting.ToolTipTitle = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4896266)
        '
        'leFirmName
        '
        Me.leFirmName.Location = New System.Drawing.Point(67, 10)
        Me.leFirmName.MenuManager = Me.BarManager1
        Me.leFirmName.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602399)
        Me.leFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirmName.Properties.NullText = ""
        Me.leFirmName.Size = New System.Drawing.Size(328, 22)
        Me.leFirmName.TabIndex = 30
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(11, 12)
        Me.LabelControl1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1131054)
        Me.LabelControl1.Size = New System.Drawing.Size(32, 18)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(968118)
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.CmdExit)
        Me.PanelControl7.Controls.Add(Me.CmdOk)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(724, 2)
        Me.PanelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl7.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1519969)
        Me.PanelControl7.Size = New System.Drawing.Size(187, 38)
        Me.PanelControl7.TabIndex = 0
        '
        'CmdExit
        '
        Me.CmdExit.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExit.Appearance.Options.UseFont = True
        Me.CmdExit.ImageIndex = 1
        Me.CmdExit.ImageList = Me.imgLetterSetting
        Me.CmdExit.Location = New System.Drawing.Point(98, 4)
        Me.CmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdExit.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1801411)
        Me.CmdExit.Size = New System.Drawing.Size(80, 30)
        Me.CmdExit.TabIndex = 1
        Me.CmdExit.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289)
        Me.CmdExit.ToolTipTitle = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289)
        '
        'CmdOk
        '
        Me.CmdOk.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.Appearance.Options.UseFont = True
        Me.CmdOk.ImageIndex = 0
        Me.CmdOk.ImageList = Me.imgLetterSetting
        Me.CmdOk.Location = New System.Drawing.Point(12, 4)
        Me.CmdOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOk.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602420)
        Me.CmdOk.Size = New System.Drawing.Size(80, 30)
        Me.CmdOk.TabIndex = 0
        Me.CmdOk.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280)
        Me.CmdOk.ToolTipTitle = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4896266)
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 122)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1133869)
        Me.PanelControl1.Size = New System.Drawing.Size(913, 404)
        Me.PanelControl1.TabIndex = 25
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabControl1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1309667)
        Me.XtraTabControl1.SelectedTabPage = Me.tbPagPara
        Me.XtraTabControl1.Size = New System.Drawing.Size(909, 400)
        Me.XtraTabControl1.TabIndex = 4
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbPagPara, Me.tbpagFooter, Me.tbpageHeader, Me.tbpaglinks, Me.tabpagcomp, Me.tabpagDP, Me.tabpagEmailBody, Me.pcr_tab_page})
        '
        'tbPagPara
        '
        Me.tbPagPara.Controls.Add(Me.rchtxtpara)
        Me.tbPagPara.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbPagPara.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602431)
        Me.tbPagPara.Size = New System.Drawing.Size(903, 369)
        Me.tbPagPara.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602450)
        '
        'tbpagFooter
        '
        Me.tbpagFooter.Controls.Add(Me.rchtxtFooter)
        Me.tbpagFooter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagFooter.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602469)
        Me.tbpagFooter.Size = New System.Drawing.Size(903, 369)
        Me.tbpagFooter.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5289225)
        '
        'tbpageHeader
        '
        Me.tbpageHeader.Controls.Add(Me.gcSetting)
        Me.tbpageHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpageHeader.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602492)
        Me.tbpageHeader.Size = New System.Drawing.Size(903, 369)
        Me.tbpageHeader.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5289168)
        '
        'gcSetting
        '
        Me.gcSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcSetting.Location = New System.Drawing.Point(0, 0)
        Me.gcSetting.MainView = Me.grvwSetting
        Me.gcSetting.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcSetting.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602517)
        Me.gcSetting.Size = New System.Drawing.Size(903, 369)
        Me.gcSetting.TabIndex = 2
        Me.gcSetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSetting})
        '
        'grvwSetting
        '
        Me.grvwSetting.GridControl = Me.gcSetting
        Me.grvwSetting.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602536)
        Me.grvwSetting.OptionsView.ShowGroupPanel = False
        '
        'tbpaglinks
        '
        Me.tbpaglinks.Controls.Add(Me.gclinks)
        Me.tbpaglinks.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpaglinks.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602559)
        Me.tbpaglinks.Size = New System.Drawing.Size(903, 369)
        Me.tbpaglinks.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602580)
        '
        'gclinks
        '
        Me.gclinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gclinks.Location = New System.Drawing.Point(0, 0)
        Me.gclinks.MainView = Me.grvwLinks
        Me.gclinks.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gclinks.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602607)
        Me.gclinks.Size = New System.Drawing.Size(903, 369)
        Me.gclinks.TabIndex = 2
        Me.gclinks.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwLinks})
        '
        'grvwLinks
        '
        Me.grvwLinks.GridControl = Me.gclinks
        Me.grvwLinks.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602622)
        Me.grvwLinks.OptionsView.ShowGroupPanel = False
        '
        'tabpagcomp
        '
        Me.tabpagcomp.Controls.Add(Me.gcCompliance)
        Me.tabpagcomp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabpagcomp.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602641)
        Me.tabpagcomp.Size = New System.Drawing.Size(903, 369)
        Me.tabpagcomp.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602662)
        '
        'gcCompliance
        '
        Me.gcCompliance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCompliance.Location = New System.Drawing.Point(0, 0)
        Me.gcCompliance.MainView = Me.grvwCompliance
        Me.gcCompliance.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcCompliance.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602701)
        Me.gcCompliance.Size = New System.Drawing.Size(903, 369)
        Me.gcCompliance.TabIndex = 3
        Me.gcCompliance.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCompliance})
        '
        'grvwCompliance
        '
        Me.grvwCompliance.GridControl = Me.gcCompliance
        Me.grvwCompliance.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602726)
        Me.grvwCompliance.OptionsView.ShowGroupPanel = False
        '
        'tabpagDP
        '
        Me.tabpagDP.Controls.Add(Me.grconDP)
        Me.tabpagDP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabpagDP.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602755)
        Me.tabpagDP.Size = New System.Drawing.Size(903, 369)
        Me.tabpagDP.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602772)
        '
        'grconDP
        '
        Me.grconDP.Dock = System.Windows.Forms.DockStyle.Top
        Me.grconDP.Location = New System.Drawing.Point(0, 0)
        Me.grconDP.MainView = Me.grvwDP
        Me.grconDP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDP.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602801)
        Me.grconDP.Size = New System.Drawing.Size(903, 176)
        Me.grconDP.TabIndex = 4
        Me.grconDP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDP})
        '
        'grvwDP
        '
        Me.grvwDP.Appearance.ViewCaption.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwDP.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwDP.GridControl = Me.grconDP
        Me.grvwDP.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602816)
        Me.grvwDP.OptionsView.ShowGroupPanel = False
        Me.grvwDP.OptionsView.ShowViewCaption = True
        Me.grvwDP.ViewCaption = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602829)
        '
        'tabpagEmailBody
        '
        Me.tabpagEmailBody.Controls.Add(Me.GroupControl1)
        Me.tabpagEmailBody.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602874)
        Me.tabpagEmailBody.Size = New System.Drawing.Size(903, 369)
        Me.tabpagEmailBody.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602905)
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl1.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl1.Controls.Add(Me.rchtxtEmailBody)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1733247)
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(903, 369)
        Me.GroupControl1.TabIndex = 8
        Me.GroupControl1.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602905)
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'pcr_tab_page
        '
        Me.pcr_tab_page.Controls.Add(Me.rchtxtpcrbody)
        Me.pcr_tab_page.Controls.Add(Me.pcrpanel)
        Me.pcr_tab_page.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602926)
        Me.pcr_tab_page.Size = New System.Drawing.Size(903, 369)
        Me.pcr_tab_page.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602951)
        '
        'pcrpanel
        '
        Me.pcrpanel.Controls.Add(Me.CmdSave)
        Me.pcrpanel.Controls.Add(Me.cmdRefresh)
        Me.pcrpanel.Controls.Add(Me.leRequestdesc)
        Me.pcrpanel.Controls.Add(Me.leoption)
        Me.pcrpanel.Controls.Add(Me.lblTodate)
        Me.pcrpanel.Controls.Add(Me.lblOption)
        Me.pcrpanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcrpanel.Location = New System.Drawing.Point(0, 0)
        Me.pcrpanel.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602968)
        Me.pcrpanel.Size = New System.Drawing.Size(903, 48)
        Me.pcrpanel.TabIndex = 0
        '
        'lblTodate
        '
        Me.lblTodate.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.lblTodate.Location = New System.Drawing.Point(168, 13)
        Me.lblTodate.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5602985)
        Me.lblTodate.Size = New System.Drawing.Size(133, 18)
        Me.lblTodate.TabIndex = 5
        Me.lblTodate.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5603004)
        '
        'lblOption
        '
        Me.lblOption.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.lblOption.Location = New System.Drawing.Point(9, 13)
        Me.lblOption.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3454955)
        Me.lblOption.Size = New System.Drawing.Size(43, 18)
        Me.lblOption.TabIndex = 3
        Me.lblOption.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1812666)
        '
        'leoption
        '
        Me.leoption.Location = New System.Drawing.Point(65, 10)
        Me.leoption.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1961862)
        Me.leoption.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.leoption.Properties.Appearance.Options.UseFont = True
        Me.leoption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leoption.Properties.DropDownRows = 2
        Me.leoption.Properties.NullText = ""
        Me.leoption.Size = New System.Drawing.Size(91, 24)
        Me.leoption.TabIndex = 307
        '
        'leRequestdesc
        '
        Me.leRequestdesc.Location = New System.Drawing.Point(316, 10)
        Me.leRequestdesc.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5603043)
        Me.leRequestdesc.Properties.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.leRequestdesc.Properties.Appearance.Options.UseFont = True
        Me.leRequestdesc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRequestdesc.Properties.DropDownRows = 2
        Me.leRequestdesc.Properties.NullText = ""
        Me.leRequestdesc.Size = New System.Drawing.Size(382, 24)
        Me.leRequestdesc.TabIndex = 308
        '
        'CmdSave
        '
        Me.CmdSave.Appearance.Font = New System.Drawing.Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8!)
        Me.CmdSave.Appearance.Options.UseFont = True
        Me.CmdSave.Image = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5603070)), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(777, 6)
        Me.CmdSave.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1801479)
        Me.CmdSave.Size = New System.Drawing.Size(81, 35)
        Me.CmdSave.TabIndex = 310
        Me.CmdSave.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280)
        Me.CmdSave.ToolTip = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3788647)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4643209)), System.Drawing.Image)
        Me.cmdRefresh.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(726, 7)
        Me.cmdRefresh.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1812004)
        Me.cmdRefresh.Size = New System.Drawing.Size(40, 34)
        Me.cmdRefresh.TabIndex = 309
        Me.cmdRefresh.ToolTip = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3788592)
        '
        'rchtxtpcrbody
        '
        Me.rchtxtpcrbody.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.rchtxtpcrbody.Appearance.Text.BackColor = System.Drawing.Color.Teal
        Me.rchtxtpcrbody.Appearance.Text.Options.UseBackColor = True
        Me.rchtxtpcrbody.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.rchtxtpcrbody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtxtpcrbody.Location = New System.Drawing.Point(0, 48)
        Me.rchtxtpcrbody.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rchtxtpcrbody.MenuManager = Me.BarManager1
        Me.rchtxtpcrbody.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5603097)
        Me.rchtxtpcrbody.Options.DocumentCapabilities.CharacterFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtpcrbody.Options.DocumentCapabilities.ParagraphFormatting = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtpcrbody.Options.DocumentCapabilities.ParagraphStyle = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        Me.rchtxtpcrbody.Options.Fields.UseCurrentCultureDateTimeFormat = False
        Me.rchtxtpcrbody.Options.HorizontalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.rchtxtpcrbody.Options.MailMerge.KeepLastParagraph = False
        Me.rchtxtpcrbody.Options.VerticalRuler.Visibility = DevExpress.XtraRichEdit.RichEditRulerVisibility.Hidden
        Me.SpellChecker.SetShowSpellCheckMenu(Me.rchtxtpcrbody, False)
        Me.rchtxtpcrbody.Size = New System.Drawing.Size(903, 321)
        Me.rchtxtpcrbody.SpellChecker = Me.SpellChecker
        Me.SpellChecker.SetSpellCheckerOptions(Me.rchtxtpcrbody, OptionsSpelling4)
        Me.rchtxtpcrbody.TabIndex = 5
        Me.rchtxtpcrbody.Views.PrintLayoutView.BackColor = System.Drawing.Color.CadetBlue
        Me.rchtxtpcrbody.Views.SimpleView.BackColor = System.Drawing.Color.White
        '
        'frmLetterSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(913, 526)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl8)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1131262)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5603124)
        Me.Text = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1121940)
        CType(Me.imgLetterSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditStyleEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        Me.PanelControl8.PerformLayout()
        CType(Me.leFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tbPagPara.ResumeLayout(False)
        Me.tbpagFooter.ResumeLayout(False)
        Me.tbpageHeader.ResumeLayout(False)
        CType(Me.gcSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpaglinks.ResumeLayout(False)
        CType(Me.gclinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpagcomp.ResumeLayout(False)
        CType(Me.gcCompliance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCompliance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpagDP.ResumeLayout(False)
        CType(Me.grconDP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabpagEmailBody.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcr_tab_page.ResumeLayout(False)
        CType(Me.pcrpanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcrpanel.ResumeLayout(False)
        Me.pcrpanel.PerformLayout()
        CType(Me.leoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRequestdesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
