' Declares the controls, helper fields and toolbar events of a DevExpress form that holds a
' franchisee record in three groups: identity with region and branch lookups, postal address, and
' contact details. The designer-created fields are Friend WithEvents, so handlers elsewhere in the
' partial class can attach to them through Handles clauses. A BarManager with four dock controls
' hosts the toolbar, alongside a DataNavigator. Dispose releases the designer's component
' container before the base form. Option Compare Text makes every string comparison in this file
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose(True). On a finalizer call
        ' (False), other managed objects may already be finalized. The components field stays
        ' Nothing when the designer added no component that needs disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's window handle and child controls are
        ' released even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

	Private components As System.ComponentModel.IContainer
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
	''' The error provider shows an error icon beside an editor. The validation provider checks the
	''' rules registered for each editor when validation is requested.
	''' </summary>
	Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
	Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
	''' <summary>
	''' Shared style controllers give many labels and text editors one common appearance.
	''' </summary>
	Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
	Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
	Friend WithEvents imgNORBENOFranchiseeMaster As DevExpress.Utils.ImageCollection
	Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
	Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
	Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
	Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
	Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
	Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
	Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
	''' <summary>
	''' Unlike the other editors, this one is Private, so only code inside this class can reach it.
	''' </summary>
	Private WithEvents ctxtFranchiseeName As DevExpress.XtraEditors.TextEdit
	''' <summary>
	''' Dim at class level makes these fields Private, and each object field starts as Nothing until
	''' it is assigned.
	''' </summary>
	Dim moLDToolBar As LDToolBar
	Dim moDataTable As DataTable
	Dim moLdcommFunc As LDcommonFunctions
	Dim mCucat As String
	Dim Regex As Object
#Region "Events"

	''' <summary>
	''' One event per toolbar action: the form's own toolbar raises them and its own handlers take them, so they
	''' are as private as their delegate types.
	''' </summary>
	Private Event frmAdd As frmAddEventHandler
	Private Event frmEdit As frmEditEventHandler
	Private Event frmDelete As frmDeleteEventHandler
	Private Event frmRefresh As frmRefreshEventHandler
	Private Event frmSave As frmSaveEventHandler
	Private Event frmBrowse As frmBrowseEventHandler
	Private Event frmFind As frmFindEventHandler
	Private Event frmExcel As frmExcelEventHandler
	Private Event frmExit As frmExitEventHandler

#End Region

	''' <summary>
	''' Starts as False, like any Boolean field, until the class sets it.
	''' </summary>
	Private IsExiting As Boolean

End Class
