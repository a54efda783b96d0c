' Declares a DevExpress XtraForm that holds state fields for its members to share. It sets the
' wait form for itself before building its designer controls, and it releases its component
' container when disposed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDPledgeeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' These objects are created with each form instance, so every form gets its own toolbar and
    ''' connection.
    ''' </summary>
    Dim nToolBar As LDToolBar = New LDToolBar(), nCon As LDconnection = New LDconnection
    Dim dtCustomer As New DataTable()
    Dim objCLD As New LDcommonFunctions
    ''' <summary>
    ''' Only nView has an explicit value here; nEdit starts False as the Boolean default, so both
    ''' flags begin cleared.
    ''' </summary>
    Dim nEdit As Boolean, nView As Boolean = False
    Dim strSQL As String
    Dim strFormLayout As String = ""
    Dim strdefaultvalue As String = ""
    Dim intcustomer As Integer = 0
    Dim strQuery As String = ""
    Dim ncustid As String = ""
    ''' <summary>
    ''' Using As New on a list of names gives each of the three names its own new instance rather
    ''' than one shared object.
    ''' </summary>
    Dim nClsLdMasterDetails, nClsLdMasterDetails1, nClsLdMasterDetails2 As New TORVEDOR.clsLdmasterdetails()

    Public Sub New()
        MyBase.New()

        ' This indexed property is set to True before InitializeComponent, so it takes effect
        ' before any designer control exists.
        WaitForm.Instance("", Me) = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The field components stays Nothing when the designer adds no container-owned components,
        ' which is why it is checked. When disposing is False, only the base cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ncheckcuspaccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcuspaaccount As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem

#End Region

End Class
