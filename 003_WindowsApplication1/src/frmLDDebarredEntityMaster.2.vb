' Partial DevExpress form class that implements IMenuDetails and keeps per-form helpers and data
' tables as fields. The constructor sets the WaitForm instance flag for this form before building
' the designer controls. Dispose releases the designer's component container and then the base
' form.
Imports System.Drawing.Printing
Imports DevExpress
Imports DevExpress.Charts.Model.Contract
Imports DevExpress.CodeParser
Imports DevExpress.Pdf.Native
Imports DevExpress.Services.Internal
Imports DevExpress.Utils.Animation
Imports DevExpress.Xpo.DB.Exceptions
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel
Imports System.Data

Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

#Region "Globals"
    Dim moLDMasterDtls As clsLdmasterdetails = New clsLdmasterdetails
    Dim moDmsDetails As LDcommonFunctions = New LDcommonFunctions()
    Dim moToolBar As LDToolBar = New LDToolBar()
    ''' <summary>
    ''' Each table starts empty rather than Nothing.
    ''' </summary>
    Private dtSubType As DataTable = New DataTable
    Private dtType As DataTable = New DataTable
    Private dtReason As DataTable = New DataTable
    Private ToolTipCtrl As CCMToolTipCtrl = New CCMToolTipCtrl()
    Private _dtDbrldEntityData As DataTable = New DataTable
    Dim txtColumnName As String = ""


#End Region

    Public Sub New()
        ' Set before InitializeComponent, so it applies before the controls are created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added none, so the check avoids a
        ' NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
