Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.Security.Cryptography
Imports DevExpress.XtraPdfViewer.Localization
Imports DevExpress.XtraPrinting.Native.WebClientUIControl
Imports DevExpress.XtraScheduler.Extensions
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports WindowsApplication1.BOMDetail

Partial Public Class clscomparequery
End Class
