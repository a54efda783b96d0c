' Partial DevExpress form class whose constructor creates its helper objects before the designer
' builds the controls, and whose Dispose releases the designer's component container. The fields
' hold state shared across the class, including save and cancel flags, a selection table and an
' index counter.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports TORVEDOR
Imports CCMService
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.ServiceModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAcEkycBrokerageScheme
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private lclass As LDToolBar
    ''' <summary>
    ''' TableSelect is created in the constructor, but tbpartydetail is not, so it stays Nothing
    ''' until assigned elsewhere.
    ''' </summary>
    Dim TableSelect As DataTable
    Dim tbpartydetail As DataTable
    Private myvalidate As clsValidate
    Dim lcommonFunc As LDcommonFunctions
    Dim LDConnection1 As LDconnection
    Dim tempdate As String
    Private Issave As Boolean
    Private Iscancel As Boolean
    Dim vcommand As String
    ''' <summary>
    ''' Starts at zero for each new form instance.
    ''' </summary>
    Private giIndex As Integer = 0
    Private SW1 As String

    Private Event FormAction3 As FormAction3Handler
    Private Event FormAction5 As FormAction5Handler
    Private Event FormAction2 As FormAction2Handler
    Private Event FormAction4 As FormAction4Handler
    Private Event FormAction1 As FormAction1Handler
    Private Event FormAction6 As FormAction6Handler

    Private lmasterDetails As clsLdmasterdetails
    Private lclientSetting As clsMasterClientsetting

    Public Sub New()
        ' Helpers are created before InitializeComponent, so they already exist while the designer
        ' code runs.
        lclass = New LDToolBar
        TableSelect = New DataTable
        lcommonFunc = New LDcommonFunctions
        LDConnection1 = New LDconnection
        lmasterDetails = New clsLdmasterdetails
        lclientSetting = New clsMasterClientsetting
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, and only if the designer created
        ' the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
