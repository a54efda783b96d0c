' Partial form class that sets up the toolbar, data tables, helper objects and an image combo box
' repository item, and raises a wait indicator while designer controls are built.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CCMService.Authentication
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR
Imports WindowsApplication1.AutoFillComboBoxBase
Imports WindowsApplication1.DirectAccessSelection

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables"

    Private ToolBar As LDToolBar = New LDToolBar()
    Private _UT As DataTable = New DataTable()
    Private _user As DataTable = New DataTable()
    Private basecommon As New LDcommonFunctions


    Private Eventfilter As String = ""

    Private AMRepoItem As RepositoryItemImageComboBox = New RepositoryItemImageComboBox()

    Dim otherpayment As clsMasterother = New clsMasterother()

#End Region

    Public Sub New()
        ' The wait form is switched on before InitializeComponent so it stays visible while the
        ' designer controls are created.
        WaitForm.Instance(EncodedStrings.Decode(1213146), Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, and only when the designer
        ' container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base disposal runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
