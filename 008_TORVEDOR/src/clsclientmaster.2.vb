' Builds the SQL text that loads a client's basic details for one angle of the client master
' screen, assembling it from numbered string resources and appending filters for client number,
' client code and branch. The caller supplies a clsConnection, which this code uses for logging,
' the login type, the branch filter text and exception handling. Angle 2 produces two
' near-identical query blocks joined by one fragment, each with its own copy of the filters, and
' angle 3 produces a single query. When gcksinsql matches a resource value, the finished text has
' a random suffix added and is encrypted with CommonCryptoEngine before it is returned, so callers
' get either plain SQL or ciphertext.
Option Explicit On

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports TORVEDOR.clsMultiFormattype
Imports TORVEDOR.clsconnection
Imports System.Security.Cryptography
Imports CCMService.Common
Imports Resources


Partial Public Class clsClientMaster


    ''' <summary>
    ''' This is used to get the client basic details
    ''' </summary>
    ''' <param name="loclsconnect"></param>
    ''' <param name="tnAngleselection">Client Master Screen Angle</param>
    ''' <param name="tcClientcode">ClientCode of the Client</param>
    ''' <param name="tncommonclientnumber">Client Number </param>
    ''' <returns>SQL statement</returns>
    Public Function getclientbasicdetails(ByVal loclsconnect As clsConnection,
                                          ByVal tnAngleselection As Integer,
                                          ByVal tcClientcode As String,
                                          ByVal tncommonclientnumber As String,
                                          Optional ByVal gcksinsql As String = Nothing) As String

        Try
            ' Starts empty, so for angle 1 or any angle other than 2 or 3 no query text is built
            ' and the result is empty unless the encryption step below adds to it.
            Dim lcsql As String = String.Empty
            ' Writes an entry log line with the running method's name and the requested angle, so
            ' each call's angle can be traced in the log.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)


            ' Only 2 and 3 add any text; an unmatched value falls through the Select with no Case
            ' Else.
            Select Case tnAngleselection

                ' Deliberately empty: angle 1 leaves lcsql unchanged.
                Case Is = 1

                Case Is = 2

                    lcsql = ""

                    ' The fragments must stay in this exact order, because each appended resource
                    ' string continues the previous one to form a single statement.
                    lcsql += StringResources.ReadString(240700)
                    lcsql += StringResources.ReadString(240789)
                    lcsql += StringResources.ReadString(240862)
                    lcsql += StringResources.ReadString(240935)
                    lcsql += StringResources.ReadString(241020)
                    lcsql += StringResources.ReadString(241105)
                    lcsql += StringResources.ReadString(241182)
                    lcsql += StringResources.ReadString(241326)
                    lcsql += StringResources.ReadString(241431)
                    lcsql += StringResources.ReadString(241494)
                    lcsql += StringResources.ReadString(241105)
                    lcsql += StringResources.ReadString(241567)
                    lcsql += StringResources.ReadString(241658)
                    lcsql += StringResources.ReadString(241703)
                    lcsql += StringResources.ReadString(241758)
                    lcsql += StringResources.ReadString(241803)
                    lcsql += StringResources.ReadString(241862)
                    lcsql += StringResources.ReadString(241907)
                    lcsql += StringResources.ReadString(241960)
                    lcsql += StringResources.ReadString(242005)
                    lcsql += StringResources.ReadString(242066)
                    lcsql += StringResources.ReadString(242111)
                    lcsql += StringResources.ReadString(242176)
                    lcsql += StringResources.ReadString(242221)
                    lcsql += StringResources.ReadString(242312)
                    lcsql += StringResources.ReadString(242421)
                    lcsql += StringResources.ReadString(242532)
                    lcsql += StringResources.ReadString(242659)
                    lcsql += StringResources.ReadString(242786)
                    lcsql += StringResources.ReadString(242855)
                    lcsql += StringResources.ReadString(242938)
                    lcsql += StringResources.ReadString(243035)
                    lcsql += StringResources.ReadString(243191)
                    lcsql += StringResources.ReadString(243337)
                    lcsql += StringResources.ReadString(243384)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(243538)
                    lcsql += StringResources.ReadString(243631)
                    lcsql += StringResources.ReadString(243698)
                    lcsql += StringResources.ReadString(243838)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(243917)
                    lcsql += StringResources.ReadString(244014)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(244097)
                    lcsql += StringResources.ReadString(244198)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(244281)
                    lcsql += StringResources.ReadString(244382)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(244457)
                    lcsql += StringResources.ReadString(244550)
                    lcsql += StringResources.ReadString(244609)
                    lcsql += StringResources.ReadString(244704)
                    lcsql += StringResources.ReadString(244791)
                    lcsql += StringResources.ReadString(244872)
                    lcsql += StringResources.ReadString(244943)
                    lcsql += StringResources.ReadString(245103)
                    lcsql += StringResources.ReadString(245257)
                    lcsql += StringResources.ReadString(245413)
                    lcsql += StringResources.ReadString(245555)
                    ' A client number that converts to 0 adds no number filter, so for example "0"
                    ' or "0.00" leaves the query unrestricted by number. A value that CDbl cannot
                    ' convert raises an exception, which the Catch below handles.
                    If Not CDbl(tncommonclientnumber) = 0 Then lcsql += StringResources.ReadString(245646) & tncommonclientnumber
                    ' Blank or whitespace-only codes add no filter. Each single quote is doubled
                    ' so the code stays inside the quoted literal, for example AB'C becomes AB''C,
                    ' and resource 751 closes the literal.
                    If tcClientcode.Trim <> String.Empty Then lcsql += StringResources.ReadString(245729) & tcClientcode.Replace("'", "''") & StringResources.ReadString(751)
                    ' When login type is 1, the connection's Branchfilter supplies extra
                    ' restriction text built from the two resource arguments; other login types
                    ' get no branch restriction.
                    If loclsconnect.gnlogintype = 1 Then
                        lcsql += loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                    End If
                    ' Joins the first block to a second one that is appended after it.
                    lcsql += StringResources.ReadString(245894)
                    ' This second block reuses most of the first block's fragment IDs. It differs
                    ' in a few places, such as 246003 in place of 242312 and a shorter tail ending
                    ' in 246060, so a change to a shared fragment affects both blocks.
                    lcsql += StringResources.ReadString(240789)
                    lcsql += StringResources.ReadString(240862)
                    lcsql += StringResources.ReadString(240935)
                    lcsql += StringResources.ReadString(241020)
                    lcsql += StringResources.ReadString(241105)
                    lcsql += StringResources.ReadString(241182)
                    lcsql += StringResources.ReadString(241326)
                    lcsql += StringResources.ReadString(241431)
                    lcsql += StringResources.ReadString(241494)
                    lcsql += StringResources.ReadString(241105)
                    lcsql += StringResources.ReadString(241567)
                    lcsql += StringResources.ReadString(241658)
                    lcsql += StringResources.ReadString(241703)
                    lcsql += StringResources.ReadString(241758)
                    lcsql += StringResources.ReadString(241803)
                    lcsql += StringResources.ReadString(241862)
                    lcsql += StringResources.ReadString(241907)
                    lcsql += StringResources.ReadString(241960)
                    lcsql += StringResources.ReadString(242005)
                    lcsql += StringResources.ReadString(242066)
                    lcsql += StringResources.ReadString(242111)
                    lcsql += StringResources.ReadString(242176)
                    lcsql += StringResources.ReadString(242221)
                    lcsql += StringResources.ReadString(246003)
                    lcsql += StringResources.ReadString(242421)
                    lcsql += StringResources.ReadString(242532)
                    lcsql += StringResources.ReadString(242659)
                    lcsql += StringResources.ReadString(242786)
                    lcsql += StringResources.ReadString(242855)
                    lcsql += StringResources.ReadString(242938)
                    lcsql += StringResources.ReadString(243035)
                    lcsql += StringResources.ReadString(243191)
                    lcsql += StringResources.ReadString(243337)
                    lcsql += StringResources.ReadString(243384)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(243538)
                    lcsql += StringResources.ReadString(243631)
                    lcsql += StringResources.ReadString(243698)
                    lcsql += StringResources.ReadString(243838)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(243917)
                    lcsql += StringResources.ReadString(244014)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(244097)
                    lcsql += StringResources.ReadString(244198)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(244281)
                    lcsql += StringResources.ReadString(244382)
                    lcsql += StringResources.ReadString(243447)
                    lcsql += StringResources.ReadString(244457)
                    lcsql += StringResources.ReadString(244943)
                    lcsql += StringResources.ReadString(245103)
                    lcsql += StringResources.ReadString(245257)
                    lcsql += StringResources.ReadString(245413)
                    lcsql += StringResources.ReadString(246060)
                    ' The same three filters are applied again so the second block is restricted
                    ' exactly like the first; a change to one set of filters has to be copied to
                    ' the other or the two blocks will select different clients.
                    If Not CDbl(tncommonclientnumber) = 0 Then lcsql += StringResources.ReadString(245646) & tncommonclientnumber
                    If tcClientcode.Trim <> String.Empty Then lcsql += StringResources.ReadString(245729) & tcClientcode.Replace("'", "''") & StringResources.ReadString(751)
                    ' Unlike the first block, this branch filter ends the angle-2 text with no
                    ' closing fragment after it.
                    If loclsconnect.gnlogintype = 1 Then lcsql += loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))


                Case Is = 3

                    ' Angle 3 builds a separate single statement and applies no client number or
                    ' client code filters, only the optional branch filter.
                    lcsql += StringResources.ReadString(246147)
                    lcsql += StringResources.ReadString(246242)
                    lcsql += StringResources.ReadString(246353)
                    lcsql += StringResources.ReadString(246450)
                    lcsql += StringResources.ReadString(246563)
                    lcsql += StringResources.ReadString(246630)
                    lcsql += StringResources.ReadString(246707)
                    lcsql += StringResources.ReadString(246774)
                    lcsql += StringResources.ReadString(246855)
                    lcsql += StringResources.ReadString(246922)
                    lcsql += StringResources.ReadString(246997)
                    lcsql += StringResources.ReadString(247064)
                    lcsql += StringResources.ReadString(247147)
                    lcsql += StringResources.ReadString(247272)
                    lcsql += StringResources.ReadString(247381)
                    lcsql += StringResources.ReadString(247482)
                    lcsql += StringResources.ReadString(247581)
                    lcsql += StringResources.ReadString(247717)
                    lcsql += StringResources.ReadString(247851)
                    lcsql += StringResources.ReadString(247904)
                    lcsql += StringResources.ReadString(247967)
                    lcsql += StringResources.ReadString(248030)
                    lcsql += StringResources.ReadString(248097)
                    lcsql += StringResources.ReadString(248162)
                    lcsql += StringResources.ReadString(248257)
                    lcsql += StringResources.ReadString(248364)
                    lcsql += StringResources.ReadString(248459)
                    lcsql += StringResources.ReadString(248364)
                    lcsql += StringResources.ReadString(248570)
                    lcsql += StringResources.ReadString(248681)
                    ' For angle 3 the branch filter is placed before the closing fragment 248825,
                    ' so that fragment must remain last.
                    If loclsconnect.gnlogintype = 1 Then lcsql += loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                    lcsql += StringResources.ReadString(248825)

            End Select


            ' Runs only when the optional gcksinsql argument equals resource 2143; otherwise the
            ' plain text is returned as built.
            If gcksinsql = StringResources.ReadString(2143) Then


                ' Rnd returns a Single in the range 0 up to but not including 1, so repeated calls
                ' give different suffixes for the same query.
                randomnum = Rnd()


                ' Appends resource 2146 and the random value, so identical queries produce
                ' different text before encryption.
                lcsql = lcsql + StringResources.ReadString(2146) + randomnum


                ' Logs the plain text, including the random suffix, under the Transaction category
                ' before it is encrypted.
                Logger.WriteLog(LogCategory.Transaction, StringResources.ReadString(2151) & lcsql)

                ' Encrypts the whole statement with CommonCryptoEngine.EncryptSql using resource
                ' 2184 as the second argument; from here on lcsql holds the encrypted form that
                ' the caller receives.
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))

                ' Logs the encrypted result so it can be matched against the plain-text line
                ' logged just before it.
                Logger.WriteLog(LogCategory.Transaction, StringResources.ReadString(2217) & lcsql)

            End If

            ' Returns plain SQL, encrypted SQL, or the empty string, depending on the angle and on
            ' gcksinsql.
            Return lcsql
        Catch objException As Exception
            ' Passes any exception, including a failed CDbl conversion or a failure inside the
            ' string resource, Branchfilter or encryption calls, to the connection's
            ' catchoperation. Because nothing is returned after the Catch, the function then
            ' returns Nothing.
            loclsconnect.catchoperation(objException)
        End Try
    End Function

End Class
