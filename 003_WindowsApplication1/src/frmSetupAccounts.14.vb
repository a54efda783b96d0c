' Declares the designer-side part of an XtraForm that implements IMenuDetails, holding the
' disposal of its component container, a few form-level fields and private menu-action events for
' save, add, edit, delete, exit, search and browse. Option Compare Text makes string comparisons
' in this file case-insensitive.
Option Compare Text
#Region " Importing Namespaces "
Imports System.Data.SqlClient
Imports System.Data        'Importing namespace for writing into database
Imports System.Resources
Imports System.Globalization       'Importing namespace for CData and CutureInfo
Imports DevExpress.XtraBars.Localization
Imports System.Drawing.Imaging
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.Math
Imports DevExpress.XtraEditors.Repository
#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not from the finalizer, and
        ' only if the designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form still frees its handle and controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Local Variables"
    Dim movalidate As clsValidate
    Dim mbFormClose As Boolean
    Private mcUact As String
#End Region

    '---------------------------------
#Region "Menu implimentation"
    '----------------------------------
    Private Event frmSave As frmSaveEventHandler
    ''' <summary>
    ''' Being Private, these events accept handlers only from code inside this class.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmSearch As frmSearchEventHandler
    Private Event frmBrowse As frmBrowseEventHandler

#End Region
    '-------------------------------------------------------------
#Region "Internal Variables Declaration"
    '--------------------------------------------------------------
#End Region
End Class
