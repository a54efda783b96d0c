' Shows an embedded browser for PAN checking, or a fixed site when mbcalledfromlogo is set, and
' returns focus to the caller's input field when the form is left. SetParam must be called before
' the form is left. It stores either a control to refocus or a form name; a non-empty name makes
' pFormname's ctxtgenpan the target instead. Closing the form clears mbcalledfromlogo so a later
' opening is not treated as a logo call.
Option Compare Text
Imports System.Windows.Forms

Public Class frmVerifyPAN
    Dim mcFormname As String = ""
    Dim moControl
    Private Sub frmVerifyPAN_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mbcalledfromlogo = False
    End Sub

    Private Sub frmVerifyPAN_Leave(sender As Object, e As System.EventArgs) Handles Me.Leave
        ' An empty form name means SetParam must already have supplied moControl, whose Enabled
        ' and Focus are late-bound calls.
        If mcFormname = "" Then
            If moControl.Enabled = True Then
                moControl.Focus()
            Else

            End If
        Else
            If pFormname.ctxtgenpan.enabled = True Then
                pFormname.ctxtgenpan.focus()
            End If
        End If
    End Sub

    Private Sub frmVerifyPAN_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If mbcalledfromlogo = True Then
            Me.Text = "Sample Systems Company"
            WebBrowser.Navigate("www.samplesystems.example")
        Else
            ' A configured gcpancheckingurl takes priority, and only when it is blank does
            ' gCompanyinfo(16) choose between the two fixed pages.
            If Not gcpancheckingurl.Trim = "" Then
                WebBrowser.Navigate(gcpancheckingurl)
            Else
                If gCompanyinfo(16) = "0004" Then
                    WebBrowser.Navigate("https://incometaxindiaefiling.gov.in/portal/knowpan.do")
                Else
                    WebBrowser.Navigate("https://59.163.46.2/TIN/JSP/security/Login.jsp")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the browser the full size of the form after every resize.
    ''' </summary>
    Private Sub frmVerifyPAN_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Me.WebBrowser.Width = Me.Width
        Me.WebBrowser.Height = Me.Height
    End Sub

    Public Sub SetParam(ByVal gcfield, ByVal gcname)
        moControl = gcfield
        mcFormname = gcname

    End Sub

End Class
