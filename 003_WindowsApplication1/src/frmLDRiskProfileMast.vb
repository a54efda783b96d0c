' Declares the designer-side part of a DevExpress form that implements IMenuDetails. It releases
' designer components on dispose and exposes nine menu events for subscribers. It also holds the
' toolbar, connection, helper and checkbox-table objects plus edit-state fields that the rest of
' the class shares, and applies a wait-form setting before the controls are built.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports TORVEDOR.clsLdmasterdetails


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLDRiskProfileMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose that has a container, while the base
        ' dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private LDToolBar As New LDToolBar
    Private blsave As Boolean
    Private ObjconLD As New LDconnection
    Private dtcheckbox As New DataTable
    Private ObjLDcommonFunctions As New LDcommonFunctions

    ''' <summary>
    ''' Each event has its own handler delegate type, so subscribers attach to them separately.
    ''' </summary>
    Public Event MenuEvent1 As MenuEvent1EventHandler
    Public Event MenuEvent2 As MenuEvent2EventHandler
    Public Event MenuEvent3 As MenuEvent3EventHandler
    Public Event MenuEvent4 As MenuEvent4EventHandler
    Public Event MenuEvent5 As MenuEvent5EventHandler
    Public Event MenuEvent6 As MenuEvent6EventHandler
    Public Event MenuEvent7 As MenuEvent7EventHandler
    Public Event MenuEvent8 As MenuEvent8EventHandler
    Public Event MenuEvent9 As MenuEvent9EventHandler

    Private Fillone As Boolean = False
    Private screeneditflag As String
    Private curRiskCode As String = ""
    Private errow_id As Integer = 0
    Private firmselected As String = ""

    Private objclsLdmasterdetails As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        ' This runs before InitializeComponent, so the wait-form setting for this form is made
        ' before the designer controls are created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

End Class
