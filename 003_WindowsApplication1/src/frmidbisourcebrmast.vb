' Declares the designer-side part of a DevExpress XtraForm that holds a city lookup editor, helper
' objects, a data table and private validation events, and whose constructor sets a WaitForm entry
' before building its controls.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbisourcebrmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit

    Private MTbTool As New LDToolBar
    Private LDCon As New LDconnection
    Private NORBENOSrcBrMastDT As New DataTable
    Private LDCMF As New LDcommonFunctions
    Private SourceBankBranchCode As String
    ''' <summary>
    ''' One private event per validation outcome for source bank, branch, address, country and pin
    ''' code; being Private, they can only be raised and handled inside this class.
    ''' </summary>
    Private Event SourceBankNotFound As SourceBankNotFoundEventHandler
    Private Event SourceBankEmpty As SourceBankEmptyEventHandler
    Private Event SourceBankValid As SourceBankValidEventHandler
    Private Event SourceBankBranchEmpty As SourceBankBranchEmptyEventHandler
    Private Event SourceBankBranchNotFound As SourceBankBranchNotFoundEventHandler
    Private Event SourceBankBranchValid As SourceBankBranchValidEventHandler
    Private Event AddressEmpty As AddressEmptyEventHandler
    Private Event CountryEmpty As CountryEmptyEventHandler
    Private Event PinCodeEmpty As PinCodeEmptyEventHandler
    Private _isLoaded As Boolean

    Public Sub New()
        ' The WaitForm entry for this form is set to True before InitializeComponent runs, so it
        ' is already set while the controls are created.
        WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Me) = True
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are disposed only when disposing is True, not on the finalizer path,
        ' and always before the base form releases its own resources.
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
