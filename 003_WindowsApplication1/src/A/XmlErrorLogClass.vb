' Carries the details of one XML import error as settable properties, with a constructor that
' fills all of them except TransNo.
Imports WindowsApplication1
Namespace Global.A
Friend Class XmlErrorLogClass
    Public Sub New(ByVal vErrortype As WindowsApplication1.XmlErrorType, ByVal vErrorMsg As String, ByVal vClientcode As String, ByVal vFirmnumber As String, ByVal vHolder As String)

        ErrorType = vErrortype
        ErrorMsg = vErrorMsg
        ClientCode = vClientcode
        FirmNumber = vFirmnumber
        Holder = vHolder

    End Sub
    Public Property ErrorType As WindowsApplication1.XmlErrorType
    Public Property ErrorMsg As String
    ''' <summary>
    ''' Stays 0 unless a caller assigns it after construction.
    ''' </summary>
    Public Property TransNo As Integer
    Public Property ClientCode As String
    Public Property FirmNumber As String
    Public Property Holder As String
End Class
End Namespace
