' Sends one SMS as an HTTP GET to a configured gateway and records the outcome in the
' rekycpendingsms table. SendSMS builds a gateway-specific query string from the shared strSMS
' settings, chosen by strSMSProvider. It reads the whole response body, then classifies it with a
' second Select Case on the same provider to get a status text and an event code. Both go into one
' INSERT, which is encrypted first when strUseDataEncryption is "Y" and then executed through
' oDBEngine. Option Compare Text affects = and Like on strings, but the String.Contains checks
' below stay ordinal and case-sensitive.
Option Compare Text

Imports System.Net
Imports CCMService.Common

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the status text that was logged, the string "False" when the insert throws, or
    ''' Nothing when the request or any earlier step throws, because the outer Catch falls through
    ''' to the end of the function.
    ''' </summary>
    Public Function SendSMS(lctextMessage As String, lcphonenumber As String) As String
        Try

            Dim lcURL As String = ""
            Dim lcResult As String = ""
            ' Only the message is percent-encoded; the phone number, user name, password and
            ' sender id are concatenated as they stand, so they must already be valid in a query
            ' string.
            Dim lcEncodedMessage As String = Uri.EscapeDataString(lctextMessage)

            ' The branches differ in the path or separator after strSMSURL, the name and position
            ' of the sender parameter (from, sendid, sender) and extra fixed flags; the parameter
            ' names for user, password, mobile and message come from configuration.
            Select Case strSMSProvider

                Case 2

                    ' Provider 2 appends a "sendmsg?" path and an api_id value to the base URL, so
                    ' strSMSURL is expected to end with a path separator.
                    lcURL = strSMSURL & "sendmsg?api_id=" & strSMSAPIID & "&" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&" & strSMSMessageParam & "=" & lcEncodedMessage & "&from=" & strSMSSenderID

                Case 3

                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&" & strSMSMessageParam & "=" & lcEncodedMessage & "&sendid=" & strSMSSenderID

                Case 4

                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&" & strSMSMessageParam & "=" & lcEncodedMessage & "&sendid=" & strSMSSenderID

                Case 6

                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&from=" & strSMSSenderID & "&" & strSMSMessageParam & "=" & lcEncodedMessage

                Case 7

                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&from=" & strSMSSenderID & "&" & strSMSMessageParam & "=" & lcEncodedMessage

                Case 9

                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&sender=" & strSMSSenderID & "&" & strSMSMessageParam & "=" & lcEncodedMessage

                Case 8

                    ' Provider 8 also sends the fixed flag shorturl=YES ahead of the sender.
                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&shorturl=YES&sender=" & strSMSSenderID & "&" & strSMSMessageParam & "=" & lcEncodedMessage

                Case 5, 10

                    ' No "?" is inserted here, so for providers 5 and 10 the configured strSMSURL
                    ' must already end with the query separator or a preceding "&".
                    lcURL = strSMSURL & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&from=" & strSMSSenderID & "&" & strSMSMessageParam & "=" & lcEncodedMessage

                Case 11

                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&" & strSMSMessageParam & "=" & lcEncodedMessage

                Case Else

                    ' Any provider number not listed above uses this layout, which also sends
                    ' concat=3; its response is parsed by the Case Else branch further down.
                    lcURL = strSMSURL & "?" & strSMSUserParam & "=" & strSMSUserName & "&" & strSMSPasswordParam & "=" & strSMSPassword & "&" & strSMSMobileParam & "=" & lcphonenumber & "&" & strSMSMessageParam & "=" & lcEncodedMessage & "&from=" & strSMSSenderID & "&concat=3"

            End Select

            ' A plain GET with default request settings; a non-success HTTP status makes
            ' GetResponse throw WebException, which skips the logging below entirely.
            Dim lcob As System.Net.HttpWebRequest = HttpWebRequest.Create(lcURL)

            Using lcresponse As System.Net.HttpWebResponse = lcob.GetResponse

                Using lc_Reader As New IO.StreamReader(lcresponse.GetResponseStream)

                    ' The whole body is read into one string, and each provider branch below tests
                    ' it with substring matches.
                    lcResult = lc_Reader.ReadToEnd()
                End Using
            End Using
            Dim lcSMSText As String = ""
            Dim lcEvent As Integer = 0
            Dim lcStatus As String = ""
            Dim lcErrorText As String = ""
            ' Each branch sets lcSMSText and lcEvent, with event 0 for success and 1 for failure;
            ' the matching is by substring, so a marker anywhere in the body counts, e.g. "10" in
            ' provider 3 also matches a body of "1005".
            Select Case strSMSProvider
                Case 2
                    If lcResult.Contains("ID:") Or lcResult.Contains("ID: ") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 200
                    Else
                        lcErrorText = String.Empty
                        ' Failure text is limited to the first 50 characters, so a 73-character
                        ' body keeps only characters 0 to 49.
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        ' For provider 2 the remark uses the full response, not the truncated
                        ' lcErrorText.
                        lcSMSText = "Failed SMS - " & lcResult
                        lcEvent = 1
                        lcStatus = 1
                    End If
                Case 3
                    If lcResult.Contains("10") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If

                Case 4
                    If lcResult.Contains("1905") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If

                Case 6
                    If lcResult.Contains("2000") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If
                Case 7
                    ' These markers are compared case-sensitively, so "ok" or "success" in lower
                    ' case would be treated as a failure.
                    If lcResult.Contains("Success") Or lcResult.Contains("Data submitted successfuly") Or lcResult.Contains("OK") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If

                Case 9
                    If lcResult.Contains("OK") Or lcResult.Contains("Data submitted successfuly") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If

                Case 8
                    If lcResult.Contains("OK") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If
                Case 5, 10
                    ' Upper-casing the body makes this match case-insensitive, so "id:" or "Id:"
                    ' also count as success.
                    If lcResult.ToUpper.Contains("ID:") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1

                    End If
                Case 11
                    If lcResult.ToUpper.Contains("OK") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 0
                        lcStatus = 0
                    Else
                        lcErrorText = String.Empty
                        If lcResult.Length > 50 Then
                            lcErrorText = lcResult.Substring(0, 50)
                        Else
                            lcErrorText = lcResult
                        End If
                        lcSMSText = "Failed SMS - " & lcErrorText
                        lcEvent = 1
                        lcStatus = 1
                    End If
                Case Else

                    ' The default gateway reports success through one of three markers, each
                    ' mapped to its own event code (":1:" gives 50, ":32:" gives 200, ":101:"
                    ' gives 400); they are tested in this order, so a body that contains both
                    ' ":1:" and ":32:" logs 50.
                    If lcResult.Contains(":1:") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 50
                    ElseIf lcResult.Contains(":32:") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 200
                    ElseIf lcResult.Contains(":101:") Then
                        lcSMSText = "SMS Sent Successfully"
                        lcEvent = 400
                    Else
                        ' Math.Min keeps Substring in range: a 10-character body is copied whole,
                        ' and a 100-character body is cut to 32.
                        lcSMSText = "Failed SMS - " & lcResult.Substring(0, Math.Min(32, lcResult.Length))
                        ' A purely numeric body becomes the event code, e.g. "42" logs event 42,
                        ' while "Invalid" fails TryParse and logs 1.
                        If Not Integer.TryParse(lcResult, lcEvent) Then lcEvent = 1
                    End If
            End Select

            Dim lclogstring As String = ""

            ' Single quotes are doubled in the quoted text values; the account number, provider
            ' and event code are inserted unquoted as numbers, and sysdate lets the database stamp
            ' the insert time.
            lclogstring = "insert into rekycpendingsms (AccountNo, mobileno, SourceApp, message, smsstatus, userid, remarks, dateinserted) values (" & mncommonclientnumber & ", '" & lcphonenumber.Replace("'", "''") & "', " & strSMSProvider & ", '" & lctextMessage.Replace("'", "''") & "', " & lcEvent & ", '" & CStr(strUserID).Replace("'", "''") & "', '" & lcSMSText.Replace("'", "''") & "', sysdate)"

            If strUseDataEncryption = "Y" Then
                ' The random value is appended after "--", so the database reads it as a trailing
                ' SQL comment, and the statement text changes from call to call before it is
                ' encrypted.
                strSQLNonce = CStr(Rnd())
                lclogstring = lclogstring & " --" & strSQLNonce
                Logger.WriteLog(LogCategory.Debug, "Logging Done" & lclogstring)
                ' The plaintext statement is written to the debug log before encryption, and the
                ' encrypted form after it.
                lclogstring = CommonCryptoEngine.EncryptSql(lclogstring, "ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "Logging Done Encrypted" & lclogstring)
            End If

            Dim lcRowAffected As Integer = 0

            Try
                ' The affected-row count is captured but not checked; only an exception is treated
                ' as a logging failure.
                lcRowAffected = oDBEngine.ExecuteSqlDirect(lclogstring, Nothing)

            Catch ex As Exception
                Logger.WriteLog(LogCategory.Debug, "Failed Exception " & ex.ToString())
                ' The function returns a String, so False is converted and the caller receives the
                ' text "False" rather than a status message.
                Return False

            End Try

            ' The caller gets the same text that was stored in the remarks column, e.g. "SMS Sent
            ' Successfully" or "Failed SMS - " followed by the trimmed response.
            Return lcSMSText

        Catch ex As Exception
            ' Errors from building the URL, the HTTP call or the parsing end here; the function
            ' then returns Nothing and writes no database row.
            HandleException(ex, Me)

        End Try

    End Function

End Class
