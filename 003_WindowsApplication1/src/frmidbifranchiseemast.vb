' Declares the designer half of a DevExpress form for franchisee master data. Its controls fall
' into three groups: address, franchisee information (code, name, region and branch lookups) and
' contact details. Around them sit a bar manager with a data navigator, style controllers and
' validation and error providers. The constructor raises the wait form before InitializeComponent
' builds the controls. It then exposes nine toolbar action events, and a subscriber handles these
' to respond to toolbar commands.
Imports CCMService.Common.Common
Imports TORVEDOR
Imports LDToolBar
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.DXErrorProvider
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization;
        ' components stays Nothing when the designer added nothing that needs a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so XtraForm can release its own handle and resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's other code bind handlers to these controls with Handles clauses,
    ''' and Friend makes them reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents GrpFranchiseeAddressDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblPincode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountryName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStateName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCityname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddressDetails As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrpFranchiseeInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBranchCode As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The branch lookup sits beside ctxtBranchName, pairing a chosen code with its displayed name;
    ''' the region lookup below follows the same pattern.
    ''' </summary>
    Friend WithEvents leBranchCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtRegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblFranchiseeName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFranchiseeCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtFranchiseeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrpFranchiseeContactDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkSendSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblEmailId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMobileNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPhonenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' DxValidationProvider holds per-editor validation rules, and DxErrorProvider shows error
    ''' icons next to failing editors.
    ''' </summary>
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgNORBENOFranchiseeMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' brMainMenu owns Bar1 and docks bars through the four BarDockControl fields above.
    ''' </summary>
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit

    ''' <summary>
    ''' These fields are form-level state shared by the form's methods; mToolBar, mDataTable and
    ''' mCommonFunctions are created when the form instance is constructed, before the constructor
    ''' body runs.
    ''' </summary>
    Dim mToolBar As New LDToolBar
    Dim mDataTable As New DataTable
    Dim mCommonFunctions As New LDcommonFunctions
    Dim mStringValue As String
    ''' <summary>
    ''' Declared without an As clause, mObjectValue is typed Object, so it can hold a value of any
    ''' type.
    ''' </summary>
    Dim mObjectValue
    Dim mFlag As Boolean

    Public Sub New()
        ' The wait form is set with this form as its owner before InitializeComponent, so it is in
        ' effect while the controls are created and laid out.
        WaitForm.Instance("", Me) = True
        'This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each event uses its own handler delegate type from an imported namespace, so a subscriber
    ''' must match the signature of the matching ToolBarActionNHandler.
    ''' </summary>
    Public Event ToolBarAction1 As ToolBarAction1Handler
    Public Event ToolBarAction2 As ToolBarAction2Handler
    Public Event ToolBarAction3 As ToolBarAction3Handler
    Public Event ToolBarAction4 As ToolBarAction4Handler
    Public Event ToolBarAction5 As ToolBarAction5Handler
    Public Event ToolBarAction6 As ToolBarAction6Handler
    Public Event ToolBarAction7 As ToolBarAction7Handler
    Public Event ToolBarAction8 As ToolBarAction8Handler
    Public Event ToolBarAction9 As ToolBarAction9Handler

End Class
