' Stand-in for MSXML2.XMLHTTP (not the real COM object): open sets up a System.Net.HttpWebRequest, setRequestHeader adds
' to it, send runs it (synchronously) and keeps the response's status code and text. An HTTP error status is kept like
' any other; a request that gets no response at all raises the WebException.
Namespace MSXML2

    Public Class XMLHTTP

        Private _request As HttpWebRequest

        Public ReadOnly Property status As Integer
        Public ReadOnly Property responseText As String = ""

        Public Sub open(bstrMethod As String, bstrUrl As String, Optional varAsync As Object = Nothing,
                        Optional bstrUser As Object = Nothing, Optional bstrPassword As Object = Nothing)
            _request = DirectCast(WebRequest.Create(bstrUrl), HttpWebRequest)
            _request.Method = bstrMethod
            If bstrUser IsNot Nothing Then _request.Credentials = New NetworkCredential(CStr(bstrUser), CStr(bstrPassword))
        End Sub

        Public Sub setRequestHeader(bstrHeader As String, bstrValue As String)
            If String.Equals(bstrHeader, "Content-Type", StringComparison.OrdinalIgnoreCase) Then
                _request.ContentType = bstrValue
            Else
                _request.Headers(bstrHeader) = bstrValue
            End If
        End Sub

        Public Sub send(Optional varBody As Object = Nothing)
            If varBody IsNot Nothing AndAlso Not TypeOf varBody Is System.Reflection.Missing Then
                Using body As New StreamWriter(_request.GetRequestStream())
                    body.Write(CStr(varBody))
                End Using
            End If
            Dim response As HttpWebResponse
            Try
                response = DirectCast(_request.GetResponse(), HttpWebResponse)
            Catch ex As WebException When ex.Response IsNot Nothing
                response = DirectCast(ex.Response, HttpWebResponse)
            End Try
            Using response
                _status = CInt(response.StatusCode)
                Using reader As New StreamReader(response.GetResponseStream())
                    _responseText = reader.ReadToEnd()
                End Using
            End Using
        End Sub

    End Class

End Namespace
