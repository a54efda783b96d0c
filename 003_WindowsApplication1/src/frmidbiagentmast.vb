' Declares the field set of a DevExpress XtraForm: text, check and lookup editors arranged in
' three group controls, a bar manager with its four dock controls, style and tooltip controllers,
' an error provider paired with a validation provider, and a data navigator. Every control field
' is declared WithEvents, so a Handles clause naming one of them stays wired to whatever instance
' the field currently holds, and reassigning the field moves those handlers to the new instance.
' The private state and nine public events below carry no initializers, so each field starts as
' Nothing or False until it is assigned.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Registrator
Imports DevExpress.Utils
Imports System.Windows.Forms.ToolBar
Imports CCMService

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    ''' <summary>
    ''' DXValidationProvider keeps validation rules per editor and, when Validate is called, shows
    ''' an error icon beside each editor whose rule fails.
    ''' </summary>
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider

    ''' <summary>
    ''' Editors and labels that point at one of these StyleControllers take their appearance from
    ''' it, so changing a controller restyles all of them at once.
    ''' </summary>
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    ''' <summary>
    ''' The BarManager hosts each docked bar in the dock control for that edge of the form, so bars
    ''' docked to a side appear inside the matching control.
    ''' </summary>
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' An ImageCollection serves images by index, so reordering or removing entries changes which
    ''' image each item that refers to an index shows.
    ''' </summary>
    Friend WithEvents imgNORBENOAgentMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents GrpAddressDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblPincode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCityname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddressDetails As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrpBankDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkEmployee As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtMICRCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMICRCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAccountNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents grpAgentInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblPANNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPANNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentCategoryName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAgentCategoryCode As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Each LookUpEdit shows a drop-down list drawn from its data source and holds the chosen row's
    ''' value in EditValue, which stays Nothing until a row is chosen.
    ''' </summary>
    Friend WithEvents leAgentCategoryCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtTeamLeaderDSTName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTeamLeaderDSTCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leTeamLeaderDSTCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENOBarnchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBranchCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leBranchCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENOCityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCityCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leCityCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENORegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblAgentCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAgentCode As DevExpress.XtraEditors.TextEdit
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
    ''' The DataNavigator moves through the records of the data source assigned to it; with no
    ''' source assigned, its buttons have no records to move through.
    ''' </summary>
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit

#Region "Class Level Declaration"

    ''' <summary>
    ''' These fields have no initializers, so each is Nothing until assigned, and using one before
    ''' that raises a NullReferenceException.
    ''' </summary>
    Private lvtoolbar As LDToolBar
    Private tbankbranch As DataTable
    Private funs As LDcommonFunctions
    ''' <summary>
    ''' rowposition is typed String, not Integer, so any numeric use of it needs a conversion, and a
    ''' non-numeric value will make that conversion fail.
    ''' </summary>
    Private rowposition As String

#End Region

    ''' <summary>
    ''' Each event has its own delegate type; subscribers attach with AddHandler or Handles, and
    ''' RaiseEvent on an event with no handlers attached does nothing.
    ''' </summary>
    Public Event FormEvent1 As FormEvent1EventHandler
    Public Event FormEvent2 As FormEvent2EventHandler
    Public Event FormEvent3 As FormEvent3EventHandler
    Public Event FormEvent4 As FormEvent4EventHandler
    Public Event FormEvent5 As FormEvent5EventHandler
    Public Event FormEvent6 As FormEvent6EventHandler
    Public Event FormEvent7 As FormEvent7EventHandler
    Public Event FormEvent8 As FormEvent8EventHandler
    Public Event FormEvent9 As FormEvent9EventHandler

    ''' <summary>
    ''' MouseD starts False, since Boolean fields default to False.
    ''' </summary>
    Private MouseD As Boolean

End Class
