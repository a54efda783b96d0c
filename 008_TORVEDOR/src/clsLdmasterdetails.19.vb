' Builds command strings for narration and slip book lookups by joining resource strings from
' ReadString, chosen by a numeric selection. Caller-supplied values are appended with single
' quotes doubled, and book numbers are appended after Long.Parse. Each function ends with the same
' optional step: when gcksinsql matches ReadString(2143), a random value is appended, the command
' is logged, encrypted with EncryptSql and logged again. Each function returns the built text and
' runs nothing itself.
Imports Resources.StringResources

Imports CCMService.Common


Partial Public Class clsLdmasterdetails



    ''' <summary>
    ''' The result depends only on tnAngleselection and tcNarrationcode until the optional
    ''' encryption step at the end.
    ''' </summary>
    Public Function getLdNarrationmaster(loclsconnect As clsconnection, tnAngleselection As Int32, tcNarrationcode As String, tcFirm As String, Optional gcksinsql As String = "0") As String
        Dim lccommand As String = String.Empty
        ' Case 3 and any unmatched selection leave lccommand empty, so only the suffix step can
        ' add text.
        Select Case tnAngleselection

            Case 1 'only the main values without any condition
                lccommand = ReadString(1967410)
                lccommand = lccommand & ReadString(1967554)
                lccommand = lccommand & ReadString(1967629)
                lccommand = lccommand & ReadString(1967765)

            Case 2 'only the main values without any condition
                lccommand = lccommand & ReadString(1967852)
                lccommand = lccommand & ReadString(1967965)
                lccommand = lccommand & ReadString(1968070)
                lccommand = lccommand & ReadString(1968173)
                lccommand = lccommand & ReadString(1968276)
                lccommand = lccommand & ReadString(1968379)
                lccommand = lccommand & ReadString(1968482)
                lccommand = lccommand & ReadString(1968579)
                lccommand = lccommand & ReadString(1802087)
                lccommand = lccommand & ReadString(1968648)

                ' A blank or whitespace-only code adds no filter. Otherwise quotes are doubled, so
                ' "A'B" is appended as "A''B" between the two resource fragments.
                If Not tcNarrationcode.Trim = String.Empty Then
                    lccommand = lccommand & ReadString(1968786) & tcNarrationcode.Replace("'", "''") & ReadString(751)
                End If


            Case 3

        End Select

        ' With the default "0", the plain command is returned. On a match, a fresh Rnd() value is
        ' appended before encryption, so identical inputs give different text on each call.
        If gcksinsql = ReadString(2143) Then
            RandomNum = Rnd()
            lccommand = lccommand & ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.ShowOpcodes, ReadString(2151) & lccommand)
            lccommand = CommonCryptoEngine.EncryptSql(lccommand, ReadString(2184))
            Logger.WriteLog(LogCategory.ShowOpcodes, ReadString(2217) & lccommand)
        End If

        Return lccommand

    End Function


    ''' <summary>
    ''' Six selections each build a different command. Cases 3 and 5 start new text, and case 2
    ''' appends to the empty initial string.
    ''' </summary>
    Public Function getldNbfcPoaslipbook(loclsconnect As clsconnection, tnAngleselection As Int32, tcClientcode As String, tnBookno As String, tcFirm As String, Optional gcksinsql As String = "0") As String

        Dim lccommand As String = String.Empty
        Select Case tnAngleselection

            Case 1
                lccommand = ReadString(1968835)
                lccommand = lccommand & ReadString(1968946)
                lccommand = lccommand & ReadString(1969057)
                lccommand = lccommand & ReadString(1969168)
                lccommand = lccommand & ReadString(1969251)
                lccommand = lccommand & ReadString(1969362)
                lccommand = lccommand & ReadString(1969487)
                lccommand = lccommand & ReadString(1969604)
                lccommand = lccommand & ReadString(1969736)
                lccommand = lccommand & ReadString(1969807)
                lccommand = lccommand & ReadString(1969864)
                lccommand = lccommand & ReadString(1969977)
                lccommand = lccommand & ReadString(1970094)

                ' tnBookno is only read when a client code is given. It must then hold a whole
                ' number, or Long.Parse throws.
                If Not tcClientcode.Trim = String.Empty Then
                    lccommand = lccommand & ReadString(1970217) & tcClientcode.Replace("'", "''") & ReadString(751)
                    ' Trim then parse normalises the number, so " 0042 " is appended as "42".
                    lccommand = lccommand & ReadString(1970302) & Long.Parse(tnBookno.Trim).ToString()
                End If
                ' Only this branch tests tcFirm for Nothing. Case 2 and cases 3 and 6 call methods
                ' on it directly, so it must be non-null there.
                If IsNothing(tcFirm) = False AndAlso Not tcFirm.Trim = String.Empty Then
                    lccommand = lccommand & ReadString(1970385) & tcFirm.Replace("'", "''") & ReadString(13870)
                End If


            Case 2
                lccommand = lccommand & ReadString(1970464)
                lccommand = lccommand & ReadString(1970543)
                ' Firm and client code are appended with no blank checks, so an empty value still
                ' yields a filter on an empty literal.
                lccommand = lccommand & ReadString(1970606) & tcFirm.Replace("'", "''") & ReadString(751)
                lccommand = lccommand & ReadString(1970659) & tcClientcode.Replace("'", "''") & ReadString(13870)

            Case 3
                lccommand = ReadString(1970708)
                lccommand = lccommand & ReadString(1970789)
                lccommand = lccommand & ReadString(1970856)
                lccommand = lccommand & ReadString(1970923)
                ' A blank book number skips this filter. Any other value must parse as a Long.
                If Not tnBookno.Trim = String.Empty Then
                    lccommand = lccommand & ReadString(1971002) & Long.Parse(tnBookno.Trim).ToString()
                End If
                If Not tcFirm.Trim = String.Empty Then
                    lccommand = lccommand & ReadString(1971089) & tcFirm.Replace("'", "''") & ReadString(384601) ' while entrying data,it agains edit the client code and pre-lien was selected the bookno is required despite of firm
                End If

            Case 4
                lccommand = ReadString(1845797)
                lccommand = lccommand & ReadString(1971172)
                lccommand = lccommand & ReadString(1971243) & tcClientcode.Replace("'", "''") & ReadString(751)
                ' Both client code and book number are required here. A blank or non-numeric
                ' tnBookno makes Long.Parse throw.
                lccommand = lccommand & ReadString(1971326) & Long.Parse(tnBookno.Trim).ToString()

            Case 5
                ' Uses a single fixed string that ignores every parameter.
                lccommand = ReadString(1971403)

            Case 6
                lccommand = ReadString(1971585)
                lccommand = lccommand & ReadString(1971670)
                lccommand = lccommand & ReadString(1971733)
                lccommand = lccommand & ReadString(1971810)
                lccommand = lccommand & ReadString(1971927)
                ' The firm is the only caller value in this command and closes with a different
                ' resource fragment than the other cases.
                lccommand = lccommand & ReadString(1971992) & tcFirm.Replace("'", "''") & ReadString(20273)



        End Select

        ' The same suffix, logging and encryption sequence as in getLdNarrationmaster.
        If gcksinsql = ReadString(2143) Then
            RandomNum = Rnd()
            lccommand = lccommand & ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.ShowOpcodes, ReadString(2151) & lccommand)
            lccommand = CommonCryptoEngine.EncryptSql(lccommand, ReadString(2184))
            Logger.WriteLog(LogCategory.ShowOpcodes, ReadString(2217) & lccommand)
        End If

        Return lccommand

    End Function


End Class
