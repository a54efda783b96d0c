' Defines the designer-side half of a DevExpress form, holding its editor repository items, lookup
' and state fields, and the constructor and disposal logic that build and tear down its designer
' components.
Imports System.Data.OleDb
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These editor items are created once per form instance by field initializers, which run
    ''' before the constructor body.
    ''' </summary>
    Dim rpiDate As New RepositoryItemDateEdit
    Dim rpiCheck As New RepositoryItemComboBox
    Dim rpiStatus As New RepositoryItemComboBox
    Dim rpiGrid As New RepositoryItemGridLookUpEdit
    Public loUsrNSDLDetails As UsrNSDLDetails
    Dim rpitxt As New RepositoryItemTextEdit
    Dim rpiCmb As New RepositoryItemComboBox

    Dim chkalloweditchecked As String
    Private strMode As String
    ''' <summary>
    ''' Typed as Object, so its RepositoryItemCheckEdit members need a cast or late binding.
    ''' </summary>
    Dim rpiCheckEdit As Object = New RepositoryItemCheckEdit
    Dim strCitrusClientCode As String
    Dim dtnsdlpoadet As New DataTable
    Dim strBOID, strCCMCode, strloginUser As String
    Dim loValidate As clsValidate
    Private loToolBar As New LDToolBar

    Dim blnAllowEdit As Boolean
    Dim blnUpdate As Boolean
    Dim strCCMcode1, strCCMcode2 As String
    Private cls As New LDcommonFunctions

    Private loClsnsdlmasterdetails As New TORVEDOR.clsNSDLmasterdetails

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not on the finalizer path;
        ' components stays Nothing if the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
