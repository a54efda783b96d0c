' Declares the designer-side half of a DevExpress form: labels, a toolbar instance, helper objects
' and seven public events for modify, delete, save, cancel, search, clear and refresh. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up.
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports TORVEDOR.clsConstant


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label

    Private LDToolBar As New LDToolBar

#Region "Event"

    ''' <summary>
    ''' Subscribers must match each event's own handler delegate signature.
    ''' </summary>
    Public Event ClosingStagemodify As ClosingStagemodify_EventHandler
    Public Event ClosingStagedelete As ClosingStagedelete_EventHandler
    Public Event ClosingStagesave As ClosingStagesave_EventHandler
    Public Event ClosingStagecancel As ClosingStagecancel_EventHandler
    Public Event ClosingStageSearch As ClosingStageSearch_EventHandler
    Public Event ClosingStageClear As ClosingStageClear_EventHandler
    Public Event ClosingStageRefresh As ClosingStageRefresh_EventHandler

#End Region

    Dim obj_common As New LDcommonFunctions
    Private bIsPopulating As Boolean
    ''' <summary>
    ''' Friend lets code in the same assembly set this flag; it starts False.
    ''' </summary>
    Friend NewEntry As Boolean = False
    Dim strClientCode As String = ""
    Dim objMasterOther As New TORVEDOR.clsMasterother
    Dim objMasterLookup As New TORVEDOR.clsMasterLookup

#Region "Method"

    ''' <summary>
    ''' Control fields stay Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True and a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
