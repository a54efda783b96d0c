Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraTab
Imports CCMS.TORVEDOR
Imports TORVEDOR
Imports DevExpress.XtraTreeList
Imports RENCI.SshNet.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents dte_Fromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dckpnl_Parameter As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents dckpnl_Import As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents tabpgFile As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents webbrwXmlData As System.Windows.Forms.WebBrowser
    Friend WithEvents hideContainerLeft As DevExpress.XtraBars.Docking.AutoHideContainer
    ''' <summary>
    ''' Radio group item values are compared by value when read back, so renaming an item's value
    ''' affects any code that checks the selection.
    ''' </summary>
    Friend WithEvents RadioGrpImportInv As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lblRejectcount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSuccesscount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRejectstatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSuccessStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSignatureImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tabSignGrid As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrconSignstatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrvwSignStatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkModifiedFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbpagAutoDelLog As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconAutoDeleteLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwAutoDeleteLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Pnldate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdExcelAutoDellog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefreshAutoDelLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblfromdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltodt As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' A class-level Dim is Private, so the Dim fields below have the same access as objToolTip.
    ''' They keep their values for the life of the form and are shared by every handler in it.
    ''' </summary>
    Private objToolTip As CCMToolTipCtrl
    Dim ObjFileTransfer As CCMFileTransfer
    Private fileInfo As System.IO.FileInfo
    ''' <summary>
    ''' These strings start as Nothing, not empty. Code that reads them before they are set must
    ''' allow for Nothing.
    ''' </summary>
    Dim ImportFile As String
    Dim response As String
    Dim FileTyp As String
    Dim FilePath As String
    Dim strFileName As String
    Dim strRespFile As String
    Dim strSignFile As String
    ''' <summary>
    ''' This stays Nothing until assigned. Members cannot be read through it before then without a
    ''' null reference exception.
    ''' </summary>
    Dim clientdtls As TORVEDOR.clsClientMaster

End Class
