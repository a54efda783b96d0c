' Holds the family master form's per-instance state and lifecycle: the constructor builds designer
' controls before the form's own setup, and Dispose frees the designer component list.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports TORVEDOR
Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

    Dim iLdmasterdetails As New clsLdmasterdetails
    Dim LDToolBar As New LDToolBar
    Dim LD_CustomerGroupcord As DataTable = New DataTable

    Dim dtContactperson As DataTable = New DataTable
    Dim dtbankdetails As DataTable = New DataTable
    Dim objLDcommonFunctions As New LDcommonFunctions
    Dim iSerialNumber As Int32 = 0

    Public Sub New()
        InitializeComponent()
        ' Runs only after InitializeComponent, so designer-created controls already exist when it
        ' is called.
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips cleanup when called from finalization or when the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
