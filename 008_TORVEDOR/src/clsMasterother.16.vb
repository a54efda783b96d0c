' Builds a piece of text by joining fixed fragments from StringResources in an order chosen by an
' integer selector, splicing caller-supplied condition and id strings into some branches. Each of
' the two functions logs its own name and the selector through the supplied connection object,
' then runs its Select Case and optionally post-processes the result. When the optional flag
' argument matches resource 2143, the functions add a fresh Rnd value through the shared RandomNum
' member, log the text before and after, and return it encrypted by CommonCryptoEngine.EncryptSql.
' Exceptions are passed to the connection's catchoperation rather than rethrown here.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources
Partial Public Class clsMasterother
    ''' <summary>
    ''' Selects one of fifteen fragment sequences by tnAngleselection; tccondition is used by cases
    ''' 2, 3, 13 and 15, and tcdpid by cases 3, 12, 13 and 15, while the remaining cases ignore
    ''' both.
    ''' </summary>
    Public Function getMasterPOA(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String,
                               ByVal tcdpid As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim strgetData As String = String.Empty
            ' The log entry is written before any text is built, so it records the method name and
            ' selector even when the selector matches no case.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            ' There is no Case Else, so a selector outside 1 to 15 leaves strgetData as
            ' String.Empty; that empty text still goes through the flag step below.
            Select Case tnAngleselection
                ' Fragments 2397284 through 2398607 here are shared with cases 4 and 14, so
                ' changing one of those resources changes all three outputs.
                Case 1
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2397082)
                    strgetData = strgetData + StringResources.ReadString(2397284)
                    strgetData = strgetData + StringResources.ReadString(2397586)
                    strgetData = strgetData + StringResources.ReadString(2397890)
                    strgetData = strgetData + StringResources.ReadString(2398013)
                    strgetData = strgetData + StringResources.ReadString(2398203)
                    strgetData = strgetData + StringResources.ReadString(2398399)
                    strgetData = strgetData + StringResources.ReadString(2398607)
                    strgetData = strgetData + StringResources.ReadString(2398805)
                Case 2
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2398945)
                    strgetData = strgetData + StringResources.ReadString(2399235)
                    strgetData = strgetData + StringResources.ReadString(2399481)
                    strgetData = strgetData + StringResources.ReadString(2399721)
                    strgetData = strgetData + StringResources.ReadString(2400009)
                    strgetData = strgetData + StringResources.ReadString(2400237)
                    strgetData = strgetData + StringResources.ReadString(2400495)
                    strgetData = strgetData + StringResources.ReadString(2400789)
                    strgetData = strgetData + StringResources.ReadString(2401043)
                    strgetData = strgetData + StringResources.ReadString(2401289)
                    strgetData = strgetData + StringResources.ReadString(2401515)
                    strgetData = strgetData + StringResources.ReadString(2401717)
                    strgetData = strgetData + StringResources.ReadString(2401993)
                    strgetData = strgetData + StringResources.ReadString(2402445)
                    strgetData = strgetData + StringResources.ReadString(2402731)
                    strgetData = strgetData + StringResources.ReadString(2403023)
                    strgetData = strgetData + StringResources.ReadString(2403365)
                    strgetData = strgetData + StringResources.ReadString(2403553)
                    strgetData = strgetData + StringResources.ReadString(2403733)
                    ' tccondition is inserted unchanged between fragments 2403931 and 13870, so it
                    ' must already be in the form those surrounding fragments expect.
                    strgetData = strgetData + StringResources.ReadString(2403931) + tccondition + StringResources.ReadString(13870)
                    strgetData = strgetData + StringResources.ReadString(2404006)
                ' Uses both caller values: tcdpid directly after fragment 2405830, and tccondition
                ' wrapped by fragments 2405893 and 2405968, with thirteen more fixed fragments
                ' following.
                Case 3
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2404164)
                    strgetData = strgetData + StringResources.ReadString(2404362)
                    strgetData = strgetData + StringResources.ReadString(2404445)
                    strgetData = strgetData + StringResources.ReadString(2404663)
                    strgetData = strgetData + StringResources.ReadString(2404774)
                    strgetData = strgetData + StringResources.ReadString(2404936)
                    strgetData = strgetData + StringResources.ReadString(2404999)
                    strgetData = strgetData + StringResources.ReadString(2405010)
                    strgetData = strgetData + StringResources.ReadString(2405085)
                    strgetData = strgetData + StringResources.ReadString(2405094)
                    strgetData = strgetData + StringResources.ReadString(2405105)
                    strgetData = strgetData + StringResources.ReadString(2405114)
                    strgetData = strgetData + StringResources.ReadString(2405233)
                    strgetData = strgetData + StringResources.ReadString(2405310)
                    strgetData = strgetData + StringResources.ReadString(2405437)
                    strgetData = strgetData + StringResources.ReadString(2405560)
                    strgetData = strgetData + StringResources.ReadString(2405704)
                    strgetData = strgetData + StringResources.ReadString(2405755)
                    strgetData = strgetData + StringResources.ReadString(2405830) + tcdpid
                    strgetData = strgetData + StringResources.ReadString(2405893) + tccondition + StringResources.ReadString(2405968)
                    strgetData = strgetData + StringResources.ReadString(2405993)
                    strgetData = strgetData + StringResources.ReadString(2406102)
                    strgetData = strgetData + StringResources.ReadString(2406227)
                    strgetData = strgetData + StringResources.ReadString(2406326)
                    strgetData = strgetData + StringResources.ReadString(2406431)
                    strgetData = strgetData + StringResources.ReadString(2406514)
                    strgetData = strgetData + StringResources.ReadString(2406629)
                    strgetData = strgetData + StringResources.ReadString(2406684)
                    strgetData = strgetData + StringResources.ReadString(2406791)
                    strgetData = strgetData + StringResources.ReadString(2406902)
                    strgetData = strgetData + StringResources.ReadString(2406973)
                ' Replaces case 1's opening fragment 2397082 with the seven fragments 2407092 to
                ' 2408728, keeps case 1's middle run 2397284 to 2398607, and ends with 2408908
                ' instead of 2398805.
                Case 4
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2407092)
                    strgetData = strgetData + StringResources.ReadString(2407384)
                    strgetData = strgetData + StringResources.ReadString(2407748)
                    strgetData = strgetData + StringResources.ReadString(2408032)
                    strgetData = strgetData + StringResources.ReadString(2408362)
                    strgetData = strgetData + StringResources.ReadString(2408594)
                    strgetData = strgetData + StringResources.ReadString(2408728)
                    strgetData = strgetData + StringResources.ReadString(2397284)
                    strgetData = strgetData + StringResources.ReadString(2397586)
                    strgetData = strgetData + StringResources.ReadString(2397890)
                    strgetData = strgetData + StringResources.ReadString(2398013)
                    strgetData = strgetData + StringResources.ReadString(2398203)
                    strgetData = strgetData + StringResources.ReadString(2398399)
                    strgetData = strgetData + StringResources.ReadString(2398607)
                    strgetData = strgetData + StringResources.ReadString(2408908)
                ' Cases 5 to 11 are fixed sequences of two or three fragments with no caller
                ' values, so their output depends only on the resources.
                Case 5
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2409048)
                    strgetData = strgetData + StringResources.ReadString(2409218)
                Case 6
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2409374)
                    strgetData = strgetData + StringResources.ReadString(2409562)
                    strgetData = strgetData + StringResources.ReadString(2409708)
                Case 7
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2409868)
                    strgetData = strgetData + StringResources.ReadString(2410024)
                    strgetData = strgetData + StringResources.ReadString(2410162)
                Case 8
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2410366)
                    strgetData = strgetData + StringResources.ReadString(2410564)
                    strgetData = strgetData + StringResources.ReadString(2410712)
                Case 9
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2410940)
                    strgetData = strgetData + StringResources.ReadString(2411166)
                Case 10
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2411316)
                    strgetData = strgetData + StringResources.ReadString(2411570)
                Case 11
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2411613)
                    strgetData = strgetData + StringResources.ReadString(2411783)
                    strgetData = strgetData + StringResources.ReadString(2411939)
                ' Unlike most cases, this one starts from fragment 53021 instead of an empty
                ' string, and tcdpid is appended at the very end with nothing after it.
                Case 12
                    strgetData = StringResources.ReadString(53021)
                    strgetData = strgetData + StringResources.ReadString(2412105)
                    strgetData = strgetData + StringResources.ReadString(2412309) + tcdpid
                ' Also starts from fragment 53021; both caller values go into the last statement
                ' in the order 2413234, tcdpid, 2413265, tccondition, 751.
                Case 13
                    strgetData = StringResources.ReadString(53021)
                    strgetData = strgetData + StringResources.ReadString(2412477)
                    strgetData = strgetData + StringResources.ReadString(2412629)
                    strgetData = strgetData + StringResources.ReadString(2412746)
                    strgetData = strgetData + StringResources.ReadString(2412880)
                    strgetData = strgetData + StringResources.ReadString(2412880)
                    strgetData = strgetData + StringResources.ReadString(2413088)
                    strgetData = strgetData + StringResources.ReadString(2413113)
                    strgetData = strgetData + StringResources.ReadString(2413234) + tcdpid + StringResources.ReadString(2413265) + tccondition + StringResources.ReadString(751)
                ' Mirrors case 4 with three swaps: it opens with 2413308 instead of 2407092, uses
                ' 2413582 where case 4 has 2398607, and keeps the common closing fragment 2408908.
                Case 14
                    strgetData = StringResources.ReadString(2413308)
                    strgetData = strgetData + StringResources.ReadString(2407384)
                    strgetData = strgetData + StringResources.ReadString(2407748)
                    strgetData = strgetData + StringResources.ReadString(2408032)
                    strgetData = strgetData + StringResources.ReadString(2408362)
                    strgetData = strgetData + StringResources.ReadString(2408594)
                    strgetData = strgetData + StringResources.ReadString(2408728)
                    strgetData = strgetData + StringResources.ReadString(2397284)
                    strgetData = strgetData + StringResources.ReadString(2397586)
                    strgetData = strgetData + StringResources.ReadString(2397890)
                    strgetData = strgetData + StringResources.ReadString(2398013)
                    strgetData = strgetData + StringResources.ReadString(2398203)
                    strgetData = strgetData + StringResources.ReadString(2398399)
                    strgetData = strgetData + StringResources.ReadString(2413582)
                    strgetData = strgetData + StringResources.ReadString(2408908)
                ' tccondition sits between fragments 2414123 and 13870, and tcdpid is followed by
                ' fragment 53021, which other cases use as an opening fragment.
                Case 15
                    strgetData = ""
                    strgetData = strgetData + StringResources.ReadString(2413784)
                    strgetData = strgetData + StringResources.ReadString(2414058)
                    strgetData = strgetData + StringResources.ReadString(2414123) + tccondition + StringResources.ReadString(13870)
                    strgetData = strgetData + StringResources.ReadString(2414220) + tcdpid + StringResources.ReadString(53021)
            End Select
            ' gcksinsql is optional; only a value equal to resource 2143 triggers the random
            ' suffix, logging and encryption, and any other value returns the assembled text as
            ' built.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' RandomNum is a member of the partial class, not a local, so it is shared with
                ' other code in clsMasterother and holds the last value drawn; Rnd returns a
                ' Single in the range 0 up to but not including 1.
                RandomNum = Rnd()
                ' Adding a new Rnd value on each flagged call makes the text vary between
                ' consecutive calls even when the selector and arguments are the same.
                strgetData = strgetData + StringResources.ReadString(2146) + RandomNum
                ' The text is logged at DEBUG level before encryption and again after it, so the
                ' log holds both the readable and the encrypted form.
                Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + strgetData)
                ' The key or mode argument for EncryptSql comes from resource 2184, so the
                ' matching decryption side must read the same resource.
                strgetData = CommonCryptoEngine.EncryptSql(strgetData, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + strgetData)
            End If
            ' The returned value is either the plain joined text or its encrypted form, depending
            ' on the flag check above.
            Return strgetData
        Catch ex As Exception
            ' If catchoperation returns without throwing, the function ends without a Return and
            ' the caller gets Nothing, not an empty string.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern as getMasterPOA with six selector values and no tcdpid parameter;
    ''' tccondition is used only by cases 2 and 4.
    ''' </summary>
    Public Function getRemmisierDeails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim strGetData As String = String.Empty
            ' Logs the method name and selector with the same resources 235011 and 235030 that
            ' getMasterPOA uses, so both methods' entries share one format.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            ' Without a Case Else, a selector outside 1 to 6 returns String.Empty, or its
            ' encrypted form when the flag matches.
            Select Case tnAngleselection
                ' Starts from fragment 53021 and appends four fixed fragments; the caller's
                ' condition is not used here.
                Case 1
                    strGetData = StringResources.ReadString(53021)
                    strGetData = strGetData + StringResources.ReadString(2414299)
                    strGetData = strGetData + StringResources.ReadString(2414422)
                    strGetData = strGetData + StringResources.ReadString(2414523)
                    strGetData = strGetData + StringResources.ReadString(2414632)
                Case 2
                    strGetData = ""
                    strGetData = strGetData + StringResources.ReadString(2414794)
                    strGetData = strGetData + StringResources.ReadString(2415082)
                    strGetData = strGetData + StringResources.ReadString(2415310)
                    strGetData = strGetData + StringResources.ReadString(2415540)
                    strGetData = strGetData + StringResources.ReadString(2415766)
                    strGetData = strGetData + StringResources.ReadString(2415992)
                    strGetData = strGetData + StringResources.ReadString(2416210)
                    strGetData = strGetData + StringResources.ReadString(2416424)
                    strGetData = strGetData + StringResources.ReadString(2416622)
                    strGetData = strGetData + StringResources.ReadString(2416828)
                    strGetData = strGetData + StringResources.ReadString(2417036)
                    strGetData = strGetData + StringResources.ReadString(2417236)
                    ' tccondition is closed by fragment 751 here, the same closing fragment case
                    ' 13 of getMasterPOA uses, while case 4 below uses 13870.
                    strGetData = strGetData + StringResources.ReadString(2417452) + tccondition + StringResources.ReadString(751)
                Case 3
                    ' strGetData still holds String.Empty from its declaration, so appending gives
                    ' exactly fragment 2417786.
                    strGetData = strGetData + StringResources.ReadString(2417786)
                ' The condition goes between fragments 2418259 and 13870, after an opening of
                ' 53021, 2417883 and 2418075.
                Case 4
                    strGetData = StringResources.ReadString(53021)
                    strGetData = strGetData + StringResources.ReadString(2417883)
                    strGetData = strGetData + StringResources.ReadString(2418075)
                    strGetData = strGetData + StringResources.ReadString(2418259) + tccondition + StringResources.ReadString(13870)
                Case 5
                    strGetData = StringResources.ReadString(53021)
                    strGetData = StringResources.ReadString(2418376)
                ' A fixed three-fragment sequence that takes no caller values.
                Case 6
                    strGetData = ""
                    strGetData = strGetData + StringResources.ReadString(2418958)
                    strGetData = strGetData + StringResources.ReadString(2419288)
                    strGetData = strGetData + StringResources.ReadString(2419562)
            End Select
            ' Same flag rule as getMasterPOA: only a value equal to resource 2143 causes the
            ' random suffix and encryption, and it updates the same shared RandomNum member.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = Rnd()
                strGetData = strGetData + StringResources.ReadString(2146) + RandomNum
                Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) + strGetData)
                ' Uses the same resource 2184 as getMasterPOA, so output from both methods is
                ' encrypted in the same way.
                strGetData = CommonCryptoEngine.EncryptSql(strGetData, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) + strGetData)
            End If
            ' Returns the built text, which is encrypted only when the flag check above succeeded.
            Return strGetData
        Catch ex As Exception
            ' As in getMasterPOA, the exception goes to the connection's handler, and if that
            ' returns the function yields Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
