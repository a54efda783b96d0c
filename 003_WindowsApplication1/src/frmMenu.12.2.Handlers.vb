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

    Private Sub mnuClientUnverifyRetransmission_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientUnverifyRetransmit.ItemClick
        lcCheckConnect = checkconnection()
        ' Nothing opens unless checkconnection returns "Y". In every other case the click is
        ' silently ignored.
        If lcCheckConnect = "Y" Then
            If Check_Checker("U", "N"c) = True Then
                Call MainformDisplay()
                frmClientUnverify.MdiParent = Me
                ' Form_Purpose is set before Show so the shared instance opens in UpdateToUnverify
                ' mode.
                frmClientUnverify.Form_Purpose = frmClientUnverify.FormPurpose.UpdateToUnverify
                frmClientUnverify.Show()
                ' Both unverify entries share the single default instance of frmClientUnverify, so
                ' both are disabled while it is open.
                mnuClientUnverify.Enabled = False
                mnuClientUnverifyRetransmit.Enabled = False
            End If
        End If
    End Sub

End Class
