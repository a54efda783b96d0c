' Shows an image file in the AxImgEdit1 control, with buttons that step its zoom. Callers set
' Pfilename, pPagenumber and pfileopt before the form loads, because the Load handler reads them
' once to choose the file, starting page and zoom.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.Tutorials
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository


Public Class frmViewSign
    Dim mcFilename As String = ""
    Dim mnPagenumber As Integer = 0
    Dim mcscandoc As String = ""
    Public pfileopt As String = ""
    Public Property Pfilename() As String
        Set(ByVal value As String)
            mcFilename = value
        End Set
        Get
            Return mcFilename
        End Get
    End Property
    Public Property pPagenumber() As Integer
        Set(ByVal value As Integer)
            mnPagenumber = value
        End Set
        Get
            Return mnPagenumber
        End Get
    End Property

    Private Sub frmViewSign_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Dir returns an empty string when the file is missing, so the viewer then stays blank.
        If Dir(Pfilename) = "" Then
            Exit Sub
        End If

        ' Page 0 counts as unset and opens page 1.
        If pPagenumber = 0 Then
            AxImgEdit1.Page = 1
        Else
            AxImgEdit1.Page = pPagenumber
        End If
        AxImgEdit1.Visible = True
        ' Option Compare Text makes this match ignore case; "Document" opens maximized at zoom 80,
        ' any other value at 50.
        If pfileopt = "Document" Then
            Me.WindowState = FormWindowState.Maximized
            AxImgEdit1.Image = mcFilename
            AxImgEdit1.Zoom = 80
        Else
            AxImgEdit1.Image = mcFilename
            AxImgEdit1.Zoom = 50
        End If
        AxImgEdit1.Display()

    End Sub

    Private Sub btnmax_Click(sender As Object, e As EventArgs) Handles btnmax.Click
        AxImgEdit1.Zoom = AxImgEdit1.Zoom + 25
        AxImgEdit1.Display()
    End Sub

    Private Sub btnmin_Click(sender As Object, e As EventArgs) Handles btnmin.Click
        ' Zoom never reaches 0 or below, so 50 drops to 25 but 25 stays.
        If AxImgEdit1.Zoom - 25 > 0 Then
            AxImgEdit1.Zoom = AxImgEdit1.Zoom - 25
        End If
        AxImgEdit1.Display()
    End Sub

End Class
