' Turns a caught error's number and message into a message box for the user and then records it.
' ShowError classifies the message by its first nine characters and, for several classes, cuts a
' code out of the text and maps it to replacement wording; unmatched prefixes go through
' GetMessageText, which can fetch a replacement through a database scalar lookup. After display,
' LogError writes the final message to the service logger and inserts a row over an Oracle
' connection built from the AppGlobals credentials. Option Compare Text makes every Select Case,
' "<>" and InStr comparison in this module case-insensitive.
Option Compare Text
Option Explicit On
Imports WindowsApplication1
Imports A.AppGlobals
Imports A.EncodedStrings

Namespace Global.A
Module ErrorHandler

    Dim workText1 As String = ""
    Dim workText2 As String = ""
    Dim workText3 As String = ""
    Dim workText4 As String = ""
    Dim workText5 As String = ""
    Dim workText6 As String = ""
    Dim workText7 As String = ""


    ''' <summary>
    ''' Returns True once the message has been shown and LogError has run. It returns False, the
    ''' default, when the procedure name is the excluded one or when anything inside the Try throws.
    ''' The incoming errMessage is rewritten in place by most branches, so the text that is logged
    ''' is the rewritten one, not the caller's original.
    ''' </summary>
    Public Function ShowError(ByVal errNumber As Integer, ByVal errMessage As String, ByVal sourceName As String, ByVal procedureName As String, ByRef errResult As String, Optional ByVal extraInfo As String = Nothing) As Boolean
        Try
            Dim infoText As String = ""
            ' A call whose procedureName equals this value skips display and logging altogether;
            ' only the Finally block runs for it.
            If procedureName <> GetString(6609711) Then

                ' A message shorter than nine characters cannot carry a prefix, so it skips
                ' classification and goes to the settings-driven branch below.
                If errMessage.Length >= 9 Then
                    Dim errPrefix As String = errMessage.Substring(0, 9)

                    ' The first Case whose value equals the nine-character prefix wins, and later
                    ' Cases are never tested against it.
                    Select Case errPrefix
                        Case GetString(6609726)
                            infoText = GetString(1142875)
                            ' The code is the part of the text from character 42 up to the first
                            ' marker. InStr is 1-based, so pos - 1 is the code's length: if the
                            ' marker sits at position 6 of detail, Substring(0, 5) keeps the five
                            ' characters before it.
                            Dim detail As String = errMessage.Substring(42)
                            Dim pos As Integer = InStr(detail, GetString(808409))
                            Dim errCode As String = detail.Substring(0, pos - 1)
                            Select Case errCode
                                ' When no Case matches, errMessage keeps the full original text,
                                ' and that text is what gets shown and logged.
                                Case (GetString(6609745)), (GetString(6609776))
                                    errMessage = GetString(6609811)
                                Case (GetString(6609874))
                                    errMessage = GetString(6609905)
                                Case (GetString(6609976))
                                    errMessage = GetString(6610015)
                            End Select
                            Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6610116))

                        ' Uses the same code extraction as the previous prefix but a different
                        ' mapping table; unmatched codes again leave the original message in
                        ' place.
                        Case GetString(6610169)
                            Dim detail As String = errMessage.Substring(42)
                            Dim pos As Integer = InStr(detail, GetString(808409))
                            Dim errCode As String = detail.Substring(0, pos - 1)

                            Select Case errCode
                                Case (GetString(5154105)), (GetString(6610188))
                                    errMessage = GetString(6610223)
                                Case GetString(6610300), GetString(6610351), (GetString(6610374))
                                    errMessage = GetString(6610401)
                                Case (GetString(5153951))
                                    errMessage = GetString(6610476)
                                Case (GetString(1297292))
                                    errMessage = GetString(6610573)
                                Case (GetString(5153713))
                                    errMessage = GetString(6610676)
                                Case (GetString(6610808))
                                    errMessage = GetString(6610827)
                                Case (GetString(1193228))
                                    errMessage = GetString(6610922)
                                Case (GetString(5153582))
                                    errMessage = GetString(6611015)
                                Case GetString(6611110)
                                    errMessage = GetString(6611139)
                                Case GetString(6611246)
                                    errMessage = GetString(6611281)
                                Case GetString(6611336), GetString(6611379)
                                    errMessage = GetString(6611428)
                            End Select
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6610116))

                        ' Some branches of this class keep the extracted code inside the new
                        ' message by adding a fixed prefix, a fixed suffix, or both, instead of
                        ' replacing it outright.
                        Case GetString(6611495)
                            Dim detail As String = errMessage.Substring(42)
                            Dim pos As Integer = InStr(detail, GetString(808409))
                            Dim errCode As String = detail.Substring(0, pos - 1)

                            Select Case errCode
                                Case (GetString(6611514))
                                    errMessage = GetString(6611533)
                                ' The empty-string entries match only when the marker is the first
                                ' character of detail (pos = 1 gives an empty code). Select Case
                                ' takes the first matching Case, so an empty code always resolves
                                ' here and never reaches the later lists that also contain "".
                                Case (GetString(6611584)), (GetString(6611605)), (GetString(6611634)), (GetString(6611657)), (GetString(2525037)), (GetString(2312831)), (GetString(6611674)), (GetString(6611705)), (GetString(6611736)), (GetString(6611761)), (GetString(6611784)), (GetString(6611809)), (GetString(6611826)), GetString(6611857), (GetString(6611882)), GetString(6611931), (GetString(6611968)), (GetString(6611991)), (GetString(6612016)), GetString(6612037), (GetString(2226087)), (GetString(1734707)), (GetString(1735033)), (GetString(1734950)), "", "", "", "", "", "", "", "", "", "", "", "", ""
                                    ' detail.Substring(0, pos - 1) is the same text as errCode, so
                                    ' the result reads as the code followed by a fixed suffix.
                                    errMessage = detail.Substring(0, pos - 1) & GetString(6612062)
                                Case (GetString(6612095))
                                    errMessage = GetString(6612136)
                                Case (GetString(6612181))
                                    errMessage = GetString(6612232)
                                Case (GetString(6612321)), (GetString(2228966)), (GetString(2939171))
                                    errMessage = GetString(6612348) & detail.Substring(0, pos - 1) & GetString(6612359)
                                Case (GetString(6612386)), (GetString(6612415))
                                    errMessage = GetString(6612348) & detail.Substring(0, pos - 1) & GetString(6612440)
                                Case (GetString(1924208))
                                    errMessage = GetString(6612527)
                                Case (GetString(2311064)), (GetString(6612673))
                                    errMessage = GetString(6612690)
                                Case (GetString(6612737))
                                    errMessage = GetString(6612348) & detail.Substring(0, pos - 1) & GetString(6612764)
                                Case (GetString(6612807))
                                    errMessage = GetString(6612830)
                                Case (GetString(6612927))
                                    errMessage = GetString(6612974)
                                Case (GetString(6613087))
                                    errMessage = GetString(6613122)
                                Case (GetString(6613235))
                                    errMessage = GetString(6613260)
                                Case (GetString(6613361))
                                    errMessage = GetString(6613378)
                                Case (GetString(6613501))
                                    errMessage = GetString(6613522)
                                Case (GetString(6613645)), (GetString(6613696))
                                    errMessage = detail.Substring(0, pos - 1) & GetString(6613741)
                                Case (GetString(6613814)), (GetString(6613845)), GetString(6613880), GetString(6613895), (GetString(6613914)), GetString(6613947), (GetString(6613966)), (GetString(6613999)), GetString(6614022), (GetString(6614047)), (GetString(2803074)), (GetString(2228762)), (GetString(6614070)), (GetString(6614097)), (GetString(6614138)), (GetString(6614165)), (GetString(6614194)), (GetString(6614221)), (GetString(6614252)), "", "", "", "", "", "", "", "", "", "", "", "", ""
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6614304)
                                Case (GetString(6614351)), (GetString(6614376)), GetString(6614417), (GetString(6614464)), GetString(6614483), (GetString(6614520)), (GetString(6614551)), GetString(6614578), (GetString(6614597)), (GetString(6614632)), (GetString(6614673)), (GetString(6614708)), GetString(6614733), GetString(6614758), GetString(6614783), GetString(6614810), (GetString(6614849)), (GetString(6614890)), (GetString(1735908)), (GetString(1735134)), (GetString(6614925)), (GetString(1734871)), (GetString(1736564)), (GetString(2226126)), (GetString(2226184)), (GetString(6614946)), (GetString(2226147)), (GetString(1734634)), (GetString(1734790)), (GetString(6614975)), GetString(6615010), (GetString(6615047)), (GetString(6615064)), (GetString(6064281)), (GetString(6615085)), (GetString(6615106)), (GetString(6615133)), "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6612062)
                                Case (GetString(6615150))
                                    errMessage = GetString(6615173)
                                Case (GetString(6615268)), (GetString(6615299)), GetString(6615326), (GetString(6615355)), GetString(6615394), (GetString(6615425)), (GetString(6615450)), GetString(6615473), GetString(6615512), (GetString(5177005)), (GetString(6615539))
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6615578)
                                Case (GetString(1631765))
                                    errMessage = GetString(6615649)
                                Case (GetString(6615726)), (GetString(1620750))
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6615745)
                                Case (GetString(6615806)), GetString(6615849), (GetString(2237209)), (GetString(6615880)), (GetString(6615923)), (GetString(6615950)), (GetString(6615993)), (GetString(6616036)), (GetString(6616079)), (GetString(6616098)), (GetString(6616145)), (GetString(6616188))
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6616215)
                                Case (GetString(1544687))
                                    errMessage = GetString(6616250)
                                Case (GetString(6616359)), (GetString(6616384)), (GetString(6616405)), (GetString(6616428)), (GetString(6616451)), (GetString(6616472)), (GetString(6616487)), (GetString(6616502)), (GetString(6616527)), (GetString(6616552)), (GetString(6616571)), (GetString(6616590)), (GetString(6616609)), GetString(1632720), GetString(6616624), (GetString(6616643)), GetString(6616682), (GetString(6616727)), (GetString(6616770)), (GetString(6616795)), GetString(6616826), GetString(6616855), "", "", ""
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6612062)
                                Case (GetString(6616888))
                                    errMessage = GetString(6616937)
                                Case (GetString(6617060)), (GetString(6617087))
                                    errMessage = GetString(6614297) & detail.Substring(0, pos - 1) & GetString(6617116)
                                Case (GetString(6617161))
                                    errMessage = GetString(6617182)
                                Case (GetString(6617241))
                                    errMessage = GetString(6617264)
                                Case (GetString(6617347))
                                    errMessage = GetString(6617364)
                                Case (GetString(6617449))
                                    errMessage = GetString(6617472)
                                Case (GetString(1890983))
                                    errMessage = GetString(6617565)
                                Case (GetString(6617624))
                                    errMessage = GetString(6617653)
                                Case (GetString(5419586))
                                    errMessage = GetString(6617726)
                                Case (GetString(6617801))
                                    errMessage = GetString(6617858)
                                Case (GetString(6617915))
                                    errMessage = GetString(6617972)
                            End Select
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6610116))

                        ' From here through the next several prefixes, a fixed text is shown but
                        ' errMessage is not reassigned, so LogError records the original message
                        ' rather than the text the user saw.
                        Case GetString(6589271)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618085), GetString(6618132))
                        Case GetString(6588922)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618161))
                        Case GetString(6618262)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618281))
                        Case GetString(6618382)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618401))

                        Case GetString(6589377)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618605))
                        Case GetString(6588660)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618737))
                        Case GetString(6589712)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618846))
                        Case GetString(6618949)
                            DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6618968))
                        Case GetString(6619081)
                            DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6619100))
                        Case GetString(6619234)
                            DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6619253))
                        Case GetString(6619387), GetString(6619406)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6619425))
                        Case GetString(6619561)
                            DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6619580))
                        Case GetString(6619673)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6619692))

                        ' Unlike the branches just above, this one replaces errMessage, so the
                        ' fixed text is also what gets logged.
                        Case GetString(6619811)
                            errMessage = GetString(6619830)
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6610116))
                        Case GetString(6619911), GetString(6619930)
                            ' secondPos is the first delimiter found at or after index 46. The
                            ' owner name runs from three characters past the first delimiter up to
                            ' secondPos. For example, with delimiters at 40 and 50, the owner is
                            ' characters 43 to 49, which is 50 - 43 = 7 characters long.
                            Dim secondPos As Integer = errMessage.IndexOf(GetString(6619949), 46)
                            Dim ownerName As String = errMessage.Substring(errMessage.IndexOf(GetString(6619949), 0) + 3, secondPos - (errMessage.IndexOf(GetString(6619949), 0) + 3))
                            ' The object name starts at secondPos + 3. With secondPos 50 and the
                            ' terminator at 60, nameLength is 60 - 50 - 2 = 8, and Substring(53,
                            ' 7) takes characters 53 to 59, stopping right before the terminator.
                            Dim nameLength As Integer = errMessage.IndexOf(GetString(1127699), secondPos + 3) - secondPos - 2
                            Dim objectName As String = errMessage.Substring(secondPos + 3, nameLength - 1)
                            ' The error detail begins nine characters after a marker found at or
                            ' after index 46, and ends at the first general marker at or after the
                            ' same index.
                            Dim errorDetail As String = errMessage.Substring(errMessage.IndexOf(GetString(6619956), 46) + 9, errMessage.IndexOf(GetString(808409), 46) - (errMessage.IndexOf(GetString(6619956), 46) + 9))

                            Dim query As String = ""
                            ' The names are upper-cased and have single quotes doubled so that
                            ' they stay literal inside the quoted SQL values.
                            query = GetString(6619973) & UCase(objectName).Replace("'", "''") & GetString(6620163) & UCase(ownerName).Replace("'", "''") & GetString(6620230) & UCase(ownerName).Replace("'", "''") & GetString(6620414)
                            Dim validator As New WindowsApplication1.clsValidate
                            Dim recordText As String = validator.GetRecord(query, 0)

                            ' An empty result from the first lookup counts as not found, and the
                            ' lookup is retried with a query built from the object name alone.
                            If recordText = "" Then
                                query = GetString(6620465) & UCase(objectName).Replace("'", "''") & GetString(4414)
                                recordText = validator.GetRecord(query, 0)

                            End If

                            ' If both lookups come back empty, the message names the owner and the
                            ' object directly; otherwise the looked-up text stands in for them.
                            ' The error detail is appended in both cases.
                            If recordText = "" Then
                                errMessage = GetString(6620653) & ownerName & GetString(70626) & objectName & GetString(6620702) & errorDetail
                            Else
                                errMessage = GetString(6620725) & recordText & GetString(6620702) & errorDetail
                            End If
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6620762))

                        Case GetString(6620799)

                            errMessage = GetString(6620818)
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6620762))
                        Case GetString(6621080)
                            ' Keeps only the text after the first line feed and rewrites parts of
                            ' it, including the prefix itself. This branch shows no message box,
                            ' yet the rewritten text is still logged.
                            Dim lines As String() = errMessage.Split(New Char() {ControlChars.Lf})
                            errMessage = lines(1).Replace(GetString(6621099), GetString(6621144)).Replace(GetString(6621080), GetString(5403))
                            errMessage = errMessage.Replace(GetString(6621189), GetString(4943108))

                        Case GetString(6621202)
                            errMessage = GetString(6621221)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6620762))

                        Case GetString(6621346)
                            errMessage = GetString(6621365)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6620762))

                        Case GetString(6621456)
                            errMessage = GetString(6621475)
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6621566))
                        Case GetString(6621605)
                            errMessage = GetString(6621624)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6620762))

                        Case GetString(6621729)
                            errMessage = GetString(6621748)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6620762))

                        ' Clears the message, so nothing is shown and LogError records an empty
                        ' message.
                        Case GetString(6621849)
                            errMessage = ""
                        Case GetString(6621868)
                            errMessage = GetString(6621887)
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6621986))

                        Case GetString(6622013)
                            errMessage = GetString(6622032)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6621986))
                        Case GetString(6589509)
                            errMessage = GetString(6622226)
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6621986))
                        Case GetString(6622428)
                            errMessage = GetString(6622447)
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6621986))
                        Case GetString(6622659)
                            errMessage = GetString(6622678)
                            DevExpress.XtraEditors.XtraMessageBox.Show(errMessage, GetString(6621986))

                        Case Else
                            ' If the lookup result, trimmed, equals this particular value, the
                            ' original message is kept. Any other result, including an empty one,
                            ' replaces it.
                            Dim mess As String = GetMessageText(errMessage)
                            If Trim(mess) <> GetString(5136270) Then
                                errMessage = mess
                            End If
                            ' The generic box joins the message, source name, procedure name and
                            ' error number into one line of text.
                            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6622828) & errMessage & GetString(6622845) & sourceName & GetString(6622886) & procedureName & GetString(6622921) & CStr(errNumber), GetString(6610116))
                    End Select

                Else

                    ' For short messages, setting 16 decides the path. When it equals the given
                    ' value, the user is offered the error log form and no detail box is shown;
                    ' any other value, or a missing setting, shows the detail box instead.
                    If AppGlobals.SettingValues(16) IsNot Nothing Then
                        If AppGlobals.SettingValues(16) = GetString(85573) Then
                            PromptErrorLog()
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6622828) & errMessage & GetString(6622845) & sourceName & GetString(6622886) & procedureName & GetString(6622921) & CStr(errNumber), GetString(6610116))
                        End If
                    Else
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6622828) & errMessage & GetString(6622845) & sourceName & GetString(6622886) & procedureName & GetString(6622921) & CStr(errNumber), GetString(6610116))
                    End If

                End If

                ' Runs after every display path that was not excluded, and always receives
                ' errMessage as left by whichever branch ran.
                LogError(errMessage, errNumber, procedureName, sourceName, extraInfo)
                ShowError = True

            End If

        Catch ex As Exception
            ' Any exception raised while parsing or displaying ends up here. LogError is not
            ' reached and ShowError returns False.
            Dim erLine As Integer = 0
            Dim st As System.Diagnostics.StackTrace = Nothing
            Dim e As Exception = ex

            ' Unwraps only one level of inner exception before building the trace.
            If e.InnerException IsNot Nothing Then
                e = e.InnerException
            End If

            st = New StackTrace(e, True)
            ' For an exception trace, frame 0 is the throw point, so the last frame is the one
            ' farthest from it. GetFileLineNumber returns 0 when no symbol information is
            ' available.
            erLine = st.FrameCount - 1
            Dim line As Integer = st.GetFrame(erLine).GetFileLineNumber()
            CCMService.Common.Logger.WriteErrorLog(New CCMService.Common.ServiceError(e.Message, line, GetString(6622954), GetString(6623005), AppGlobals.ConnDataSource, e.StackTrace.ToString))
        Finally
            ' Runs on every path, including the excluded-procedure one. The check is on the popup
            ' form, but it is the main form whose TopMost flag is cleared.
            If FormRegistry.Forms.PopupForm IsNot Nothing Then
                DirectCast(FormRegistry.Forms.MainForm, System.Windows.Forms.Form).TopMost = False
            End If
        End Try

    End Function
    ''' <summary>
    ''' Writes to the service logger first and then inserts a database row. A failed insert
    ''' therefore still leaves the logger entry, and the failure goes to AppGlobals.HandleError
    ''' instead of reaching ShowError's caller. errNumber arrives as the caller's Integer converted
    ''' to a String.
    ''' </summary>
    Private Sub LogError(ByVal message As String, ByVal errNumber As String, ByVal procedureName As String, ByVal sourceName As String, ByVal extraInfo As String)
        ' This parameterless connection is disposed and replaced once the connection string is
        ' built. The Finally block then disposes whichever instance is current.
        Dim connection As Oracle.ManagedDataAccess.Client.OracleConnection = New Oracle.ManagedDataAccess.Client.OracleConnection
        Dim command As Oracle.ManagedDataAccess.Client.OracleCommand = Nothing
        Try
            Dim connectionString As String
            Dim sqlText As String = ""
            ' The connection uses the data source, user id and the first entry of the stored
            ' passwords from AppGlobals.
            connectionString = GetString(1216839) & AppGlobals.ConnDataSource & GetString(69275) & AppGlobals.ConnUserId & GetString(1216856) & AppGlobals.ConnPasswords(0) & GetString(1216883)
            ' Trim is used only for the length test; the cut is taken from the untrimmed text. A
            ' 2100-character message keeps its first 2000 characters and is trimmed again when it
            ' is placed into the SQL.
            If message.Trim.Length > 2000 Then message = message.Substring(0, 2000)
            Dim extraText As String = String.Empty
            ' A Nothing extraInfo is passed to the logger as an empty string.
            If extraInfo IsNot Nothing Then extraText = extraInfo
            CCMService.Common.Logger.WriteErrorLog(New CCMService.Common.ServiceError(message, errNumber, procedureName, sourceName, AppGlobals.ConnDataSource, extraText))
            connection.Dispose()
            connection = New Oracle.ManagedDataAccess.Client.OracleConnection(connectionString)
            connection.Open()
            Dim affectedRows As Integer = 0
            sqlText = ""
            sqlText = sqlText & GetString(6623036)
            sqlText = sqlText & GetString(6623234)
            ' The caller-supplied text values have single quotes doubled, and the values are
            ' joined with the same separator text to form the column list of the statement.
            sqlText = sqlText & GetString(6623357) & Replace(sourceName, "'", "''") & GetString(741892) & Replace(procedureName, "'", "''") & GetString(741892) & errNumber & GetString(741892) & Replace(message.Trim(), "'", "''") & GetString(741892) & AppGlobals.ConnDataSource & GetString(741892)
            ' An empty value is placed between the data source and the login user before the
            ' statement is closed.
            sqlText = sqlText & "" & GetString(741892) & AppGlobals.LoginUser & GetString(6623376)
            command = New Oracle.ManagedDataAccess.Client.OracleCommand(sqlText, connection)
            affectedRows = command.ExecuteNonQuery()
        Catch ex As Exception
            AppGlobals.HandleError(ex, GetString(6623475))
        Finally
            If command IsNot Nothing Then command.Dispose()
            If connection IsNot Nothing Then connection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Asks a yes/no question. On Yes, it shows the error log form modally and, after that form
    ''' closes, disables the main form's error log menu item. On No, it does nothing.
    ''' </summary>
    Private Sub PromptErrorLog()

        Dim answer As Integer
        answer = DevExpress.XtraEditors.XtraMessageBox.Show(GetString(6623502), GetString(71251), MessageBoxButtons.YesNo)
        ' The DialogResult is stored in an Integer, so it is compared with vbYes, which has the
        ' same numeric value as DialogResult.Yes.
        If answer = vbYes Then
            Dim errorl As New WindowsApplication1.frmErrorLog
            Dim result As DialogResult = errorl.ShowDialog()
            FormRegistry.Forms.MainForm.mnuErrorLog.Enabled = False

        End If

    End Sub
    ''' <summary>
    ''' Returns the original text unchanged when the first marker is missing, and also when the code
    ''' marker is missing, even though a shorter prefix was already cut. Otherwise it returns
    ''' whatever the scalar lookup gives, even if that is empty.
    ''' </summary>
    Private Function GetMessageText(ByVal text As String) As String
        Dim result As String = ""
        Dim pos As Integer = InStr(text, GetString(808409))
        If pos > 0 Then
            result = text.Substring(0, pos - 1)
            Dim codePos As Integer = InStr(result, GetString(1233790))
            If codePos > 0 Then
                Dim code As String = ""
                ' InStr is 1-based, so index codePos - 3 starts two characters before the code
                ' marker. For example, a marker at position 5 (index 4) gives a code that starts
                ' at index 2 and runs to the end of the prefix.
                code = result.Substring(codePos - 3)

                ' The parameter list holds three entries: a fixed first entry, the full code, and
                ' the code's first character.
                Dim a As New ArrayList()
                a.Add(GetString(1891))
                a.Add(GetString(6623599) & code)
                a.Add(GetString(6623628) & code.Substring(0, 1))
                Dim table As DataTable
                Dim value As String = ""

                ' The scalar lookup uses the same data source, user id and first password as
                ' LogError.
                value = DbHelper.GetScalarValue(GetString(6623669), a, AppGlobals.ConnDataSource, AppGlobals.ConnUserId, AppGlobals.ConnPasswords(0), 1)
                Return value
            End If
        End If
        Return text
    End Function
End Module
End Namespace
