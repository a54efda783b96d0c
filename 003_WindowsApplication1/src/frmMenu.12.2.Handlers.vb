Option Compare Text

Imports WindowsApplication1.Get_Input
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports System.Security.Cryptography
Imports System.Web
Imports System.Xml.XPath
Imports System.Drawing
Imports Microsoft.Office.Interop

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

End Class
