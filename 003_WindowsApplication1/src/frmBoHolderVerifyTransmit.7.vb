' Turns a remark value into text for the transmit form by trimming outer whitespace and deleting
' every tab character.
Imports clsGlobal.GlobFun
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports CCMService.DB
Imports System.Data.SqlClient
Imports Renci.SshNet
Imports DevExpress.Internal.WinApi


Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm
    Private Function ValidateRemarks(ByVal o As Object) As String
        ' Trim runs before Replace, so a space next to an inner tab stays: " a\t b " gives "a b".
        Return o.ToString.Trim.Replace(vbTab, "")
    End Function
End Class
