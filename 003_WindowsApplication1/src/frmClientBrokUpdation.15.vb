' Holds the state fields of a DevExpress form and declares the events it exposes for menu bar
' actions (edit, refresh, save, browse, exit, find). Its Dispose override releases the component
' container and then defers to the base form.
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity.Investment_Planning

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails ' this interface containes functions for bar events

    'Required by the Windows Form Designer

    Private loldBenID As DataTable
    Private movalidate As clsValidate

    Dim mcUact As String
    Dim tnMaxColumns As Integer
    Private IsExiting As Boolean
    Private mbFormClose As Boolean

    Private mclstatus As Char

    Public Event frmEdit As frmEditEventHandler
    Public Event frmRefresh As frmRefreshEventHandler
    Public Event frmSave As frmSaveEventHandler
    Public Event frmBrowse As frmBrowseEventHandler
    Public Event frmExit As frmExitEventHandler
    Public Event frmFind As frmFindEventHandler

    Private mcclientstatus As String

    Private mcfirmcode As String
    Private mnNewCommonClientnumber As Integer
    Private mncomclnumber As Integer
    Private mcfirm As String
    Private mcformstatus As String
    Private mnaccounttype As Integer
    Private mcfirmother As String
    Private mfilelddp As String
    Private mcclientcode As String


    'added for product code
    Private mccommclinumber As Double
    ''' <summary>
    ''' The single As clause types all five names here as String.
    ''' </summary>
    Private mfilejob, mfiledel, mfileturn, mfileextra, mFileProduct As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization,
        ' and only if a container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
