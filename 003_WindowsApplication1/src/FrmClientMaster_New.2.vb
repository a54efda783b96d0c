' Declares three public shared strings on the client master form, each starting empty. Because
' they are Shared, one value serves every instance of the form for the life of the process.
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraBars
Imports System.Drawing.Drawing2D
Imports GOauth
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports System.Text.Json
Imports System.Windows.Forms
Imports DevExpress.Office.Utils
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Deployment.Internal
Imports System.Net.Http
Imports Renci.SshNet
Imports System.Security
Imports DevExpress.XtraReports.UI
Imports System.IO.Compression

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    '-------- import form global variables-----------
    Public Shared tcSqlpennydropsource As String = ""
    ''' <summary>
    ''' Like the field above, this can be read or written by any code without a form instance, and a
    ''' value stays until it is reassigned.
    ''' </summary>
    Public Shared tcSqlpennydropuser As String = ""
    Public Shared tcSqlpennydropUsercredential As String = ""

End Class
