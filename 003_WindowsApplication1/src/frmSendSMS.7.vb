' Sends one text message by building an HTTP GET URL from the form's fields (cusername, cpassword,
' csourceid and the rest), the phone number and the message, then turns the server's text reply
' into a status message. The integer cunsel picks both the URL layout in the first Select Case and
' the success test in the second, so both blocks must be changed together for any value. Every
' separator and reply marker comes from a DecryptText call rather than a literal. Only the message
' string is returned, and any exception goes to ErrHand.
Option Compare Text
Imports System.IO
Imports System.Net
Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns the success text, a failure text carrying the start of the reply, or Nothing when
    ''' building the URL, sending the request or reading the reply throws.
    ''' </summary>
    Public Function SendSMS(ByVal lctextMessage As String, ByVal lcphonenumber As String) As String

        Try

            Dim lcurl As String = ""
            Dim strResponse As String = ""
            ' Every layout joins the same fields in a fixed order starting with cusername; they
            ' differ only in the joining fragments and in where cvalidityperiod goes, or whether
            ' it appears at all. Values are concatenated as they are, with no URL encoding; the
            ' message only gets one Replace.
            Select Case cunsel

                Case 2

                    ' Case 2 is the only layout that puts an extra fragment after cusername
                    ' followed by cipaddress, so no other branch uses cipaddress.
                    lcurl = cusername + DecryptText(2823400) + cipaddress + DecryptText(1951) + cpassword +
                        DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(2823417) + lcphonenumber + DecryptText(1951) + cscheduledtime +
                        DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424)) + DecryptText(2823431) + cvalidityperiod

                Case 3

                    ' Cases 3 and 4 share this layout, with cvalidityperiod appended after the
                    ' message; they differ only in which fragment of the message text is replaced.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                       DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(1951) + cscheduledtime +
                       DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424)) + DecryptText(2823451) + cvalidityperiod
                Case 4

                    lcurl = cusername + DecryptText(2823448) + cpassword +
                        DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(1951) + cscheduledtime +
                        DecryptText(1942480) + lctextMessage.Replace(DecryptText(2823464), DecryptText(2823424)) + DecryptText(2823451) + cvalidityperiod
                Case 6

                    ' Cases 6 and 7 build identical URLs, with cvalidityperiod placed right after
                    ' the phone number and the message last.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                      DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(2823431) + cvalidityperiod + DecryptText(1951) + cscheduledtime +
                      DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424))
                Case 7

                    lcurl = cusername + DecryptText(2823448) + cpassword +
                      DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(2823431) + cvalidityperiod + DecryptText(1951) + cscheduledtime +
                      DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424))
                Case 9

                    ' Case 9 differs from case 6 in the fragment before the phone number, as in
                    ' case 2, and in the fragment before cvalidityperiod.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                      DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(2823417) + lcphonenumber + DecryptText(2823469) + cvalidityperiod + DecryptText(1951) + cscheduledtime +
                      DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424))
                Case 8

                    ' Case 8 matches case 6 except for the fragment that precedes cvalidityperiod.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                     DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(2823490) + cvalidityperiod + DecryptText(1951) + cscheduledtime +
                     DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424))
                Case 5, 10

                    ' No fragment is placed between cusername and cpassword here, so the two
                    ' values are joined directly.
                    lcurl = cusername + cpassword + DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(2823555) + cvalidityperiod + DecryptText(1951) + cscheduledtime +
                        DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424))
                Case 11

                    ' Case 11 leaves cvalidityperiod out of the URL entirely.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                      DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(2823576) + cscheduledtime +
                      DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424))
                Case 12

                    ' Case 12 adds cvalidityperiod after the message, wrapped between two
                    ' fragments.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                      DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(2823576) + cscheduledtime +
                      DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424)) + DecryptText(6378867) + cvalidityperiod + DecryptText(6378878)
                Case Else
                    ' Any cunsel value not listed, such as 0 or 1, falls into this layout.
                    lcurl = cusername + DecryptText(2823448) + cpassword +
                      DecryptText(1942480) + csourceid + DecryptText(1951) + cfunctionid + DecryptText(1942480) + cbatchid + DecryptText(1951) + cmessageid + DecryptText(1942480) + lcphonenumber + DecryptText(1951) + cscheduledtime +
                      DecryptText(1942480) + lctextMessage.Replace(DecryptText(1951), DecryptText(2823424)) + DecryptText(2823617) + cvalidityperiod +
                      DecryptText(2823628)

            End Select

            ' WebRequest.Create needs the concatenation to form an absolute URI; a string it
            ' cannot parse throws here and goes straight to the Catch.
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(lcurl), HttpWebRequest)
            ' GetResponse throws a WebException for error status codes and network failures, so
            ' only a successful HTTP reply reaches the parsing below.
            Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)

            ' The StreamReader(Stream) constructor decodes as UTF-8 unless a byte order mark says
            ' otherwise, and the whole body is read into one string.
            Dim sr As StreamReader = New StreamReader(response.GetResponseStream())

            strResponse = sr.ReadToEnd()
            sr.Close()
            response.Close()

            ' Every arm of the branches below assigns msg, so the returned value is never left
            ' empty.
            Dim msg As String = ""
            Dim Retcode As Integer = 0
            Dim sendingStatus As String = ""
            Dim smsBal As String = ""

            ' The Contains checks are ordinal and case-sensitive, because Option Compare Text
            ' governs only Visual Basic's own comparison operators and Like, not String.Contains.
            Select Case cunsel

                Case 2
                    ' Either of two markers counts as success. sendingStatus is a String, so the
                    ' integers assigned to it are stored as text, for example "200".
                    If strResponse.Contains(DecryptText(68961)) Or strResponse.Contains(DecryptText(2823661)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 200
                    Else
                        Dim msgDetail = String.Empty
                        ' The failure text keeps at most 50 characters of the reply: a
                        ' 120-character reply contributes its first 50, and a 30-character one
                        ' contributes all 30.
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 3
                    ' Cases 3, 4, 6 and 8 each test a single marker, with the same 50-character
                    ' failure detail as case 2.
                    If strResponse.Contains(DecryptText(2823744)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 4
                    If strResponse.Contains(DecryptText(2823753)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 6
                    If strResponse.Contains(DecryptText(2823764)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 7
                    ' Any one of three markers counts as success; the second is also accepted by
                    ' case 9.
                    If strResponse.Contains(DecryptText(2823789)) Or strResponse.Contains(DecryptText(1534483)) Or strResponse.Contains(DecryptText(2823840)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 9
                    If strResponse.Contains(DecryptText(2823855)) Or strResponse.Contains(DecryptText(1534483)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 8
                    If strResponse.Contains(DecryptText(2823878)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 5, 10
                    ' The reply is upper-cased before the test, so a marker matches only if its
                    ' own letters are upper case; either of the two markers is enough.
                    If strResponse.ToUpper().Contains(DecryptText(2823913)) Or strResponse.ToUpper().Contains(DecryptText(6378903)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case 11
                    ' Same upper-cased test as cases 5 and 10, but with a single marker.
                    If strResponse.ToUpper().Contains(DecryptText(2823952)) Then
                        msg = DecryptText(2823676)
                        Retcode = 0
                        sendingStatus = 0
                    Else
                        Dim msgDetail = String.Empty
                        If strResponse.Length > 50 Then
                            msgDetail = strResponse.Substring(0, 50)
                        Else
                            msgDetail = strResponse
                        End If
                        msg = DecryptText(2823727) & msgDetail
                        Retcode = 1
                        sendingStatus = 1
                    End If

                Case Else

                    ' Three markers are checked in order and the first hit wins, so a reply
                    ' containing both the first and second marker gets Retcode 50, not 200. The
                    ' third marker gives a different message with Retcode 400.
                    If strResponse.Contains(DecryptText(2823971)) Then
                        msg = DecryptText(2823676)
                        Retcode = 50
                    ElseIf strResponse.Contains(DecryptText(2823990)) Then
                        msg = DecryptText(2823676)
                        Retcode = 200
                    ElseIf strResponse.Contains(DecryptText(2824011)) Then
                        msg = DecryptText(2824060)
                        Retcode = 400
                    Else
                        ' Unmatched replies keep at most 32 characters. Math.Min keeps Substring
                        ' in range, so a 10-character reply contributes all 10 and an empty reply
                        ' leaves only the prefix.
                        msg = DecryptText(2823727) & strResponse.Substring(0, Math.Min(32, strResponse.Length))
                        ' TryParse sets Retcode when the whole reply parses as an integer and
                        ' resets it to 0 otherwise.
                        Integer.TryParse(strResponse, Retcode)
                    End If

            End Select

            Return msg

        Catch ex As Exception
            ' ErrHand receives the exception and this form. No Return follows, so after any
            ' failure, including an HTTP error status, the function gives Nothing to the caller.
            ErrHand(ex, Me)
        End Try

    End Function

End Class
