' Builds SQL statement text for the LD automated-email lookups and the LD back office terminal
' lookups. Each public builder picks a numbered variant, joins query fragments read from the
' string resource table, and splices in caller values after passing them through the
' quote-doubling helper. When the optional flag matches a resource value, both builders finish the
' same way: they add a random suffix to the shared RandomNum field, log the plain text, encrypt it
' and log the result. A selection number with no matching case leaves the statement empty.
Imports CCMService.Common
Imports Resources

Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns the email-automation query for the variant chosen by tnAngleselection. Only variants
    ''' 1, 2 and 4 use the caller's values, and tcFirm is read only by variant 2. The loclsconnect
    ''' argument is not read here. If gcksinsql is left at its default, the text comes back
    ''' unencrypted.
    ''' </summary>
    Public Function getLDAutomateEmail(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcsqlstatement As String = String.Empty

        ' Each case starts by assigning its first fragment and then appends with +=, so no text
        ' from another case can carry over. Any other number, such as 0 or 8, matches no case and
        ' leaves the statement empty.
        Select Case tnAngleselection
            Case 1
                lcsqlstatement = StringResources.ReadString(1798326)
                lcsqlstatement += StringResources.ReadString(1798431)
                lcsqlstatement += StringResources.ReadString(1798502)
                lcsqlstatement += StringResources.ReadString(1798573)
                lcsqlstatement += StringResources.ReadString(1798648)
                lcsqlstatement += StringResources.ReadString(1798719)
                lcsqlstatement += StringResources.ReadString(1798818)
                ' The client code is the only caller value in variant 1. It sits between a
                ' fragment and the closing resource 13870, which several filters in both builders
                ' share.
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1798921) & EscapeSqlValue(tcClientcode) & StringResources.ReadString(13870)
                lcsqlstatement += StringResources.ReadString(1798994)
                lcsqlstatement += StringResources.ReadString(1799113)
                lcsqlstatement += StringResources.ReadString(1799210)
                lcsqlstatement += StringResources.ReadString(1799307)
                lcsqlstatement += StringResources.ReadString(1799388)
                lcsqlstatement += StringResources.ReadString(1799467)
                lcsqlstatement += StringResources.ReadString(1799554)
                lcsqlstatement += StringResources.ReadString(17556)
                lcsqlstatement += StringResources.ReadString(1799587)
                lcsqlstatement += StringResources.ReadString(1799678)
                lcsqlstatement += StringResources.ReadString(1799769)
                lcsqlstatement += StringResources.ReadString(1799814)
                lcsqlstatement += StringResources.ReadString(1799853)
                lcsqlstatement += StringResources.ReadString(1799956)
                lcsqlstatement += StringResources.ReadString(1800053)
                lcsqlstatement += StringResources.ReadString(1800128)
                lcsqlstatement += StringResources.ReadString(1800201)
            Case 2
                lcsqlstatement = StringResources.ReadString(1800252)
                lcsqlstatement += StringResources.ReadString(1800291)
                ' Variant 2 filters on firm and then on client code, and closes each value with a
                ' different resource. A client code of O'Neil goes in as O''Neil.
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1800344) & EscapeSqlValue(tcFirm) & StringResources.ReadString(384601)
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1800397) & EscapeSqlValue(tcClientcode) & StringResources.ReadString(751)
            Case 3
                'Send automated emails for moving clients
                lcsqlstatement = StringResources.ReadString(1800438)
                ' Resources 1800878, 1800935, 1801046 and 1801161 are also appended by variant 6,
                ' and 1801161 also ends variant 7. Changing one of those strings changes every
                ' variant that uses it.
                lcsqlstatement += StringResources.ReadString(1800565)
                lcsqlstatement += StringResources.ReadString(1800688)
                lcsqlstatement += StringResources.ReadString(1800809)
                lcsqlstatement += StringResources.ReadString(1800878)
                lcsqlstatement += StringResources.ReadString(1800935)
                lcsqlstatement += StringResources.ReadString(1801046)
                lcsqlstatement += StringResources.ReadString(1801161)
            Case 4
                'Automate email for change in moving client
                lcsqlstatement = StringResources.ReadString(1801222)
                lcsqlstatement += StringResources.ReadString(1801295)
                lcsqlstatement += StringResources.ReadString(1801386)
                lcsqlstatement += StringResources.ReadString(1801461)
                lcsqlstatement += StringResources.ReadString(1801536)
                lcsqlstatement += StringResources.ReadString(1801611)
                lcsqlstatement += StringResources.ReadString(1801654)
                lcsqlstatement += StringResources.ReadString(1801719)
                lcsqlstatement += StringResources.ReadString(1801786)
                lcsqlstatement += StringResources.ReadString(1801831)
                lcsqlstatement += StringResources.ReadString(1801878)
                lcsqlstatement += StringResources.ReadString(1801945)
                lcsqlstatement += StringResources.ReadString(1802014)
                lcsqlstatement += StringResources.ReadString(1802087)
                lcsqlstatement += StringResources.ReadString(1802162)
                ' The client-code filter is optional here. In VB, comparing Nothing with
                ' String.Empty counts as equal, so both an empty string and Nothing skip the
                ' filter and the query covers all rows the earlier fragments select.
                If tcClientcode <> String.Empty Then lcsqlstatement = lcsqlstatement & StringResources.ReadString(1802296) & EscapeSqlValue(tcClientcode) & StringResources.ReadString(13870)

            Case 5
                'LD confirmation automate related changes
                lcsqlstatement = StringResources.ReadString(1802377)
                lcsqlstatement += StringResources.ReadString(1802488)
                lcsqlstatement += StringResources.ReadString(1802599)
                lcsqlstatement += StringResources.ReadString(1802710)
                lcsqlstatement += StringResources.ReadString(1802819)
                lcsqlstatement += StringResources.ReadString(1802924)
                lcsqlstatement += StringResources.ReadString(1802995)
                lcsqlstatement += StringResources.ReadString(1803054)
                lcsqlstatement += StringResources.ReadString(1803165)
                lcsqlstatement += StringResources.ReadString(1803242)
            Case 6
                ' Variant 6 uses its own opening fragments, then reuses the same four-fragment
                ' block as variant 3, then adds a trailing fragment.
                lcsqlstatement = StringResources.ReadString(1803382)
                lcsqlstatement += StringResources.ReadString(1803491)
                lcsqlstatement += StringResources.ReadString(1800878)
                lcsqlstatement += StringResources.ReadString(1800935)
                lcsqlstatement += StringResources.ReadString(1801046)
                lcsqlstatement += StringResources.ReadString(1801161)
                lcsqlstatement += StringResources.ReadString(1803594)

            Case 7
                'Customer reactivated - auto email sending
                lcsqlstatement = StringResources.ReadString(1803679)
                lcsqlstatement += StringResources.ReadString(1803766)
                lcsqlstatement += StringResources.ReadString(1803855)
                lcsqlstatement += StringResources.ReadString(1803944)
                lcsqlstatement += StringResources.ReadString(1801161)

        End Select


        ' This step runs only when the flag equals resource 2143; any other value, including the
        ' default "0" unless that resource holds it, returns the plain text. Rnd() gives a Single
        ' from 0 up to but not including 1. Appending it after resource 2146 makes the text differ
        ' from one call to the next.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcsqlstatement = lcsqlstatement & StringResources.ReadString(2146) & RandomNum

            ' The plain statement, including its random suffix, is logged before encryption, so
            ' the log keeps a readable copy next to the encrypted one written after it.
            Logger.WriteLog(LogCategory.Ended, StringResources.ReadString(2151) & lcsqlstatement)

            'duplicate sql check encrypt in detail
            lcsqlstatement = CommonCryptoEngine.EncryptSql(lcsqlstatement, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.Ended, StringResources.ReadString(2217) & lcsqlstatement)
        End If
        ' Returns an empty string for an unmatched selection without the flag. With the flag, only
        ' the random suffix and its separator are encrypted.
        Return lcsqlstatement
    End Function
    ''' <summary>
    ''' Returns the back office terminal query for the variant chosen by tnAngleselection. tcFirm is
    ''' an optional filter in most variants. tccode drives variants 3, 4, 8 and 10, and
    ''' tcExchangecode is used only by variant 2. The flag handling at the end matches the email
    ''' builder.
    ''' </summary>
    Public Function getLDBackofficeTerminal(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccode As String, ByVal tcFirm As String, ByVal tcExchangecode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcsqlstatement As String = String.Empty
        Select Case tnAngleselection

            Case 1
                'Code them to get the list of backoffice terminalcode in db via query.

                lcsqlstatement = StringResources.ReadString(1803989)
                lcsqlstatement += StringResources.ReadString(1804068)

                ' An empty firm leaves out the firm filter, so the list is not limited by firm.
                ' The closing fragment 1804164 is appended either way, after the optional filter.
                If (tcFirm <> "") Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804113) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If

                lcsqlstatement += StringResources.ReadString(1804164)

            Case 2
                'Exchange specific LD back office setting
                lcsqlstatement = StringResources.ReadString(1804211)
                lcsqlstatement += StringResources.ReadString(1804068)
                ' Variant 2 always filters on both firm and exchange code, with no empty check. An
                ' empty value becomes an empty quoted literal rather than a dropped filter.
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804272) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804331) & EscapeSqlValue(tcExchangecode) & StringResources.ReadString(13870)


            Case 3
                lcsqlstatement = StringResources.ReadString(1804378)
                lcsqlstatement += StringResources.ReadString(1804457)
                ' Variants 3 and 10 share their second fragment and the code filter, and differ in
                ' their opening and firm-filter fragments.
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804502) & EscapeSqlValue(tccode) & StringResources.ReadString(13870)

                If tcFirm <> "" Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804555) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If

            Case 4
                'LD enhancement add on
                lcsqlstatement = StringResources.ReadString(1804606)
                lcsqlstatement += StringResources.ReadString(1804812)
                lcsqlstatement += StringResources.ReadString(1804907)
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1805022) & EscapeSqlValue(tccode) & StringResources.ReadString(13870)

                If tcFirm <> "" Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804113) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If

                ' The trailing fragment goes after the optional firm filter, so the filter text
                ' must stay valid whether or not it was added.
                lcsqlstatement += StringResources.ReadString(1805065)

            Case 5
                ' Variants 5 and 6 start from the empty string set at the top of the method and
                ' append with +=, which gives the same result as assigning the first fragment.
                lcsqlstatement += StringResources.ReadString(1805120)
                lcsqlstatement += StringResources.ReadString(1805213)
                lcsqlstatement += StringResources.ReadString(1805310)
                lcsqlstatement += StringResources.ReadString(1805375)

                If tcFirm <> "" Then
                    ' Here the escaped firm is appended with no closing resource after it, unlike
                    ' the other firm filters in this method.
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1805476) & EscapeSqlValue(tcFirm)
                End If

            Case 6
                ' Variant 6 places its optional firm filter between its fixed fragments and a
                ' trailing fragment, like variant 4.
                lcsqlstatement += StringResources.ReadString(1805537)
                lcsqlstatement += StringResources.ReadString(1805646)

                If tcFirm <> "" Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1805703) & EscapeSqlValue(tcFirm)
                End If

                lcsqlstatement += StringResources.ReadString(1805764)

            Case 7
                lcsqlstatement = StringResources.ReadString(1805819)
                lcsqlstatement += StringResources.ReadString(1806033)
                lcsqlstatement += StringResources.ReadString(1806339)
                lcsqlstatement += StringResources.ReadString(1806721)
                lcsqlstatement += StringResources.ReadString(1806814)

                If tcFirm <> "" Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804113) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If

            Case 8
                lcsqlstatement = StringResources.ReadString(1806905)
                lcsqlstatement += StringResources.ReadString(1807117)
                lcsqlstatement += StringResources.ReadString(1807365)
                lcsqlstatement += StringResources.ReadString(1807781)
                ' The code filter sits in the middle of variant 8, with two more fixed fragments
                ' after it and the optional firm filter last.
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1807953) & EscapeSqlValue(tccode) & StringResources.ReadString(13870)
                lcsqlstatement += StringResources.ReadString(1808002)
                lcsqlstatement += StringResources.ReadString(1808097)

                If tcFirm <> "" Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804113) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If

            Case 9
                lcsqlstatement = StringResources.ReadString(1808198)
                lcsqlstatement += StringResources.ReadString(1808344)

                If tcFirm <> "" Then
                    ' Variant 9 uses its own firm-filter fragment, 1808449, instead of the 1804113
                    ' fragment shared by variants 1, 4, 7 and 8.
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1808449) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If

            Case 10
                lcsqlstatement = StringResources.ReadString(1808504)
                lcsqlstatement += StringResources.ReadString(1804457)
                lcsqlstatement = lcsqlstatement & StringResources.ReadString(1804502) & EscapeSqlValue(tccode) & StringResources.ReadString(13870)

                ' Variant 10 repeats variant 3's code filter but uses its own firm fragment,
                ' 1808553.
                If (tcFirm <> "") Then
                    lcsqlstatement = lcsqlstatement & StringResources.ReadString(1808553) & EscapeSqlValue(tcFirm) & StringResources.ReadString(13870)
                End If


        End Select
        ' Uses the same flag check, random suffix, logging and encryption as the email builder,
        ' with the same resources, so both builders produce matching output shapes.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcsqlstatement = lcsqlstatement & StringResources.ReadString(2146) & RandomNum

            Logger.WriteLog(LogCategory.Ended, StringResources.ReadString(2151) & lcsqlstatement)

            'duplicate sql check encrypt in detail
            lcsqlstatement = CommonCryptoEngine.EncryptSql(lcsqlstatement, StringResources.ReadString(2184))

            Logger.WriteLog(LogCategory.Ended, StringResources.ReadString(2217) & lcsqlstatement)
        End If
        Return lcsqlstatement

    End Function

    ''' <summary>
    ''' Makes a value safe to place inside a single-quoted SQL literal by doubling each apostrophe,
    ''' so a value such as A'B becomes A''B. Values that contain no apostrophes come back unchanged.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal tcValue As String) As String
        ' Nothing is returned as is. The callers join the result with &, which treats Nothing as
        ' an empty string.
        If tcValue Is Nothing Then Return tcValue
        Return tcValue.Replace("'", "''")
    End Function


End Class
