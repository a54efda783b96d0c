''' <summary>
''' Holds one XML validation error: its XmlErrorType and message plus the client code, firm number
''' and holder it concerns; the constructor fills every property except TransNo.
''' </summary>
Class XmlValdiationError
    Property ErrorType As XmlErrorType
    Property ErrorMsg As String
    Property TransNo As Integer
    Property ClientCode As String
    Property FirmNumber As String
    Property Holder As String
    Sub New(pErrType As XmlErrorType, pErrMsg As String, pClientCode As String, pFirmNumber As String, pHolder As String)
        Me.ErrorType = pErrType
        Me.ErrorMsg = pErrMsg
        Me.ClientCode = pClientCode
        Me.FirmNumber = pFirmNumber
        Me.Holder = pHolder
    End Sub
End Class
