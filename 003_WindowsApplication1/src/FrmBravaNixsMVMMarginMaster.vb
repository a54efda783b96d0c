' A DevExpress form that holds text editors for short and long special and add values and a
' separate margin value, placed by layout items and label items. It also keeps per-form helper
' objects, four data tables and some edit-state fields. The constructor shows the wait form,
' builds the controls, then calls JoinMVMMarginPieces. Dispose releases the component container
' before disposing the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ctxtSpecialShort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddShort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtSpecialLong As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddLong As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents nTxtASMMargin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

    Dim cBravaNixsMVMMarginDet As New TORVEDOR.clsLdmasterdetails
    Dim cLdtoolBar As New LDToolBar
    Dim cLdFunction As New LDcommonFunctions

    ''' <summary>
    ''' Each of the four names gets its own new DataTable, because As New applies to every variable
    ''' in the list.
    ''' </summary>
    Dim dtExchange, Dtsample, dtSubCategory, dtCurrency As New DataTable


    Dim StrLocCode As String
    Dim strGrid As String
    Dim bOnedit As Boolean

    Dim ccToolTip As New CCMToolTipCtrl
    Dim cAllowDecimal As String

    Sub New()
        ' This call is required by the Windows Form Designer.
        WaitForm.Show()
        InitializeComponent()
        ' Called after InitializeComponent so that it runs once the designer-built controls exist.
        JoinMVMMarginPieces()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can stay Nothing when the designer added no components, so it is checked
        ' first; the base Dispose still runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
