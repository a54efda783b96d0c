Imports System.Data.OleDb
Imports System.Windows.Forms
Imports GOauth
Imports System.Net.Mime
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Utils.DPI
Imports System.Math
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraPrinting.Export.Pdf

Partial Public Class clsCDSLcomparequery
End Class
