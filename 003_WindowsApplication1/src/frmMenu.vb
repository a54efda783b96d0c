' Partial definition of a DevExpress XtraForm menu form that declares its bar button items and its
' private working state. Each button is declared WithEvents so other parts of the class can handle
' its clicks with Handles clauses. It also imports the Win32 GetKeyState function.
Imports LdSchil
Imports clientlevel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Friend WithEvents mnulocationmismatch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnubrokletter As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' These two items keep designer default names, so a Handles clause must refer to them by
    ''' number.
    ''' </summary>
    Friend WithEvents BarButtonItem26 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem27 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuExpGNSFiles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuAutoprocessStatusReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuUCCConsentSetting As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuNRISplitAccount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuspebrokletter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuMarkUnmarkMinBroke As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuCdslDeleteHolderResponce As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuECSMandate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuECSMandateVerify As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuecsexport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuecsimport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuDPModificationnsdl As DevExpress.XtraBars.BarButtonItem

    Private moLDToolBar As LDToolBar
    Private moMenuTbl As DataTable
    Private moIdleTime As cIdleTimeStool
    Private lngLoginId As String
    Private folderpath1 As String
    Private Folderpathfor As String
    ''' <summary>
    ''' Public, so code outside the form can reach this thread field directly.
    ''' </summary>
    Public mThreadEmail As System.Threading.Thread
    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so these fields are visible only inside
    ''' frmMenu.
    ''' </summary>
    Dim replyto As String
    Dim pass1 As String
    Dim groupId As String
    Dim result As Boolean
    Dim count As Integer
    Dim userid As String
    Dim pass As String
    Dim folderpath As String
    Dim appuserid As String
    ''' <summary>
    ''' Declare members are implicitly Shared and take a virtual-key code. A negative result means
    ''' the key is down, and bit 0 gives its toggle state.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" Alias "GetKeyState" (ByVal nVirtKey As Integer) As Integer

End Class
