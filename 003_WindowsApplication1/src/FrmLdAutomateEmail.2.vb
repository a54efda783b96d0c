' Part of the FrmLdAutomateEmail form: the constructor builds the designer controls and then runs
' form setup, and Dispose frees the designer's component container before the base form cleans up.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpreadsheet
Imports LDAPNET
Imports ZENSATRO
Imports TORVEDOR

Partial Public Class FrmLdAutomateEmail
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    Private ldMaster As New TORVEDOR.clsLdmasterdetails
    Private mSelectedValue As String = String.Empty
    Private sFieldsim As String = "Configuration"

    Public Sub New()
        InitializeComponent()
        ' Runs only after InitializeComponent, so any controls it touches already exist.
        InitializeForm()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are freed only on an explicit dispose, and only when a component
        ' container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
