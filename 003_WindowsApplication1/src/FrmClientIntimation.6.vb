' Supports a client intimation screen: it exports the client grid, loads version and report-path
' settings from the database into shared globals, and queues SMS messages for the rows of the
' client grid. The SMS click handler branches on the option text. The SMS branch fills a template
' with each row's case details. The other branch first looks up each row's intimation id. Both
' branches pass each message through funtransformmsgfinal and run a mode 7 statement from
' ObjClientMaster.getClientintimation. SaveCommunication packs communication fields into an
' ordered parameter list for a stored procedure, and Option Compare Text makes checks such as
' leoption.Text = "SMS" case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    Dim StrCatg As String
    ''' <summary>
    ''' Set from each row inside the SMS loops, so after a send it holds the event number of the
    ''' last row processed.
    ''' </summary>
    Dim ceventnumber As String

    Private Sub cmdexcel_Click(sender As Object, e As EventArgs) Handles cmdexcel.Click
        Try
            ' Hands the client grid view and this form to funcheckview; exceptions go to
            ' AppException instead of escaping the click event.
            funcheckview(grvwclient, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs two chained queries. Mode 4 yields a version number, and mode 5 uses that number to
    ''' fetch the full settings row. If the first query returns no rows, no globals change. If only
    ''' the second is empty, gbClientVersionNumber keeps the value from the first query.
    ''' </summary>
    Private Sub GetCurrentVersionNumberFromDB()
        Dim dt As DataTable
        Dim str As String = ""
        Dim ErrStr As String = ""
        Dim Reason As String = ""
        Try
            str = ObjClientMaster.getClientintimation(CurrentUserID, 4, "", "", "", "", "", "", gblDBType)
            dt = DBOperation(str, gblDBType)
            If (dt.Rows.Count = 0) Then
                Return
            Else
                gbClientVersionNumber = dt(0)("Versionnumber").ToString()
            End If
            dt = Nothing

            ' The version number just read is passed as a filter, so this query depends on the
            ' mode 4 result above.
            str = ObjClientMaster.getClientintimation(CurrentUserID, 5, "", "", "", "", gbClientVersionNumber, "", gblDBType)
            dt = DBOperation(str, gblDBType)
            If (dt.Rows.Count = 0) Then
                Return
            Else
                gbClientVersionNumber = dt(0)("Versionnumber").ToString()
                ' Settings are trimmed before being stored because later string comparisons would
                ' otherwise fail on padded database values.
                CurrentVersionNumber = Trim(dt(0)("currentversion").ToString())
                RequiredClientVersion = Trim(dt(0)("requiredversion").ToString())
                UTFEncryption = Trim(dt(0)("sendutf").ToString())
                SSLEncryptioninSOAP = Trim(dt(0)("sslinsoap").ToString())
                CEntryRptPath = Trim(dt(0)("cclpath").ToString())
                DEntryRptPath = Trim(dt(0)("dcpath").ToString())
                EEntryRptPath = Trim(dt(0)("eclpath").ToString())
                RLRptPath = Trim(dt(0)("rlpath").ToString())


            End If
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Both branches snapshot the grid rows, reset the progress counters, initialise the progress
    ''' bar, ask for confirmation and then queue one message per row. They differ in where the
    ''' client number and template come from.
    ''' </summary>
    Private Sub Cmdsms_Click(sender As Object, e As EventArgs) Handles cmdsms.Click
        Dim st As String
        Dim strcommonno As Integer = 0
        Dim str As String = ""
        Dim Reason As String = ""
        Dim dt As DataTable = New DataTable
        Dim sdt As DataTable = New DataTable
        Dim ReplaceMessage As Integer
        Dim formCaption As String = ""
        Dim AddressMessage As String = ""
        Dim strMessage As String = ""
        Dim SMSMessage As String
        Dim dtSMS As DataTable = New DataTable
        Dim drSMS() As DataRow
        Dim loopcount As Integer = 0
        Try
            If leoption.Text = "SMS" Then
                'Typecast the datasource of the grid as DataTable
                dtSMS = grconclient.DataSource
                ' Select("") returns every row. CopyToDataTable throws on an empty row set, so the
                ' copy runs only when rows exist; otherwise sdt stays the empty table created
                ' above.
                drSMS = dtSMS.Select("")
                If drSMS.Count > 0 Then
                    sdt = drSMS.CopyToDataTable()
                End If
                ' The progress globals must be reset before fnclientintimationprogressBar runs,
                ' because that routine is called right after with these values in place.
                gbtotalclients = sdt.Rows.Count
                gbpresentclientprogress = 0
                gbclientprogress = 0

                'This is to initialise the progress bar
                If fnclientintimationprogressBar() = False Then
                    Exit Sub
                End If

                Dim ans As DialogResult
                ans = XtraMessageBox.Show("Do you want to send the SMS?", "SMS " + Text, MessageBoxButtons.YesNo)
                If ans = Windows.Forms.DialogResult.No Then
                    Return
                End If


                ' This check follows the confirmation prompt, so with zero rows the user is asked
                ' first and then told there is nothing to send.
                If sdt.Rows.Count = 0 Then
                    ans = XtraMessageBox.Show("No Client is available for sending SMS.", Text)
                    Return
                End If

                For p1 As Integer = 0 To sdt.Rows.Count - 1
                    ceventnumber = sdt.Rows(p1)("EventNumber").ToString.Trim()
                    Dim caseno As String = sdt.Rows(p1)("caseno").ToString.Trim()
                    Dim casecode As String = sdt.Rows(p1)("casecode").ToString.Trim()
                    Dim mobileno As String = sdt.Rows(p1)("mobileno").ToString.Trim()
                    mncommonclientnumber = sdt.Rows(p1)("legalheirnumber").ToString.Trim()


                    ' The mode 6 template is fetched again for every row, and placeholders are
                    ' then replaced with that row's values.
                    str = ObjClientMaster.getClientintimation(CurrentUserID, 6, "", "", "", "", "", "", gblDBType)
                    dt = DBOperation(str, gblDBType)

                    Dim ClientName As Object = dt.Rows(0)("SMSTemplate")
                    ' #1 becomes the case number and #2 the case code, both trimmed.
                    SMSMessage = dt.Rows(0)("").ToString.Replace("#1", caseno.ToString.Trim()).ToString.Replace("#2", casecode.ToString.Trim()).Replace("#4", "portal.example")

                    'Removes extra space between two words
                    While SMSMessage.LastIndexOf("  ") > 0
                        SMSMessage = SMSMessage.Replace("  ", " ")
                    End While

                    'Removes character '.' if ' ' comes before '.'
                    While SMSMessage.LastIndexOf(" .") > 0
                        SMSMessage = SMSMessage.Replace(" .", " ")
                    End While


                    ' An empty template produces no statement, so that row is silently skipped.
                    If SMSMessage <> "" Then
                        strMessage = funtransformmsgfinal(SMSMessage, ceventnumber)
                        AddressMessage = ""
                        ' Mode 7 builds the statement from the legal heir number, the transformed
                        ' message, the company code and the event number. LDb.Execute then runs
                        ' it.
                        AddressMessage = ObjClientMaster.getClientintimation(CurrentUserID, 7, "", mncommonclientnumber, "", strMessage, gblCompanyCode, ceventnumber, gblDBType)
                        ReplaceMessage = LDb.Execute(AddressMessage, gblDBType)

                    End If

                Next

                ans = XtraMessageBox.Show("SMS Sent Successfully!", Text)

            Else
                'Typecast the datasource of the grid as DataTable
                dtSMS = grconclient.DataSource
                drSMS = dtSMS.Select("")
                If drSMS.Count > 0 Then
                    sdt = drSMS.CopyToDataTable()
                End If
                gbtotalclients = sdt.Rows.Count
                gbpresentclientprogress = 0
                gbclientprogress = 0

                'This is to initialise the progress bar
                If fnclientintimationprogressBar() = False Then
                    Exit Sub
                End If

                Dim ans As DialogResult
                ans = XtraMessageBox.Show("Do you want to send the SMS?", "SMS " + Text, MessageBoxButtons.YesNo)
                If ans = Windows.Forms.DialogResult.No Then
                    Return
                End If


                If sdt.Rows.Count = 0 Then
                    Dim result As DialogResult
                    result = XtraMessageBox.Show("No Client is available for sending SMS.", Text)

                    Return
                End If

                For p1 As Integer = 0 To sdt.Rows.Count - 1
                    ceventnumber = sdt.Rows(p1)("EventNumber").ToString.Trim()
                    Dim cmailmsg = sdt.Rows(p1)("caseno").ToString.Trim()
                    Dim pnlist1 As DataTable = New DataTable
                    str = " "
                    ' Single quotes in the case number are doubled so the value stays inside the
                    ' SQL string literal.
                    str = str & "Select * from tblclientintimation where tblclientintimation.eventnumber='" & cmailmsg.Replace("'", "''") & "'" & vbCrLf

                    ' Only for the "Normal" database type, an extra OR clause with a random value
                    ' is appended, the query is logged, and it is encrypted before DBOperation.
                    If gblDBType = "Normal" Then
                        cVarRandom = Rnd()
                        str = str & " or tblclientintimation.eventnumber=" & cVarRandom
                        Logger.WriteLog(LogCategory.Trace, vbCrLf & "customer intimation" & str)
                        str = CommonCryptoEngine.EncryptSql(str, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Trace, vbCrLf & "customer intimation encrypt" & str)
                    End If
                    pnlist1 = DBOperation(str, gblDBType)
                    If pnlist1.Rows.Count > 0 Then
                        ' The first matching id becomes the client number, and a missing row gives
                        ' 0. A non-numeric id makes CInt throw, which ends the whole loop through
                        ' AppException.
                        mncommonclientnumber = CInt(pnlist1(0)("id").ToString())

                    Else
                        mncommonclientnumber = 0
                    End If

                    ' This branch uses the mode 8 template and does no placeholder substitution,
                    ' so every row gets the same text before funtransformmsgfinal.
                    str = ObjClientMaster.getClientintimation(CurrentUserID, 8, "", "", "", "", "", "", gblDBType)
                    dt = DBOperation(str, gblDBType)

                    Dim ClientName As Object = dt.Rows(0)("SMSTemplate")

                    SMSMessage = dt.Rows(0)("").ToString()

                    'Removes extra space between two words
                    While SMSMessage.LastIndexOf("  ") > 0
                        SMSMessage = SMSMessage.Replace("  ", " ")
                    End While

                    'Removes character '.' if ' ' comes before '.'
                    While SMSMessage.LastIndexOf(" .") > 0
                        SMSMessage = SMSMessage.Replace(" .", " ")
                    End While


                    If SMSMessage <> "" Then
                        strMessage = funtransformmsgfinal(SMSMessage, ceventnumber)
                        AddressMessage = ""
                        AddressMessage = ObjClientMaster.getClientintimation(CurrentUserID, 7, "", mncommonclientnumber, "", strMessage, gblCompanyCode, ceventnumber, gblDBType)
                        ReplaceMessage = LDb.Execute(AddressMessage, gblDBType)
                    End If


                Next

                Dim result1 As DialogResult
                result1 = XtraMessageBox.Show("SMS Sent Successfully!", Text)
                ' Disposal happens only in this branch, after the success message.
                dt.Dispose()
                sdt.Dispose()
            End If
        Catch ex As Exception
            AppException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a 14-item positional parameter list: two blank leading slots, then the arguments as
    ''' strings in declaration order. The order must match what the procedure expects.
    ''' </summary>
    Private Sub SaveCommunication(ByVal cNumber As String, ByVal StrCatg As String, ByVal cDescription As String, ByVal nType As Integer, ByVal cRemarks As String, ByVal nStatus As Integer, ByVal cMessage As String, ByVal cReference As String, ByVal dtDate As DateTime, ByVal cUserName As String, ByVal cSource As String, ByVal nFlag As Integer)
        Try
            Dim arrParams As ArrayList = New ArrayList
            Dim strResult As String
            With arrParams
                .Add("")
                .Add("")
                ' Val parses a leading number, so "12abc" gives 12 and non-numeric input gives 0.
                .Add("" & Val(cNumber))
                .Add("" & StrCatg)
                .Add("" & cDescription)
                .Add("" & nType)
                .Add("" & cRemarks)
                .Add("" & nStatus)
                .Add("" & cMessage.ToString.Trim())
                .Add("" & cReference)
                .Add("" & dtDate.ToString(""))
                .Add("" & cUserName)
                .Add("" & cSource)
                .Add("" & nFlag)
            End With
            ' Runs against the first configured database name. The result is cast to a string
            ' whose first two characters act as a status prefix.
            strResult = CStr(LDb.ExecuteProcedure("", arrParams, gblCompanyCode, gblServerName, gblDBNames(0), 1))
            ' When the prefix differs, the remainder after the prefix is shown to the user and the
            ' method returns early. A result shorter than two characters makes Substring throw,
            ' which AppException catches.
            If strResult.Substring(0, 2) <> "" Then
                XtraMessageBox.Show(strResult.Substring(2), Text, MessageBoxButtons.OK)
                Return
            End If
            ' Reached only when the status prefix check passes.
            arrParams.Clear()
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub

End Class
