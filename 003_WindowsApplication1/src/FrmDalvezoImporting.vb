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
    ''' <summary>
    ''' Radio group item values are compared by value when read back, so renaming an item's value
    ''' affects any code that checks the selection.
    ''' </summary>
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
