' Partial designer half of a DevExpress form that implements IMenuDetails and holds data tables
' for charges, charge DP, charge frequency and DP, along with edit-state and validation fields.
' The constructor sets the WaitForm entry for this form before InitializeComponent runs, and
' Dispose releases the designer's components.
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCDSLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Declaration"
    Private clsCDSLMasterdetails As clsCDSLMasterdetails = New clsCDSLMasterdetails
    Dim LdToolBar As New LDToolBar
    Dim dtCharges As New DataTable
    Dim dtChargeDp As New DataTable
    Dim dtchargesFrequency As New DataTable
    Dim dtDP As New DataTable

    Private objCommonFunctions As LDcommonFunctions = New LDcommonFunctions()
    Dim strParenntFormName As String = String.Empty
    Dim intrecCount As Integer
    Dim accesslevel As Boolean
    Dim isAddNew As Boolean
    Dim rowIndex As Integer
    Dim strMainCode As Integer
#Region "valiadtion declaration"
    Dim strIsNew As String = String.Empty
    Dim AMCMainEdit As String = String.Empty
    Dim strDPId As String = String.Empty
    Dim strAMCSubcode As String = String.Empty
    Dim strGroupname As String = String.Empty
    Dim strUserlevelCheck As String = String.Empty
    Dim blnDPEdit As Boolean = False
    Dim intnewcode As Integer = 0
    Dim ru As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit

#End Region
#End Region

    Public Sub New()
        ' The WaitForm entry keyed by this form is set to True before InitializeComponent, so it
        ' is already set while the controls are built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, when disposing is True; components
        ' stays Nothing when the designer created none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in both cases so the form itself is still torn down.
        MyBase.Dispose(disposing)
    End Sub

End Class
