' Shows a log of sent SMS messages for a chosen date range, sends one SMS through a configured
' HTTP gateway, and loads that gateway's settings from the database. loadProviderSetting fills
' shared provider globals: the id, link, parameter captions, credentials and sender. SendSMS reads
' those globals to build a GET URL whose layout depends on the provider id, then checks the reply
' text for that provider's success marker and returns a readable result. fillSMSDetails does not
' depend on sending; it queries tblsmsdetails between the two date pickers and binds the rows to
' the grid, with a checkbox column for marking rows to resend. Option Compare Text makes the
' string Case labels on the provider id compare case-insensitively.
Option Compare Text
Imports System.Net
Imports System.IO
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the SMS log between dtFromDate and dtTodate and binds it to grvwViewLog, newest
    ''' message first, with every display column locked except the Resend SMS checkbox.
    ''' </summary>
    Private Sub fillSMSDetails()
        Dim lcQuery As String, lcErrstr As String
        Try
            lcErrstr = ""
            lcQuery = ""
            lcQuery = ""
            lcQuery = lcQuery & " select tblsmsdetails.cclientcode as ""Client Code"","
            lcQuery = lcQuery & " tblsmsdetails.cclientstatus as  ""Client Status"","
            lcQuery = lcQuery & " tblsmsdetails.cmessagedescription ""Sent Message"","
            lcQuery = lcQuery & " tblsmsdetails.csmssendtonumber ""Mobile No"","
            lcQuery = lcQuery & " tblsmsdetails.dsentdate ""Date Of Sending"","
            lcQuery = lcQuery & " tblsmsdetails.csendbyuser ""Send By User"","
            lcQuery = lcQuery & " tblsmsdetails.creturnmessage ""Returned Message"", "
            lcQuery = lcQuery & "  tblsmsdetails.ncommonclientnumber as ""ZENSATRO NUM"","
            ' The constant 0 gives each row a Resend SMS value that starts unticked and exists
            ' only in the loaded table, not in tblsmsdetails.
            lcQuery = lcQuery & "  0 as ""Resend SMS"""
            lcQuery = lcQuery & " FROM tblsmsdetails"
            ' Formatting dsentdate to text and back drops the time of day. Both ends of the range
            ' are therefore inclusive whole days. The picker dates are formatted as dd/mm/yyyy
            ' text to match the Oracle format.
            lcQuery = lcQuery & " where (to_date(to_char(tblsmsdetails.dsentdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Me.dtFromDate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') "
            lcQuery = lcQuery & " and to_date(to_char(tblsmsdetails.dsentdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Me.dtTodate.DateTime.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/mm/yyyy') ) "
            lcQuery = lcQuery & " order by tblsmsdetails.dsentdate desc"
            ' The result is held in the form field moLogtable. The grid is bound to its
            ' DefaultView, a view over that same table, so ticking a checkbox in the grid changes
            ' the row in moLogtable.
            moLogtable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrstr)
            ' With no rows, the grid is cleared so no earlier result stays on screen.
            If moLogtable.Rows.Count > 0 Then
                Me.grconViewLog.DataSource = moLogtable.DefaultView
                SetGridFeatures(Me.grvwViewLog)
                With Me.grvwViewLog
                    ' Turning on editing for the whole view makes every column editable at first.
                    ' The per-column ReadOnly settings below then lock the display columns, which
                    ' leaves Resend SMS as the only visible column the user can change.
                    .OptionsBehavior.Editable = True
                End With
                SetGridFeatures(Me.grvwViewLog)
                With Me.grvwViewLog
                    ' Resend SMS is shown through the repochkclient editor rather than as plain
                    ' text, so the 0 from the query appears as an unticked box.
                    .Columns("Resend SMS").ColumnEdit = Me.repochkclient
                    ' Column indexes follow the SELECT order: 0 Client Code, 1 Client Status, 2
                    ' Sent Message, 3 Mobile No, 4 Date Of Sending, 5 Send By User, 6 Returned
                    ' Message, 7 ZENSATRO NUM, 8 Resend SMS. Reordering the select list shifts
                    ' every index below.
                    .Columns(0).Width = 100
                    .Columns(0).OptionsColumn.ReadOnly = True
                    .Columns(1).Width = 150
                    .Columns(1).OptionsColumn.ReadOnly = True
                    ' Sent Message and ZENSATRO NUM are only hidden, not removed. Their values
                    ' stay in moLogtable for any code that reads the rows.
                    .Columns("Sent Message").Visible = False
                    .Columns("ZENSATRO NUM").Visible = False
                    .Columns(2).OptionsColumn.ReadOnly = True
                    .Columns(3).Width = 100
                    .Columns(3).OptionsColumn.ReadOnly = True
                    .Columns(4).Width = 150
                    .Columns(4).OptionsColumn.ReadOnly = True
                    .Columns(5).OptionsColumn.ReadOnly = True
                    .Columns(5).Width = 100
                    .Columns(6).OptionsColumn.ReadOnly = True
                    .Columns(6).Width = 150
                    ' Column 8 gets a width but no ReadOnly setting, so it stays editable under
                    ' the view-wide Editable flag.
                    .Columns(8).Width = 100

                    ' summary
                    .Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count

                End With
            Else
                Me.grconViewLog.DataSource = Nothing
            End If
        Catch ex As Exception
            ' Any failure while querying or binding goes to CatchOperations with this form. The
            ' grid is not reset on that path.
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a provider-specific GET URL from the loaded gateway globals, sends it, and turns the
    ''' reply body into a message for the user: either "Message Sent Successfully" or "Failed. "
    ''' followed by part of the reply. It relies on loadProviderSetting having already filled those
    ''' globals.
    ''' </summary>
    Public Function SendSMS(ByVal lctextMessage As String, ByVal lcphonenumber As String) As String
        Try
            Dim lcreponsevalue As String
            Dim lcweburl As String
            Dim lcresponsedata As String
            lcweburl = ""
            lcresponsedata = ""
            ' Only the message text is percent-encoded. For example, "Hi & bye" becomes
            ' "Hi%20%26%20bye". Credentials, captions, sender and phone number go into the URL
            ' exactly as stored or passed.
            Dim lcEncodedMessage As String = Uri.EscapeDataString(lctextMessage)
            ' Each branch sets the parameter order and the name of the sender parameter for one
            ' provider id. The names of the user id, password, phone and text parameters come from
            ' the stored captions.
            Select Case gcSMSProviderID
                Case "2"
                    ' The message text is fully escaped, so it cannot split into an extra query
                    ' parameter or be cut short by reserved characters.
                    lcweburl = gcSmsProviderlink & "?feedid=" & gcFeedid & "&" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=91" & lcphonenumber & "&" & gcTextCaption & "=" & lcEncodedMessage & "&sender=" & gcMessagesender
                Case "3"
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&" & gcTextCaption & "=" & lcEncodedMessage & "&from=" & gcMessagesender
                Case "4"
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&" & gcTextCaption & "=" & lcEncodedMessage & "&from=" & gcMessagesender
                Case "6"
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&sender=" & gcMessagesender & "&" & gcTextCaption & "=" & lcEncodedMessage
                Case "7"
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&sender=" & gcMessagesender & "&" & gcTextCaption & "=" & lcEncodedMessage
                Case "9"
                    ' As in case "2", the phone number is sent with "91" placed in front of it.
                    ' For example, 9876543210 is sent as 919876543210. A number that already
                    ' starts with those digits gets them twice.
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=91" & lcphonenumber & "&SenderID=" & gcMessagesender & "&" & gcTextCaption & "=" & lcEncodedMessage
                Case "8"
                    ' This provider gets a fixed sendercdma value in addition to the configured
                    ' sender.
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&sendercdma=919000000001&sender=" & gcMessagesender & "&" & gcTextCaption & "=" & lcEncodedMessage
                Case 5, 10
                    ' No "?" is added after the stored link here, so the user id parameter is
                    ' appended directly. The stored link must already end where a query parameter
                    ' can begin.
                    lcweburl = gcSMSProviderLink & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&senderid=" & gcMessagesender & "&" & gcTextCaption & "=" & lcEncodedMessage
                Case 11
                    ' This provider gets a fixed method=SendMessage parameter and no sender
                    ' parameter.
                    lcweburl = gcSMSProviderLink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&method=SendMessage&" & gcTextCaption & "=" & lcEncodedMessage
                Case Else
                    ' Any id not listed above uses this layout: the configured sender goes in GSM
                    ' and CDMA takes a fixed value.
                    lcweburl = gcSmsProviderlink & "?" & gcsmsuseridcaption & "=" & gcsmsuserid & "&" & gcsmsuserpwdcaption & "=" & gcsmsuserpwd & "&" & gcPhoneCaption & "=" & lcphonenumber & "&" & gcTextCaption & "=" & lcEncodedMessage & "&GSM=" & gcMessagesender & "&CDMA=9000000002"
            End Select

            Dim weburl As HttpWebRequest
            Dim reqHttp As HttpWebResponse
            Dim sr As StreamReader
            ' For an http or https URL, WebRequest.Create returns an HttpWebRequest that issues a
            ' GET. GetResponse throws a WebException on network failure or an error HTTP status,
            ' which sends control to the Catch block. The reply checks below therefore only see
            ' bodies from successful requests.
            weburl = WebRequest.Create(lcweburl)
            reqHttp = weburl.GetResponse
            sr = New StreamReader(reqHttp.GetResponseStream)
            ' The whole reply body is read into one string, and the reader and response are closed
            ' before the body is examined.
            lcresponsedata = sr.ReadToEnd
            sr.Close()
            reqHttp.Close()
            lcreponsevalue = ""
            Dim lnmsgstatus As Integer
            Dim lcmsgstatus As String
            Dim lcerrMessage As String
            lnmsgstatus = 0
            lcmsgstatus = ""
            lcerrMessage = ""
            ' String.Contains is an ordinal, case-sensitive test that Option Compare Text does not
            ' change. Each marker below must match the reply's case exactly, except in the
            ' branches that uppercase the reply first.
            Select Case gcSMSProviderID
                Case "2"
                    ' A reply that contains either "OK" or "TID = '" anywhere counts as sent.
                    If lcresponsedata.Contains("OK") = True Or lcresponsedata.Contains("TID = '") = True Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 200
                    Else
                        lcerrMessage = String.Empty
                        ' Failure text is limited to the first 50 characters of the reply. For
                        ' example, an 80-character reply gives "Failed. " plus its first 50
                        ' characters, while a 20-character reply is used whole.
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If
                Case "3"
                    If lcresponsedata.Contains("sent") = True Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If
                Case "4"
                    If lcresponsedata.Contains("Sent.") = True Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If

                Case "6"
                    If lcresponsedata.Contains("Message GID=") = True Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If

                Case "7"
                    ' A reply that contains any of these three markers counts as sent, including
                    ' any reply with "100" anywhere in its text.
                    If lcresponsedata.Contains("Message&Sent&Successfully") = True Or lcresponsedata.Contains("100") Or lcresponsedata.Contains("msg-id ") Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If
                Case "9"
                    ' Here too, "100" anywhere in the reply is enough to count as sent.
                    If lcresponsedata.Contains("MessageSent") Or lcresponsedata.Contains("100") Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If
                Case "8"
                    If lcresponsedata.Contains("Message Submitted") Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If

                Case 5, 10
                    ''{"status":"Success","message":"1287803"}
                    If lcresponsedata.ToUpper.Contains("{""STATUS"":""SUCCESS""") Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If
                Case 11
                    ' The marker must contain the space and the pipe after SUCCESS, so a reply of
                    ' "Success" alone counts as failed.
                    If lcresponsedata.ToUpper.Contains("SUCCESS |") Then
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 0
                        lcmsgstatus = 0
                    Else
                        lcerrMessage = String.Empty
                        If lcresponsedata.Length > 50 Then
                            lcerrMessage = lcresponsedata.Substring(0, 50)
                        Else
                            lcerrMessage = lcresponsedata
                        End If
                        lcreponsevalue = "Failed. " & lcerrMessage
                        lnmsgstatus = 1
                        lcmsgstatus = 1
                    End If

                Case Else
                    ' These tests run in order and the first match wins. Each one is a substring
                    ' test on the raw reply.
                    If lcresponsedata.Contains("Status=50") Then 'status=50 (for success)
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 50
                    ElseIf lcresponsedata.Contains("Status=200") Then 'status=200 (for success)
                        lcreponsevalue = "Message Sent Successfully"
                        lnmsgstatus = 200
                    ElseIf System.Text.RegularExpressions.Regex.IsMatch(lcresponsedata, "Status=4\d\d") Then 'status>400 or <500 (not delivered due to internet connection or any other network problem)
                        lcreponsevalue = "Failed. Unable to Connect to Internet"
                        lnmsgstatus = 400
                    Else
                        ' Math.Min keeps Substring within the reply's length. An empty reply gives
                        ' just "Failed. ", and a 10-character reply is used whole.
                        lcreponsevalue = "Failed. " & lcresponsedata.Substring(0, Math.Min(32, lcresponsedata.Length))
                        ' TryParse sets lnmsgstatus to 0 when the reply is not a plain integer.
                        ' For example, a reply of "401" gives 401, and "error" gives 0.
                        Integer.TryParse(lcresponsedata, lnmsgstatus)
                    End If
            End Select
            ' Only the text is returned to the caller; lnmsgstatus and lcmsgstatus stay local to
            ' this call.
            Return lcreponsevalue
        Catch ex As Exception
            ' If CatchOperations returns, the function reaches its end without a Return statement,
            ' so the caller gets Nothing instead of a message.
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Finds the SMS provider set up for the default firm and copies that provider's link,
    ''' captions, credentials and sender into the globals that SendSMS reads. It works in two steps:
    ''' first it resolves the provider id, then it loads that provider's row.
    ''' </summary>
    Private Sub loadProviderSetting()
        Dim dttable As DataTable
        Dim lcQuery As String
        Dim lcErrstr As String
        lcErrstr = ""
        Try
            lcQuery = ""
            ' The provider and setup tables are reached through the cmldlink database link, and
            ' the local tblparameter supplies the default firm to match against.
            lcQuery = lcQuery & " select tblsmsprovider.nsmsprovider "
            lcQuery = lcQuery & " from tblsmsprovider@cmldlink "
            lcQuery = lcQuery & " ,tblsetupparameters@cmldlink,tblparameter "
            lcQuery = lcQuery & " where tblsetupparameters.cfirmnumber= tblparameter.cdefaultfirm"
            lcQuery = lcQuery & " and tblsetupparameters.nsmsprovider= tblsmsprovider.nsmsprovider"
            dttable = GetDataTable(lcQuery)
            ' When no provider is set up for the default firm, the method returns early and every
            ' global keeps the value it had before.
            If dttable.Rows.Count = 0 Then
                Return
            End If
            ' If the join returns more than one row, only the first row's provider id is used.
            gcSMSProviderID = dttable(0)("nsmsprovider").ToString

            dttable = Nothing
            lcQuery = ""
            lcQuery = lcQuery & " select tblsmsprovider.nsmsprovider ,"
            lcQuery = lcQuery & " tblsmsprovider.csmsproviderlink ,"
            lcQuery = lcQuery & " tblsmsprovider.csmsuseridcaption ,"
            lcQuery = lcQuery & " tblsmsprovider.csmsuserid  ,"
            lcQuery = lcQuery & " tblsmsprovider.csmsuserpwdcaption ,"
            lcQuery = lcQuery & " tblsmsprovider.csmsuserpwd ,"
            lcQuery = lcQuery & " tblsmsprovider.cphonenocaption ,"
            lcQuery = lcQuery & " tblsmsprovider.ctextcaption ,"
            lcQuery = lcQuery & " tblsmsprovider.cmessagesender"
            lcQuery = lcQuery & " from tblsmsprovider@cmldlink"
            ' The provider id from the first query is placed straight into the text of the second
            ' query.
            lcQuery = lcQuery & " where tblsmsprovider.nsmsprovider=" & gcSMSProviderID
            dttable = GetDataTable(lcQuery)

            ' When the provider row is missing here, gcSMSProviderID has already been changed, but
            ' the link, captions, credentials and sender keep their earlier values.
            If dttable.Rows.Count = 0 Then
                Return
            End If
            gcSMSProviderID = dttable(0)("nsmsprovider").ToString
            ' Each value is trimmed because it is concatenated directly into the request URL. For
            ' example, a stored user id of "abc " would otherwise put a trailing space into the
            ' query string.
            gcSmsProviderlink = Trim(dttable(0)("csmsproviderlink").ToString)
            gcsmsuseridcaption = Trim(dttable(0)("csmsuseridcaption").ToString)
            gcsmsuserid = Trim(dttable(0)("csmsuserid").ToString)
            gcsmsuserpwdcaption = Trim(dttable(0)("csmsuserpwdcaption").ToString)
            gcsmsuserpwd = Trim(dttable(0)("csmsuserpwd").ToString)
            gcPhoneCaption = Trim(dttable(0)("cphonenocaption").ToString)
            gcTextCaption = Trim(dttable(0)("ctextcaption").ToString)
            gcMessagesender = Trim(dttable(0)("cmessagesender").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
