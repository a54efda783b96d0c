' Holds the state of a report built on DevExpress XtraReport, which is a public DataSet, two
' private DataTables, string fields and an ArrayList, along with its constructor and disposal.
Imports DevExpress.XtraReports.UI
Imports System.Data
Imports System.Drawing.Imaging
Imports System.Drawing
Imports CCMService.Entity
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpreadsheet.Commands

Partial Public Class RptElmevexWelcome
    Inherits XtraReport

#Region " VARIABLE DEKLARASI "

    ''' <summary>
    ''' This is public and starts as an empty DataSet, so it is not Nothing unless a caller replaces
    ''' it.
    ''' </summary>
    Public moDataset As DataSet = New DataSet
    Dim msLangCode As String = ""
    Dim msStringPath As String = ""
    Dim msStringPathWallet As String = ""

    Private moDtDataQRcode As DataTable = New DataTable
    Private moDtDataDetail As DataTable = New DataTable

    Dim msQRcodeCr As String = ""
    Dim msQRcodeDb As String = ""

    Dim msSelectOnlyPerson As String = ""
    Dim msSelectOnlyCompany As String = ""

    Dim moArr As New ArrayList
#End Region

    ''' <summary>
    ''' InitializeComponent creates the designer-defined bands and controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are freed only when disposing explicitly, while the base Dispose
        ' call runs in every case.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
