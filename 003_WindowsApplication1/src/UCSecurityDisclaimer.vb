' UCSecurityDisclaimer, the rich-edit box in which the company parameters keep the security disclaimer that the login
' shows. Its designer (UCSecurityDisclaimer.designer.vb) builds the rich-edit bars around the box and declares none of
' its fields; it stays out of the build. This part holds the box and the members the parameter screen calls.
Partial Class UCSecurityDisclaimer
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents richeditSecuDisclaimer As DevExpress.XtraRichEdit.RichEditControl

    Public Sub New()
        richeditSecuDisclaimer = New DevExpress.XtraRichEdit.RichEditControl()
        richeditSecuDisclaimer.Name = "richeditSecuDisclaimer"
        richeditSecuDisclaimer.Dock = DockStyle.Fill
        Me.Controls.Add(richeditSecuDisclaimer)
        Me.Name = "UCSecurityDisclaimer"
    End Sub

    Public ReadOnly Property SecurityTextEdit As DevExpress.XtraRichEdit.RichEditControl
        Get
            Return richeditSecuDisclaimer
        End Get
    End Property

    Public Sub SetHtmlText(html As String)
        richeditSecuDisclaimer.HtmlText = html
    End Sub

    Public Function GetHtmlText() As String
        Return richeditSecuDisclaimer.HtmlText
    End Function
End Class
