' Holds the designer-side part of the login form. The constructor runs InitializeComponent to
' build the controls behind the WithEvents fields, and Dispose releases the designer's component
' container. Alongside the controls, the class keeps per-instance state for the firm, the login
' type and login failure. It also declares the user32 SystemParametersInfo call with the
' font-smoothing action codes and values it can read or set.
Imports CCMService.Entity
Imports CCMService.Entity.UserInfo
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent has to run before any control field is touched, because until it runs
    ''' every WithEvents control field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, where disposing is True,
        ' and not on the finalizer path. The field is Nothing when the designer added no
        ' container-based component.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so that the form's own window and child controls are
        ' freed even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses elsewhere in this partial class
    ''' attach to their events. Reassigning one of these fields moves those handlers to the new
    ''' object.
    ''' </summary>
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PnlHeading As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblVersionNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LblHeader1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsiteaddr As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents picCopyRight As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LblHeader2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbDriveList As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApex As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' This tab control holds both the login page and the disclaimer page declared just below it.
    ''' </summary>
    Friend WithEvents tabctrlLogin As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpageLogin As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpageDisclaimer As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents butAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butReject As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkReadCondition As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents richeditSecurity As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PnlLoginInfo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblFirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldfirmname As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblLoginType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUser As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl10 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents picImageApex As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl8 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CtrlUCLoginType As UCLoginType1
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblReleaseDate As DevExpress.XtraEditors.LabelControl

    Private m_sFirmID As String
    Private m_bNojobdesc As Boolean

    ''' <summary>
    ''' Field initializers like these run before the constructor body, so they are set before
    ''' InitializeComponent creates any control.
    ''' </summary>
    Private m_sToolTips As String = String.Empty
    ''' <summary>
    ''' Each form instance builds its own tooltip controller when it is constructed.
    ''' </summary>
    Private m_CCMToolTipCtrl As New CCMToolTipCtrl
    ''' <summary>
    ''' This value is computed once per form instance, at construction, from the numeric argument as
    ''' written.
    ''' </summary>
    Private m_sNOVTypes As String = ApplicationConstant.noVendorTypes(5636840)
    Private m_sCaption As String = ""

    ''' <summary>
    ''' These are the Win32 SPI action pairs that read and write whether font smoothing is on and
    ''' which smoothing type is used. The FE_ values below are the type settings: 2 is ClearType, 1
    ''' is standard and 0 is none.
    ''' </summary>
    Private Const SPI_GETFONTSMOOTHING As Integer = 74
    Private Const SPI_SETFONTSMOOTHING As Integer = 75
    Private Const SPI_GETFONTSMOOTHINGTYPE As Integer = &H200A '8202
    Private Const SPI_SETFONTSMOOTHINGTYPE As Integer = &H200B '8203
    Private Const FE_FONTSMOOTHINGCLEARTYPE As Integer = 2
    Private Const FE_FONTSMOOTHINGSTANDARD As Integer = 1
    Private Const FE_FONTSMOOTHINGNONE As Integer = 0
    ' The width of the "Release" label (LabelControl5), which ends where lblReleaseDate begins.
    Private Const ReleaseLabelWidth As Integer = 44

    ''' <summary>
    ''' This flag starts False for every new form instance.
    ''' </summary>
    Private m_bLoginFailed As Boolean = False

    ''' <summary>
    ''' Because this field is Public, the form's caller can set it before the form is shown;
    ''' otherwise it defaults to False.
    ''' </summary>
    Public mbcalledfromrelogin As Boolean = False '20141208_#3515 (Admin password reset)
    Private m_sLoginType As String

    ''' <summary>
    ''' With Declare Auto, the runtime chooses between the ANSI and Unicode entry points of user32.
    ''' Every argument is marshalled as a by-value Integer. Under the Win32 convention, a nonzero
    ''' return means success.
    ''' </summary>
    Private Declare Auto Function SystemParametersInfo Lib "user32.dll" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal pvParam As Integer, ByVal _
fuWinIni As Integer) As Integer

End Class
