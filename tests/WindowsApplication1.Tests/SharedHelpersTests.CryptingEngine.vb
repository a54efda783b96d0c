Imports Xunit

' The client's CryptingEngine, as its callers use it: no login, no database.
Partial Public Class SharedHelpersTests
    ''' <summary>The day-keyed EncryptData reads back, through DecryptData, a text with braces in it.</summary>
    <Fact>
    Public Sub DayKeyedEncryptionReadsBackTextWithBraces()
        Dim text As String = "a{0}b}"
        Assert.Equal(text, WindowsApplication1.CryptingEngine.DecryptData(WindowsApplication1.CryptingEngine.EncryptData(text)))
    End Sub
End Class
