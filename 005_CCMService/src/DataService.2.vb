' Sends one SMS for a client through the HTTP gateway that the database marks as the default SMS
' provider, and records the attempt in the SMSINFO table. SendSMS opens a database session and
' finds the phone number from customer records when none is passed. It then reads the provider
' code from ccmlink and that provider's URL pieces from gxref, and builds a GET URL whose field
' order depends on the provider code. The gateway's reply body is matched against
' provider-specific success text to produce a status code and a result message. Both are inserted
' into SMSINFO before the message is returned. A lookup that finds no row ends the method with no
' send and no log row.
Imports TORVEDOR.LDConnection
Imports System.Web.HttpUtility
Imports CCMService.Common
Imports System.Configuration
Imports System.Net.Mail
Imports System.Net
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class DataService
    Implements IDataService


#Region "SMS LIVE"
    'Function : Public Function SendSMS
    'Purpose : SMS LIVE
    'Date : 12/19/2022

    Public Function SendSMS(ByVal lccomclno As String, ByVal lctextMessage As String, ByVal lcuserid As String, ByVal lcphonenumber As String) As String

        ' The function returns "False" (Boolean False converted to String) when an exception is
        ' caught or a log insert fails. After a send through the gateway it returns the send
        ' status text. On every other path it returns Nothing.
        Try
            Dim lcconnection As String = ""
            Dim lcinserlogquery As String = ""

            Dim lcdboa, lcusername, lcpassword As String

            ' These three settings supply the target and credentials for LD_Connect below. They
            ' are read on every call, so a change to the config takes effect on the next send.
            lcdboa = ConfigurationManager.AppSettings("DBORACLE")
            lcusername = ConfigurationManager.AppSettings("DBUSERNAME")
            lcpassword = ConfigurationManager.AppSettings("DBPASSWORD")

            WriteLog(LogCategory.BLL, "textMessage: " & lctextMessage)
            WriteLog(LogCategory.BLL, "userid: " & lcuserid)
            Dim lcsmsurl As String = ""

            WriteLog(LogCategory.BLL, "logging in to dbase")
            ' Opens the session on the shared gcconnection object, which is also the object every
            ' SMSINFO insert below runs through. The returned string is not checked, so a failed
            ' connect only shows up later, when a query or insert throws.
            lcconnection = gcconnection.LD_Connect(lcusername, lcpassword, lcdboa)

            ' In Visual Basic, Nothing compares equal to "", so a Nothing client number is also
            ' replaced by "9999". That value is then used both in the phone lookup and in
            ' CLIENT_NO of the log row.
            If lccomclno = "" Then
                lccomclno = "9999"
            End If

            Dim jobJSON As String = ""
            Dim response As String = ""
            Dim serviceplan As String = ""
            Dim sms_URL As String = ""
            Dim accesscode As String = ""
            Dim secretkey As String = ""
            Dim fieldvalue1 As String = ""
            Dim fieldvalue2 As String = ""
            Dim fieldvalue3 As String = ""
            Dim fieldvalue4 As String = ""
            Dim fieldvalue5 As String = ""
            Dim fieldvalue6 As String = ""
            Dim fieldvalue7 As String = ""

            Dim lctbl As New DataTable
            Dim lcsqlstmt As String = ""
            Dim lrcount As Integer = 0

            ' Only an exactly empty (or Nothing) phone triggers the lookup. A phone made only of
            ' spaces skips it and later lands in the blank-phone branch.
            If lcphonenumber = "" Then
                lcsqlstmt = ""
                ' Takes the client's highest subscriptionid first, and only then requires a
                ' non-blank mobilephone. If the newest subscription has no phone, no row comes
                ' back, even when older subscriptions have one.
                lcsqlstmt = lcsqlstmt & " select mobilephone from customerinfo "
                lcsqlstmt = lcsqlstmt & " where subscriptionid in (select max(subscriptionid) from customerinfo "
                lcsqlstmt = lcsqlstmt & " where comcl_no = '" + Replace(lccomclno, "'", "''") + "') and trim(mobilephone) is not null"

                lctbl = datatable(lcsqlstmt)
                If lctbl.Rows.Count = 0 Then
                    ' Exit Try jumps past End Try straight to End Function. The method then
                    ' returns Nothing with no SMSINFO row and without the "ending session" log.
                    Exit Try
                End If
                ' If the newest subscription has several rows with phones, the first row returned
                ' is used.
                lcphonenumber = lctbl.Rows(0)("mobilephone").ToString

            End If

            WriteLog(LogCategory.BLL, "check sms provider")

            ' Reached with a looked-up phone or a caller-supplied one. A whitespace-only caller
            ' value goes to the Else branch, which logs the attempt without sending.
            If lcphonenumber.ToString.Trim() <> "" Then
                WriteLog(LogCategory.BLL, "check sms provider")

                ' Finds the provider code: cclink_comtyp of a ccmlink row whose link type is the
                ' active, default SMS entry in gxref. rownum = 1 keeps a single row, with no
                ' ordering, if several match.
                lcsqlstmt = ""
                lcsqlstmt = lcsqlstmt & "select cclink_comtyp "
                lcsqlstmt = lcsqlstmt & " from ccmlink "
                lcsqlstmt = lcsqlstmt & " where cclink_typ IN (  "
                lcsqlstmt = lcsqlstmt & " select table_code from gxref where table_code = 'SMS' and active = 'Y' and table_defa = 'Y' and field_value2= 'SMS')"
                lcsqlstmt = lcsqlstmt & " and rownum = 1"
                lctbl = datatable(lcsqlstmt)
                If lctbl.Rows.Count = 0 Then
                    Exit Try
                End If
                serviceplan = lctbl.Rows(0)("cclink_comtyp").ToString
                WriteLog(LogCategory.BLL, "sms provider")

                serviceplan = lctbl.Rows(0)("cclink_comtyp").ToString

                Logger.WriteLog(LogCategory.BLL, "get gateway url")
                lctbl = Nothing
                lcsqlstmt = ""
                ' Every alias is shifted by one from its source column. table_desc becomes
                ' sms_URL, gxref field_value1 becomes secretkey, field_value2 to field_value7
                ' become fieldvalue1 to fieldvalue6, and field_value8 becomes accesscode. f_nvl
                ' maps nulls to ''.
                lcsqlstmt = lcsqlstmt & "select table_desc2 AS serviceplan, "
                lcsqlstmt = lcsqlstmt & " f_nvl(table_desc,'') as field_value1, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value1,'') as field_value2, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value2,'') as field_value3, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value3,'') as field_value4, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value4,'') as field_value5, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value5,'') as field_value6, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value6,'') as field_value7, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value7,'') as field_value8, "
                lcsqlstmt = lcsqlstmt & " f_nvl(field_value8,'') as field_value9 "
                lcsqlstmt = lcsqlstmt & " from gxref "
                ' The provider row is the SMS gxref row whose field_value2 equals the code read
                ' from ccmlink. Single quotes in that code are doubled before it is placed in the
                ' SQL.
                lcsqlstmt = lcsqlstmt & " where table_code = 'SMS' and active = 'Y' and field_value2 = '" + Replace(serviceplan, "'", "''") + "'"
                lctbl = datatable(lcsqlstmt)
                If lctbl.Rows.Count = 0 Then
                    Exit Try
                End If
                ' serviceplan is now replaced by table_desc2 of the provider row. That value, not
                ' the ccmlink code, drives both Select Case blocks and is stored in SERVICEPLAN.
                serviceplan = lctbl.Rows(0)("serviceplan").ToString
                ' Each piece is trimmed so that padding stored in gxref never ends up inside the
                ' gateway URL.
                sms_URL = Trim(lctbl.Rows(0)("field_value1").ToString)
                secretkey = Trim(lctbl.Rows(0)("field_value2").ToString)
                fieldvalue1 = Trim(lctbl.Rows(0)("field_value3").ToString)
                fieldvalue2 = Trim(lctbl.Rows(0)("field_value4").ToString)
                fieldvalue3 = Trim(lctbl.Rows(0)("field_value5").ToString)
                fieldvalue4 = Trim(lctbl.Rows(0)("field_value6").ToString)
                fieldvalue5 = Trim(lctbl.Rows(0)("field_value7").ToString)
                fieldvalue6 = Trim(lctbl.Rows(0)("field_value8").ToString)
                accesscode = Trim(lctbl.Rows(0)("field_value9").ToString)


                WriteLog(LogCategory.BLL, "")
                WriteLog(LogCategory.BLL, "smsProviderUrl: " & serviceplan)
                WriteLog(LogCategory.BLL, "textMessage: " & lctextMessage)

                ' f_getlogseq is called with 'SMSGW' and the phone, and its value becomes REQID in
                ' the log row. If the query returns no row, lcsmsurl stays "" and REQID is stored
                ' empty.
                lcsqlstmt = "select f_getlogseq('SMSGW','" + Replace(lcphonenumber, "'", "''") + "') as rnhseq from dual"
                lctbl = datatable(lcsqlstmt)
                If lctbl.Rows.Count > 0 Then
                    lcsmsurl = lctbl.Rows(0)(0).ToString
                End If

                ' This number is never sent to a gateway. A row with MSGID 0 and a null SMSSTATUS
                ' is logged, and Exit Function returns Nothing, or "False" if that insert throws.
                If lcphonenumber = "+233000000000" Then
                    lcinserlogquery = "insert into SMSINFO(CRE_DTE,CLIENT_NO,PHONENUMBER,SERVICEPLAN,MESSAGE,MSGID,CRE_USER,SMSSTATUS,REQID) values(sysdate,'" + Replace(lccomclno, "'", "''") + "','" + Replace(lcphonenumber, "'", "''") + "','" + serviceplan + "','" + Replace(lctextMessage, "'", "''") + "',0,'" + Replace(lcuserid, "'", "''") + "',null,'" + lcsmsurl + "')"
                    Try
                        lrcount = gcconnection.LD_ExecuteQuery(lcinserlogquery)
                    Catch ex As Exception
                        WriteLog(LogCategory.BLL, "error inserting log")
                        Return False
                    End Try
                    Exit Function
                End If

                WriteLog(LogCategory.BLL, "serviceplan: " & serviceplan)

                ' Escaped once and reused by every provider layout. For example, "+233201234567"
                ' becomes "%2B233201234567".
                Dim lcphoneparam As String = Uri.EscapeDataString(lcphonenumber)

                ' serviceplan is a String compared with Integer constants, so the comparison is
                ' numeric. A stored value such as "07" matches Case 7. Codes not listed here, and
                ' any non-listed value, use Case Else.
                Select Case serviceplan
                    Case 2
                        ' Only codes 2 and 15 put accesscode into the URL. Code 2 places
                        ' fieldvalue6 before fieldvalue5, and puts the message last.
                        jobJSON = sms_URL & "&" & accesscode & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue6 & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))
                    Case 3
                        ' Worked example: with sms_URL "u", secretkey "k", fieldvalue1 to
                        ' fieldvalue6 set to "a" to "f", and the message "A & B", the result is
                        ' "u&k&a&b&c&d&%2B233201234567&e&A%20_and_%20B&f". The "&" inside the
                        ' message becomes "_and_" before escaping, so it cannot split the query
                        ' string.
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_")) & "&" _
                                            & fieldvalue6
                    Case 4
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_")) & "&" _
                                            & fieldvalue6
                    Case 6
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue6 & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))
                    Case 7
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue6 & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))
                    Case 9
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue6 & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))
                    Case 8
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue6 & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))
                    ' For codes 5 and 10, secretkey is appended directly to sms_URL with no "&"
                    ' between them. Any separator must therefore already be part of one of the two
                    ' gxref values.
                    Case 5, 10
                        jobJSON = sms_URL & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue6 & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))

                    Case 11
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_"))
                    Case 12
                        WriteLog(LogCategory.BLL, "spice")
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_")) & "&" & fieldvalue6 & "&"
                    ' Code 13 also joins sms_URL and secretkey directly, and leaves fieldvalue2
                    ' and fieldvalue3 out of the URL entirely.
                    Case 13
                        jobJSON = sms_URL & secretkey & "&" & fieldvalue1 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_")) & "&" _
                                            & fieldvalue6

                    Case 14
                        ' fieldvalue1, fieldvalue3 and fieldvalue2 are joined with no separators,
                        ' in that order. In the message, CR LF pairs become "_vblf_" instead of
                        ' "&" becoming "_and_". A literal "&" is still escaped to %26 by
                        ' EscapeDataString.
                        jobJSON = sms_URL & secretkey & "&" & fieldvalue1 & fieldvalue3 & fieldvalue2 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" & Uri.EscapeDataString(lctextMessage.Replace(vbCrLf, "_vblf_")) _
                                             & "&" & fieldvalue6
                    Case 15
                        jobJSON = sms_URL & "&" & accesscode & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_")) & "&" & fieldvalue6


                    Case 16

                        ' Code 16 uses the same direct URL+secret join as code 13 and ends with a
                        ' trailing "&". It has no case of its own in the reply parsing, so its
                        ' reply is judged by Case Else.
                        jobJSON = sms_URL & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" _
                                            & Uri.EscapeDataString(lctextMessage.Replace(vbCrLf, "_vblf_")) & "&"

                    Case Else
                        ' This layout is the same as code 12's. Both end with a trailing "&" after
                        ' fieldvalue6.
                        jobJSON = sms_URL & "&" & secretkey & "&" & fieldvalue1 & "&" & fieldvalue2 & "&" & fieldvalue3 & "&" & fieldvalue4 & "&" & lcphoneparam & "&" & fieldvalue5 & "&" _
                                           & Uri.EscapeDataString(lctextMessage.Replace("&", "_and_")) & "&" & fieldvalue6 & "&"
                End Select

                WriteLog(LogCategory.BLL, "serviceplan: " & serviceplan)
                WriteLog(LogCategory.BLL, "jobJSON length: " & jobJSON.Length)

                ' Replace is case-sensitive and works on the whole URL, message included.
                ' EscapeDataString turns "@" into %40, so only "AccessCode" can be stripped from
                ' message text; for example, a message containing the word "AccessCode" loses it.
                If serviceplan = 12 Then
                    jobJSON = jobJSON.Replace("AccessCode", "").Replace("@PhoneNumber", "").Replace("@Message", "")
                End If

                WriteLog(LogCategory.BLL, "smsProviderUrl: ")

                ' WebRequest.Create makes a GET by default. GetResponse throws for an unreachable
                ' host or a non-success HTTP status, and the outer Catch then returns "False"
                ' without writing an SMSINFO row.
                Dim httpWebRequest2 As HttpWebRequest = CType(WebRequest.Create(jobJSON), HttpWebRequest)
                Dim httpWebResponse2 As HttpWebResponse = CType(httpWebRequest2.GetResponse(), HttpWebResponse)
                Dim streamReader As New StreamReader(httpWebResponse2.GetResponseStream())

                ' The whole body is read as text. All success tests below work on this raw string.
                response = streamReader.ReadToEnd()
                streamReader.Close()
                httpWebResponse2.Close()

                WriteLog(LogCategory.BLL, "response")
                WriteLog(LogCategory.BLL, "res: " & response)

                Dim lcbresult As String = ""
                Dim statuscode As Integer = 0
                Dim msgid As String = ""
                Dim smsprovidermessage As String = ""
                WriteLog(LogCategory.BLL, "response: " & response)
                ' For the listed codes, statuscode 0 means sent and 1 means failed. statuscode is
                ' the value stored in the MSGID column.
                Select Case serviceplan
                    Case 2
                        ' The test matches "sucessfully" spelled exactly this way, so a reply
                        ' containing "successfully" does not match.
                        If response.Contains("Message sent sucessfully") Or response.Contains("sucessfully") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 200
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            ' Unlike the other listed codes, code 2 puts the whole reply into the
                            ' failure text, so SMSSTATUS receives it uncut.
                            lcbresult = "SMS failed to send: " & response
                            statuscode = 1
                            msgid = 1
                        End If
                    Case 3
                        ' Contains is case-sensitive here and in the other plain tests, so
                        ' "delivered successfully" in lower case counts as a failure.
                        If response.Contains("Delivered successfully") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            ' Failure text keeps at most 50 characters of the reply; an
                            ' 80-character reply keeps its first 50.
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 4
                        If response.Contains("Sent successfully") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 6
                        If response.Contains("Message has been sent") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 7
                        ' Any one of the three phrases counts as sent, including "Sending", which
                        ' only reports that the message is in progress.
                        If response.Contains("Message Sent") Or response.Contains("Sending") Or response.Contains("Message Delivered") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1


                        End If
                    Case 9
                        ' "Sent" matches anywhere in the reply, so this also covers replies that
                        ' contain "Sent successfully" or "Message Sent".
                        If response.Contains("Sent") Or response.Contains("Sending") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 8
                        If response.Contains("Sent successfully") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    ' Code 13 shares this test with 5 and 10 even though its URL has its own
                    ' layout. Codes 14 and 16 do not use it.
                    Case 5, 10, 13
                        ' This test is case-insensitive, so any reply containing "ok" as a whole
                        ' word in any case counts as sent.
                        If Regex.IsMatch(response.ToUpper, "\bOK\b") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 11
                        ' Upper-casing first lets "Success", "success" and "SUCCESS" all count as
                        ' sent.
                        If response.ToUpper.Contains("SUCCESS") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 12
                        ' Any "0000" anywhere in the reply counts as success for code 12.
                        If response.ToUpper.Contains("0000") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            ' Code 12 does not shorten the failure text: the full reply goes into
                            ' lcbresult and SMSSTATUS.
                            smsprovidermessage = response
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 14
                        If response.ToUpper.Contains("0000") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case 15
                        ' Unlike code 11, this test is case-sensitive, so "SUCCESS" in capitals
                        ' counts as a failure.
                        If response.Contains("Success") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 0
                            msgid = 0
                        Else
                            smsprovidermessage = String.Empty
                            If response.Length > 50 Then
                                smsprovidermessage = response.Substring(0, 50)
                            Else
                                smsprovidermessage = response
                            End If
                            lcbresult = "SMS failed to send: " & smsprovidermessage
                            statuscode = 1
                            msgid = 1

                        End If
                    Case Else
                        ' The tests run in order, and the first three all report success with
                        ' statuscode 50, 200 or 400. For example, a reply "Error 1701" matches
                        ' "Error" first and is stored with statuscode 200.
                        If response.Contains("Sent successfully") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 50
                        ElseIf response.Contains("Error") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 200
                        ElseIf response.Contains("1701") Then
                            lcbresult = "SMS sent successfully"
                            statuscode = 400
                        Else
                            ' Math.Min keeps Substring in range for a short or empty reply. If the
                            ' whole reply is an integer it becomes the statuscode; for example,
                            ' "1702" gives statuscode 1702 and the text "SMS failed to send:
                            ' 1702".
                            lcbresult = "SMS failed to send: " & response.Substring(0, Math.Min(32, response.Length))
                            ' A reply that does not parse as an integer is recorded with
                            ' statuscode 1.
                            If Not Integer.TryParse(response, statuscode) Then
                                statuscode = 1
                            End If

                        End If

                End Select

                WriteLog(LogCategory.BLL, "lcbresult: ")

                ' The statuscode goes into MSGID as a quoted string, the result text goes into
                ' SMSSTATUS, and the f_getlogseq value goes into REQID. Single quotes are doubled
                ' in the client, phone, message, user and result values.
                lcinserlogquery = "insert into SMSINFO(CRE_DTE,CLIENT_NO,PHONENUMBER,SERVICEPLAN,MESSAGE,MSGID,CRE_USER,SMSSTATUS,REQID) values(sysdate,'" + Replace(lccomclno, "'", "''") + "','" + Replace(lcphonenumber, "'", "''") + "','" + serviceplan + "','" + Replace(lctextMessage, "'", "''") + "','" & statuscode & "','" + Replace(lcuserid, "'", "''") + "','" + Replace(lcbresult, "'", "''") + "','" + lcsmsurl + "')"
                lrcount = 0
                Try
                    lrcount = gcconnection.LD_ExecuteQuery(lcinserlogquery)
                Catch ex As Exception
                    WriteLog(LogCategory.BLL, "error inserting log")
                    ' If this insert throws, the caller gets "False" instead of the gateway
                    ' result, even though the gateway request has already been made.
                    Return False
                End Try
                ' The caller receives the same text that was written to SMSSTATUS.
                Return lcbresult
            Else
                lrcount = 0
                ' A blank phone is logged with MSGID 1 and 'unknown Status', and no gateway is
                ' called. serviceplan and lcsmsurl are still "" here because no provider lookup
                ' ran. After the insert, control falls through to the "ending session" log and the
                ' method returns Nothing.
                lcinserlogquery = "insert into SMSINFO(CRE_DTE,CLIENT_NO,PHONENUMBER,SERVICEPLAN,MESSAGE,MSGID,CRE_USER,SMSSTATUS,REQID) values(sysdate,'" + Replace(lccomclno, "'", "''") + "','" + Replace(lcphonenumber, "'", "''") + "','" + serviceplan + "','" + Replace(lctextMessage, "'", "''") + "','" & 1 & "','" + Replace(lcuserid, "'", "''") + "','unknown Status','" + lcsmsurl + "')"
                lrcount = 0
                Try
                    lrcount = gcconnection.LD_ExecuteQuery(lcinserlogquery)
                Catch ex As Exception
                    WriteLog(LogCategory.BLL, "error inserting log")
                    Return False

                End Try

            End If

            WriteLog(LogCategory.BLL, "ending session")

        Catch ex As Exception
            ' Any error, including a failed HTTP request or a failed lookup query, is passed with
            ' authClient.RequestDetails to ServiceError.CatchOperations. The inner exception's
            ' message is logged when there is one, otherwise the outer message.
            ServiceError.CatchOperations(ex, authClient.RequestDetails)
            If ex.InnerException IsNot Nothing Then
                WriteLog(LogCategory.BLL, ex.InnerException.Message)
            Else
                WriteLog(LogCategory.BLL, ex.Message)
            End If
            Return False
        Finally
        End Try
    End Function

#End Region

End Class
