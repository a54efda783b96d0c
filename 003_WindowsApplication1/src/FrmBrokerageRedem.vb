' Prepares the brokerage redemption form. When the application runs under the product name
' "CCMService", it first sets global email, Oracle connection and file-path settings, then builds
' the form's controls.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Text.Json
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports TORVEDOR.clsMasterother
Imports CCMService.Entity


Partial Public Class FrmBrokerageRedem

    Dim GTbl As New DataTable
    Dim FrmName As String
    Dim cntct As Boolean = False
    Dim adit As Boolean = False
    Dim mAsOnDate As Date
    Dim ClientCode As Integer
    Dim clsMaster As New TORVEDOR.clsMasterother()


    Public Sub New()

        ' Option Compare Text makes this match case-insensitive, and Trim drops padding, so "
        ' ccmservice " also takes this branch.
        If Application.ProductName.Trim = "CCMService" Then

            gEmailId = "support@mailhost.example"
            gEmailPass = "<password>"

            EmailTo(0) = "support@mailhost.example"
            EmailTo(1) = "user1@mailhost.example"
            EmailTo(2) = ""

            gSQLType = SQLDBType.Oracle
            gOraConString = "Data Source=DBSERVER;Persist Security Info=False;User ID=<user>;Password=<password>;Unicode=True"

            ' Generated files go under a JVFiles folder beside the executable.
            mGlobalPath = Application.StartupPath + "/JVFiles/"
            ExcelPath = "/ExcelGeneric/"
        End If

        InitializeComponent()

    End Sub

End Class
