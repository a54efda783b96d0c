' Partial designer half of a DevExpress form that implements IMenuDetails: it disposes the form's
' components and declares the private fields and private form-action events that the rest of the
' class shares.
Imports CCMService
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, and only if the designer created
        ' the container; otherwise it is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are freed whichever path
        ' led here.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Variable Declaration Section"
    Dim locdslDataTable As DataTable
    Dim lonsdlDataTable As DataTable
    Dim mcUact As String
    Dim tnMaxColumns As Integer
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean

#End Region

#Region "Event Declaration"
    ''' <summary>
    ''' Being Private, these events can be raised and handled only within this class.
    ''' </summary>
    Private Event frmEdit As frmEditEventHandler

    Private Event frmRefresh As frmRefreshEventHandler

    Private Event frmSave As frmSaveEventHandler

    Private Event frmBrowse As frmBrowseEventHandler

    Private Event frmExit As frmExitEventHandler

    Private Event frmFind As frmFindEventHandler
#End Region


#Region "Getter and Setter of Combo group and repository group"


    Dim mcfirmcode As String
    Dim mncomclnumber As Integer
    Dim mcformstatus As String
    Dim mcclientstatus As String
    Dim mnaccounttype As Integer
    Dim mcfirmother As String
    Dim mcclientcode As String
    Dim mncomclno As Integer
#End Region




End Class
