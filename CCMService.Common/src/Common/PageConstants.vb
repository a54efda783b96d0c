Namespace Common
    ''' <summary>Values of the service pages' request fields (emailsms.aspx: MODE and the message text).</summary>
    Public Module PageConstants
        Public Const MODE_SMS As String = "SMS"
        Public Const MODE_EMAIL As String = "EMAIL"
        Public Const MODE_SMS_EMAIL As String = "SMSEMAIL"
        ''' <summary>Line break in a message, turned into "&lt;br/&gt;" for the mail body.</summary>
        Public Const CHAR_ENTER As String = vbCrLf
    End Module
End Namespace
