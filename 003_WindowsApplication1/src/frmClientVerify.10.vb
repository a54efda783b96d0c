' Holds the form's state (a helper object, an exit flag, four initially empty DataTables, a
' string, a CSV file name and an integer) and builds the designer controls in the constructor;
' Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmClientVerify
    Dim moLdcommFunc As New LDcommonFunctions
    Dim IsExiting As Boolean = False
    Dim moClientVerify As New DataTable
    Dim moLDBackOffice As New DataTable
    Dim moCDSL As New DataTable
    Dim moNSDL As New DataTable
    Dim mCucat As String
    Dim lcFilename As String = "clientverify.csv"
    Private Pcommonclientnumber As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
