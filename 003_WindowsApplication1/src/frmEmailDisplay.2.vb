''' <summary>
''' Loads Email.xml from the startup folder into a read-only grid, captioning its first two columns
''' as client code and status. Maximizing this form sends four frmMenu controls to the back, and the
''' exit button closes it.
''' </summary>
Class frmEmailDisplay
    Private Sub frmEmailDisplay_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim pTable As New DataTable
        Dim pXmlName As String
        Dim pClientCode As String
        Dim ds As DataSet
        pXmlName = ""
        pClientCode = ""
        ds = New DataSet

        ' ReadXml throws if the file is missing, so the grid setup below never runs.
        ds.ReadXml(Application.StartupPath & "\Email.xml")

        ' Only the first table is shown, and XML that yields no table fails here.
        grConMain.DataSource = ds.Tables(0)
        grVwMain.OptionsBehavior.Editable = False
        grVwMain.OptionsView.ShowGroupPanel = False
        ' This assumes the XML produced at least two columns.
        grVwMain.Columns(0).Width = 100
        grVwMain.Columns(1).Width = 100

        grVwMain.Columns(0).Caption = "Client code"
        grVwMain.Columns(1).Caption = "Status"

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub frmEmailDisplay_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        ' The minimized and normal states change nothing.
        If (Me.WindowState = FormWindowState.Maximized) Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
            frmMenu.PnlApexMoto.SendToBack()

        ElseIf (Me.WindowState = FormWindowState.Minimized Or _
        Me.WindowState = FormWindowState.Normal) Then

        End If

    End Sub
End Class
