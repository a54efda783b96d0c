' Shows an image file in an image-edit control at a chosen page and zoom. Callers set the file
' name, page number and pfileopt before the form loads, because the Load handler reads them once.
' The two buttons then step the zoom up or down by 25 and redraw.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.SimpleButton
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils

Public Class frmViewSign
    Private Pfilename1 As String = ""
    Private _Pagenumber As Integer = 0
    Private _PdocId As String = ""
    ''' <summary>
    ''' Read only in Load, where "frmlihatarsip" maximizes the window and opens at zoom 80, and any
    ''' other value opens at 50.
    ''' </summary>
    Public pfileopt As String = ""

    Public Property Pfilename() As String
        Get
            Return Pfilename1
        End Get
        Set(ByVal Value As String)
            Pfilename1 = Value
        End Set
    End Property

    Public Property pPagenumber() As Integer
        Get
            Return _Pagenumber
        End Get
        Set(ByVal Value As Integer)
            _Pagenumber = Value
        End Set
    End Property

    Private Sub frmViewSign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Dir$ gives an empty string when no file matches, so a missing file leaves the control
        ' unloaded.
        If Dir$(Pfilename) = "" Then
        Else
            ' Zero counts as no page chosen, so the default of 0 opens page 1.
            If pPagenumber = 0 Then
                AxImgEdit1.Page = 1
            Else
                AxImgEdit1.Page = pPagenumber
            End If
            AxImgEdit1.Visible = True
            If pfileopt = "frmlihatarsip" Then
                Me.WindowState = FormWindowState.Maximized
                AxImgEdit1.Image = Pfilename1
                AxImgEdit1.Zoom = 80
            Else
                AxImgEdit1.Image = Pfilename1
                AxImgEdit1.Zoom = 50
            End If

            AxImgEdit1.Display()
        End If
    End Sub

    Private Sub btnmax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmax.Click
        ' There is no upper limit, so three clicks from 50 reach 125.
        AxImgEdit1.Zoom = AxImgEdit1.Zoom + 25
            AxImgEdit1.Display
    End Sub

    Private Sub btnmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmin.Click
        ' Zoom stays above 0: a step is taken only when it leaves a positive value.
        If AxImgEdit1.Zoom > 25 Then
            AxImgEdit1.Zoom = AxImgEdit1.Zoom - 25
        End If
        AxImgEdit1.Display()
    End Sub

End Class
