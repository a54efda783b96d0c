' Reads an XML file from the application folder into a read-only DevExpress grid and captions its
' first two columns. When maximized, it sends the MDI window's logo and motto controls to the
' back.
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors

Public Class frmEmailDisplay
    Private Sub frmEmailDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        Dim msgbxtitle As String = ""
        Dim msgbxmessage As String = ""
        Dim ds As New DataSet
        ' The path is built from the startup folder, so the file must ship beside the executable.
        ' Only the first table read is bound.
        ds.ReadXml(System.IO.Path.Combine(Application.StartupPath, "DataTable/UserEmail.xml"))
        grConMain.DataSource = ds.Tables(0)
        grVwMain.OptionsBehavior.Editable = False
        grVwMain.OptionsView.ShowGroupPanel = False
        ' Columns are addressed by position, so the first table needs at least two columns.
        grVwMain.Columns(0).Width = 100
        grVwMain.Columns(1).Width = 100
        grVwMain.Columns(0).Caption = "Report Name"
        grVwMain.Columns(1).Caption = "Parameter"
    End Sub


    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub

    Private Sub frmEmailDisplay_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' The minimized and normal branch does nothing, so the logo controls stay where they were
        ' sent.
        If Me.WindowState = FormWindowState.Maximized Then
            MainMDI.PicApexLogo.SendToBack()
            MainMDI.PnlCntrApexlogo.SendToBack()
            MainMDI.lblapexMoto.SendToBack()
            MainMDI.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If

    End Sub
End Class
