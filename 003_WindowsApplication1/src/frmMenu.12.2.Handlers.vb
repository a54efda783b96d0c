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

    Private Sub mnukraexportindotexformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportindotexformat.ItemClick
        Try
            Select Case gCompanyinfo(16)
                ' The KRA DotEx export exists only for these values of gCompanyinfo(16). For any
                ' other value the click does nothing and shows no message.
                Case "0014", "0015", "0003", "0007", "0002", "0018", "0006", "0005", "0019", "0022", "0017", "0020", "0023", "0024", "0025", "0026", "0013", "0027", "0028", "0029", "0008", "0030", "0031", "0011", "0032", "0034", "0036", "0035", "0037", "0038", "0039", "0040", "0041", "0042"
                    Dim Fname As String = "EXPORTKRAINDOTEXFORMAT"
                    Dim Fcaption As String = "Export KRA Details in DotEx format"
                    ' The role check runs before any window is shown, so a refused user leaves the
                    ' menu state untouched.
                    If Checkrole(Fname, Fcaption) = False Then
                        Exit Sub
                    End If

                    Call MainformDisplay()
                    frmexpdata.MdiParent = Me
                    frmexpdata.pcImpExpOption = "KRA Details File Export in DotEx Format"
                    frmexpdata.Show()
                    mnukraexportindotexformat.Enabled = False
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
