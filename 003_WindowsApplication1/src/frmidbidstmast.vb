' Partial, designer-attributed DevExpress form that holds lookup editors for branch, region, city
' and state, plus helper objects and a set of private maintenance events. The constructor sets a
' WaitForm entry for the form before the controls are built. Dispose releases the designer's
' component container and then the base form. The events let members of this class signal each
' other, since only this class can raise or handle them.
Imports CCMService.Entity.IDBIDSTMastEntity
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbidstmast
    Inherits DevExpress.XtraEditors.XtraForm

    Sub New()
        ' This runs before InitializeComponent, so none of the form's controls exist yet.
        WaitForm.Instance("", Me) = True
        Call InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, and it is only disposed
        ' on an explicit Dispose, not from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these editors' events.
    ''' </summary>
    Friend WithEvents leBranchCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtRegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtCityDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leCityCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit

    ''' <summary>
    ''' Each form instance gets its own toolbar helper and display table when it is constructed.
    ''' </summary>
    Dim LDToolBar As New LDToolBar
    Dim dtFillDisplay As New DataTable

    '-- Added Declrations for New Maintainance Methods
    Dim ldComFn As New LDcommonFunctions
    ''' <summary>
    ''' This is Nothing until a value is assigned.
    ''' </summary>
    Private ldOldRecStatus As String

#Region "Events"

    Private Event dsFillDNav As dsFillDNavEventHandler
    Private Event dsResetData As dsResetDataEventHandler
    Private Event dsDataBinding As dsDataBindingEventHandler
    Private Event dsDataCustomization As dsDataCustomizationEventHandler
    Private Event dsClearErrProvider As dsClearErrProviderEventHandler
    Private Event displaybr_Errprovider As displaybr_ErrproviderEventHandler
    Private Event SaveRecord As SaveRecordEventHandler
    Private Event dsDataValidation As dsDataValidationEventHandler
    Private Event DelRecord As DelRecordEventHandler

#End Region

    ''' <summary>
    ''' This starts as False.
    ''' </summary>
    Private blnFlag As Boolean

End Class
