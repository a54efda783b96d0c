' Builds the SQL text that loads a client's details, assembling it from fragments in the string
' resource table according to a numeric selection. The connection object passed in supplies
' logging, the login type, the branch filter clause and error handling, so it must be usable
' before the call. After the chosen fragments are joined, a branch filter may be appended, and the
' whole text may then be suffixed with a random value and encrypted. The random suffix is kept in
' the class-level field randomnum, which other members of this partial class can read after the
' call.
Imports CCMService.Common
Imports Resources
Partial Public Class clsClientMaster


    ''' <summary>
    ''' Returns the finished SQL text. The selection number decides which fragment set is used, the
    ''' client number is appended at the end of sets 2 and 3, and gcksinsql decides whether the
    ''' result is encrypted. If any step throws, the exception goes to catchoperation and the
    ''' function returns Nothing, because the return value is never assigned.
    ''' </summary>
    Public Function BuildClientDetailsSql(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tncommonclientnumber As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim strsql As String = String.Empty
            ' Logs the method name and the selection number on entry, so a trace shows which query
            ' variant was requested.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & CStr(tnAngleselection))
            ' Any selection other than 1, 2 or 3 matches no case, so strsql stays empty and only
            ' the optional branch filter below can be added to it.
            Select Case tnAngleselection
                Case 1
                    ' Selection 1 is a single fixed fragment and does not use the client number.
                    strsql &= StringResources.ReadString(323707)
                Case 2
                    ' Selection 2 concatenates many fragments in a fixed order, so the order of
                    ' these lines is part of the query text and must be kept when editing.
                    strsql = ""
                    strsql &= StringResources.ReadString(323714)
                    strsql &= StringResources.ReadString(323801)
                    strsql &= StringResources.ReadString(323888)
                    strsql &= StringResources.ReadString(323975)
                    strsql &= StringResources.ReadString(324046)
                    strsql &= StringResources.ReadString(324119)
                    strsql &= StringResources.ReadString(324196)
                    strsql &= StringResources.ReadString(324273)
                    strsql &= StringResources.ReadString(324360)
                    strsql &= StringResources.ReadString(324457)
                    strsql &= StringResources.ReadString(324542)
                    strsql &= StringResources.ReadString(324629)
                    strsql &= StringResources.ReadString(324714)
                    strsql &= StringResources.ReadString(324809)
                    strsql &= StringResources.ReadString(324904)
                    strsql &= StringResources.ReadString(324999)
                    strsql &= StringResources.ReadString(325086)
                    strsql &= StringResources.ReadString(325175)
                    strsql &= StringResources.ReadString(325268)
                    strsql &= StringResources.ReadString(325361)
                    strsql &= StringResources.ReadString(325450)
                    strsql &= StringResources.ReadString(325539)
                    strsql &= StringResources.ReadString(325642)
                    strsql &= StringResources.ReadString(325731)
                    strsql &= StringResources.ReadString(325818)
                    strsql &= StringResources.ReadString(325905)
                    strsql &= StringResources.ReadString(325992)
                    strsql &= StringResources.ReadString(326079)
                    strsql &= StringResources.ReadString(326158)
                    strsql &= StringResources.ReadString(326239)
                    strsql &= StringResources.ReadString(326324)
                    strsql &= StringResources.ReadString(326405)
                    strsql &= StringResources.ReadString(326482)
                    strsql &= StringResources.ReadString(326559)
                    strsql &= StringResources.ReadString(326656)
                    strsql &= StringResources.ReadString(326753)
                    strsql &= StringResources.ReadString(326850)
                    strsql &= StringResources.ReadString(326947)
                    strsql &= StringResources.ReadString(327032)
                    strsql &= StringResources.ReadString(327131)
                    strsql &= StringResources.ReadString(327283)
                    strsql &= StringResources.ReadString(327433)
                    strsql &= StringResources.ReadString(327581)
                    strsql &= StringResources.ReadString(327719)
                    strsql &= StringResources.ReadString(327818)
                    strsql &= StringResources.ReadString(328000)
                    strsql &= StringResources.ReadString(328085)
                    strsql &= StringResources.ReadString(328247)
                    strsql &= StringResources.ReadString(328465)
                    strsql &= StringResources.ReadString(328550)
                    strsql &= StringResources.ReadString(328649)
                    strsql &= StringResources.ReadString(328690)
                    strsql &= StringResources.ReadString(328769)
                    ' Fragment 328769 is reused several times between the neighbouring pieces, so
                    ' editing that resource affects every place it is joined.
                    strsql &= StringResources.ReadString(212256)
                    strsql &= StringResources.ReadString(328876)
                    strsql &= StringResources.ReadString(328769)
                    strsql &= StringResources.ReadString(328953)
                    strsql &= StringResources.ReadString(329048)
                    strsql &= StringResources.ReadString(328769)
                    strsql &= StringResources.ReadString(329131)
                    strsql &= StringResources.ReadString(329222)
                    strsql &= StringResources.ReadString(328769)
                    strsql &= StringResources.ReadString(329319)
                    strsql &= StringResources.ReadString(329424)
                    strsql &= StringResources.ReadString(328769)
                    strsql &= StringResources.ReadString(329521)
                    strsql &= StringResources.ReadString(329626)
                    strsql &= StringResources.ReadString(328769)
                    strsql &= StringResources.ReadString(329729)
                    strsql &= StringResources.ReadString(329838)
                    strsql &= StringResources.ReadString(329980)
                    strsql &= StringResources.ReadString(330073)
                    ' The client number is converted by NumericClientNumber and appended directly
                    ' after the closing fragment, which makes it the last value in this variant
                    ' before any filter.
                    strsql = strsql & StringResources.ReadString(330154) & NumericClientNumber(tncommonclientnumber)
                Case 3
                    strsql &= ""
                    ' Selection 3 is a separate fragment list that also ends with the client
                    ' number.
                    strsql &= StringResources.ReadString(330255)
                    strsql &= StringResources.ReadString(330340)
                    strsql &= StringResources.ReadString(330425)
                    strsql &= StringResources.ReadString(330506)
                    strsql &= StringResources.ReadString(330593)
                    strsql &= StringResources.ReadString(330700)
                    strsql &= StringResources.ReadString(330777)
                    strsql &= StringResources.ReadString(330951)
                    strsql &= StringResources.ReadString(331040)
                    strsql &= StringResources.ReadString(331125)
                    strsql &= StringResources.ReadString(331218)
                    strsql &= StringResources.ReadString(331315)
                    strsql &= StringResources.ReadString(331426)
                    strsql &= StringResources.ReadString(331572)
                    strsql &= StringResources.ReadString(331639)
                    strsql &= StringResources.ReadString(331724)
                    strsql &= StringResources.ReadString(331847)
                    strsql &= StringResources.ReadString(331902)
                    strsql &= StringResources.ReadString(332040)
                    strsql &= StringResources.ReadString(332178)
                    strsql &= StringResources.ReadString(332332)
                    strsql &= StringResources.ReadString(332468)
                    strsql &= StringResources.ReadString(332650)
                    strsql &= StringResources.ReadString(332759)
                    strsql = strsql & StringResources.ReadString(332874) & NumericClientNumber(tncommonclientnumber)
            End Select
            ' Only login type 1 gets the branch filter, and it is added after every selection,
            ' including an unmatched one.
            If loclsconnect.gnlogintype = 1 Then
                strsql &= loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
            End If
            ' When gcksinsql is omitted it is Nothing, and the salting and encryption below run
            ' only if it matches resource string 2143.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' Rnd returns a Single from 0 up to but not including 1. It is stored in the
                ' shared field and appended so that the text sent to encryption differs from call
                ' to call.
                randomnum = CStr(Rnd())
                strsql = strsql & StringResources.ReadString(2146) & randomnum
                ' The plain SQL, including the random suffix, is logged before encryption.
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & strsql)
                ' The SQL is replaced by its encrypted form, using key resource 2184, so callers
                ' then receive ciphertext rather than readable SQL.
                strsql = CommonCryptoEngine.EncryptSql(strsql, StringResources.ReadString(2184))
                ' A second log entry records the encrypted text, so the two entries can be matched
                ' when tracing a call.
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & strsql)
            End If
            BuildClientDetailsSql = strsql
        Catch ex As Exception
            ' The exception is handed to the connection's handler instead of being rethrown, so
            ' callers must be ready for a Nothing result.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
