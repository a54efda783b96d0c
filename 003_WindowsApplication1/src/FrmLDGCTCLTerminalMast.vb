' Declares the designer-side part of a DevExpress form class: its layout groups and text editors,
' working data tables, toolbar and tooltip helpers, string state, and public action events. The
' constructor sets a wait-form entry for this form before building the controls. Dispose releases
' the designer's component container before the base form is disposed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports TORVEDOR.LDConstant
Imports DevExpress.XtraBars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private components As System.ComponentModel.IContainer
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cTxtReplaceClientName1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTXtReplaceClientCode1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtClientCodeBegning1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem

#Region "Variables Declaration"
    ''' <summary>
    ''' Form level tool bar
    ''' </summary>
    Dim obj As New LDToolBar
    ''' <summary>
    ''' Each form instance gets its own three empty tables.
    ''' </summary>
    Dim DTGridDtls As New DataTable
    Dim DTGALLDetl As New DataTable
    Dim DTGridDetls As New DataTable

    Dim objLDcommonFunctions As New LDcommonFunctions
    Dim fromLoad As Boolean

    ''' <summary>
    ''' Eight action events are declared here, one per toolbar-style action, for outside handlers to
    ''' subscribe to.
    ''' </summary>
    Public Event ACTION_VIEW As ACTION_VIEWEventHandler
    Public Event ACTION_SAVE As ACTION_SAVEEventHandler
    Public Event ACTION_DOCUMENT As ACTION_DOCUMENTEventHandler
    Public Event ACTION_DELETE As ACTION_DELETEEventHandler
    Public Event ACTION_CLEAR As ACTION_CLEAREventHandler
    Public Event ACTION_PRINT As ACTION_PRINTEventHandler
    Public Event ACTION_CLOSE As ACTION_CLOSEEventHandler
    Public Event ACTION_VIEW_LIST As ACTION_VIEW_LISTEventHandler

    Dim strTerminalID As String
    Dim objToolTip As New CCMToolTipCtrl
    Dim strExchange As String
    Dim strFirmNumbers As String
    ''' <summary>
    ''' Starts as an empty string, while the other string fields start as Nothing until they are
    ''' assigned.
    ''' </summary>
    Dim strEmpIdArparpt As String = ""
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Name of form
    ''' </summary>
    Public Sub New()

        ' Set before InitializeComponent, so the wait-form entry for this form is already in place
        ' while the designer controls are created and laid out.
        WaitForm.Instance(formCaptions.CTCL, Me) = True
        InitializeComponent()

    End Sub
#End Region

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no container-owned components. Finalizer
        ' calls pass disposing as False and skip this managed cleanup.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
