' Nests a logic-free holder in the form for the string values of a client maintenance response.
Option Compare Text

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    Public Class ClientMaintenanceResponse
        ''' <summary>
        ''' Each property stays Nothing until assigned, since none has a default.
        ''' </summary>
        Public Property StatusCode As String
        Public Property StatusDescription As String
        Public Property TokenValue As String
        Public Property SecretKey As String
        Public Property BatchNo As String
        Public Property AcknowledgementNumber As String
        Public Property ErrorFileName As String
        Public Property OutFileName As String
        Public Property VRErrorFileName As String
        Public Property VROutFileName As String
    End Class
End Class
