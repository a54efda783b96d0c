' Declares the controls of a DevExpress letter-settings form and saves form information when it
' closes. Rich-text editors with clipboard, font, paragraph, style and editing bars sit on tab
' pages for the body, footer, email body and the pcr page. Grids on the header, links, compliance
' and DP tabs each pair a GridControl with its GridView. Lookups, buttons and a spell checker
' complete the layout, and the FormClosing handler calls MainModule.SaveformInfo.
Imports CCMService.Entity.Common
Imports CCMService.Entity.Common.v1.Settings
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each control is declared WithEvents so Handles clauses can bind to its events, and assigning
    ''' a new instance to a field moves those bindings to it; Friend keeps the fields reachable from
    ''' the whole assembly.
    ''' </summary>
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CmdOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' These ribbon-style bars act on whichever RichEditControl they are linked to.
    ''' </summary>
    Friend WithEvents ClipboardBar1 As DevExpress.XtraRichEdit.UI.ClipboardBar
    Friend WithEvents FontBar1 As DevExpress.XtraRichEdit.UI.FontBar
    Friend WithEvents ParagraphBar1 As DevExpress.XtraRichEdit.UI.ParagraphBar
    Friend WithEvents StylesBar1 As DevExpress.XtraRichEdit.UI.StylesBar
    Friend WithEvents EditingBar1 As DevExpress.XtraRichEdit.UI.EditingBar
    Friend WithEvents rchtxtpara As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents tbPagPara As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagFooter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents rchtxtFooter As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents tbpageHeader As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Each GridControl hosts the GridView declared after it; the view supplies the columns and row
    ''' behaviour shown in that grid.
    ''' </summary>
    Friend WithEvents gcSetting As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSetting As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpaglinks As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gclinks As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwLinks As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabpagcomp As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcCompliance As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwCompliance As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabpagDP As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconDP As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDP As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents leFirmName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmddefaultsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmddefaultSetting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SpellChecker As DevExpress.XtraSpellChecker.SpellChecker
    ''' <summary>
    ''' A repository item is an in-place editor that grid columns can share for editing or showing
    ''' rich-text cells.
    ''' </summary>
    Friend WithEvents RepositoryItemRichTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit
    Friend WithEvents btnSpellChk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tabpagEmailBody As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rchtxtEmailBody As DevExpress.XtraRichEdit.RichEditControl
    ''' <summary>
    ''' Style controllers let labels and text editors share one appearance set in a single place.
    ''' </summary>
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents pcr_tab_page As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pcrpanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblTodate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOption As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leRequestdesc As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leoption As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rchtxtpcrbody As DevExpress.XtraRichEdit.RichEditControl

    ''' <summary>
    ''' Auto-implemented, so it holds 0 until a caller assigns it.
    ''' </summary>
    Public Property pnMenuIndex As Integer

    ''' <summary>
    ''' The handler checks neither e.Cancel nor e.CloseReason, so SaveformInfo runs for every close
    ''' attempt, including one that another handler later cancels.
    ''' </summary>
    Private Sub frmLetterSetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MainModule.SaveformInfo()
    End Sub
End Class
