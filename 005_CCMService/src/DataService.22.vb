' Posts a request string as a multipart form field to strApiUrl, sending the user id and numeric
' code as request headers. The raw reply bytes are Base64-encoded, decrypted with secretKey, and
' the plaintext is returned; any exception is logged and rethrown.
Imports System.Net.Http
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService

    Private Async Function PostRequestAsync(ByVal pcUserId As String, ByVal pnCode As Integer, ByVal pcRequest As String) As Task(Of String)
        Try
            Using lobjClient As New HttpClient(), lobjContent As New MultipartFormDataContent()
            ' A reply slower than two minutes makes PostAsync throw, and the handler below logs
            ' and rethrows that exception.
            lobjClient.Timeout = TimeSpan.FromMinutes(2)
            lobjClient.DefaultRequestHeaders.Add("", "")
            lobjClient.DefaultRequestHeaders.Add("", pcUserId)
            lobjClient.DefaultRequestHeaders.Add("", pnCode.ToString())
            lobjClient.DefaultRequestHeaders.Add("", "")
            lobjContent.Add(New StringContent(pcRequest), "")
            WriteLog(LogCategory.Debug, pcRequest)
            Dim lobjResponse As HttpResponseMessage = Await lobjClient.PostAsync(strApiUrl, lobjContent)
            Dim lbytResponse As Byte() = Await lobjResponse.Content.ReadAsByteArrayAsync()
            ' Turning the bytes into Base64 text lets them be logged and passed to DecryptString
            ' as a string.
            Dim lstrResponse As String = Convert.ToBase64String(lbytResponse)
            WriteLog(LogCategory.Debug, "" & lstrResponse)
            Dim lstrResult As String = DecryptString(lstrResponse, secretKey)
            Return lstrResult
            End Using
        Catch ex As Exception
            WriteLog(LogCategory.Exception, "" & ex.Message & "" & ex.StackTrace)
            ' A bare Throw keeps the original exception and stack trace for the caller.
            Throw
        End Try
    End Function

End Class
