' Declares the form's shared helpers and working tables, and builds and disposes the form;
' construction sets the wait form for this form before Loading runs.
Imports TORVEDOR.clsLdmasterdetails
Imports TORVEDOR.clsReportMenus
Imports TORVEDOR.UtilFunctions
Imports TORVEDOR.CommonUtils
Imports CCMService.CommonService
Imports TORVEDOR.clsMasters
Imports DevExpress.XtraEditors
Imports TORVEDOR.CCMControls
Imports System.ComponentModel
Partial Public Class FrmLdBeneficiaryMaster
    Inherits XtraForm
    Implements IMenuDetails
    Dim clsLdmaster As New TORVEDOR.clsLdmasterdetails
    Dim ldMainToolbar As New LDToolBar
    Dim CF As New LDcommonFunctions
    Dim dtLdBeneMode As New DataTable
    Dim strBeneMode As String = ""
    Dim LDToolTip As New CCMToolTipCtrl
    Dim dtlLocation As New DataTable
    Dim strLocation As String = ""

    Public Sub New()
        WaitForm.Instance("", Me) = True
        Loading()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on explicit disposal and when the container exists; the base
        ' form is disposed either way.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
