' Builds request strings for client lookups by joining fixed StringResources fragments, with the
' fragment set chosen by an integer mode. GetNsdlClientDetails and getfilldnanddisplay both log
' their call through the passed connection, build the string for the selected case, and pass any
' exception to that connection's catchoperation. Client numbers go through NumericClientNumber,
' which rejects non-digit input before it is joined into the text. When gcksinsql matches a
' resource value, both builders append a random suffix, log the plain and encrypted forms, and
' return the encrypted text; each such call overwrites the shared randomnum.
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientMaster

    ''' <summary>
    ''' Returns the assembled string typed as Object, so callers must cast it; the declared type
    ''' does not depend on whether the string was encrypted. tcClientcode is never read; only
    ''' tncommonclientnumber is joined into the text.
    ''' </summary>
    Public Function GetNsdlClientDetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tncommonclientnumber As String, Optional ByVal gcksinsql As String = Nothing) As Object
        Try

            Dim lcStr As String = String.Empty

            ' Logs the method name and the selected mode before any work, so even an unmatched
            ' mode leaves a trace in the connection's log.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & MethodBase.GetCurrentMethod.Name & StringResources.ReadString(235030) & tnAngleselection)
            ' Modes 1 to 6 are handled; any other value matches no case, leaves lcStr empty, and
            ' returns an empty string (or its encrypted form).
            Select Case tnAngleselection
                ' Mode 1 is a single fixed fragment with no client number and no branch filter.
                Case 1
                    lcStr += StringResources.ReadString(323707)
                Case 2
                    ' Mode 2 starts with = rather than +=; because lcStr is still empty here, the
                    ' result is the same either way.
                    lcStr = StringResources.ReadString(332975)
                    lcStr += StringResources.ReadString(332980)
                    lcStr += StringResources.ReadString(333067)
                    lcStr += StringResources.ReadString(333154)
                    lcStr += StringResources.ReadString(333241)
                    lcStr += StringResources.ReadString(333328)
                    lcStr += StringResources.ReadString(333486)
                    lcStr += StringResources.ReadString(333567)
                    lcStr += StringResources.ReadString(333684)
                    lcStr += StringResources.ReadString(333814)
                    lcStr += StringResources.ReadString(333944)
                    lcStr += StringResources.ReadString(334031)
                    lcStr += StringResources.ReadString(334118)
                    lcStr += StringResources.ReadString(334205)
                    lcStr += StringResources.ReadString(334292)
                    lcStr += StringResources.ReadString(334377)
                    lcStr += StringResources.ReadString(334462)
                    lcStr += StringResources.ReadString(334543)
                    lcStr += StringResources.ReadString(334622)
                    lcStr += StringResources.ReadString(334707)
                    lcStr += StringResources.ReadString(334806)
                    lcStr += StringResources.ReadString(334911)
                    lcStr += StringResources.ReadString(335038)
                    lcStr += StringResources.ReadString(335133)
                    lcStr += StringResources.ReadString(186174)
                    lcStr += StringResources.ReadString(335273)
                    lcStr += StringResources.ReadString(211920)
                    lcStr += StringResources.ReadString(335340)
                    lcStr += StringResources.ReadString(335437)
                    lcStr += StringResources.ReadString(212574)
                    lcStr += StringResources.ReadString(335508)
                    lcStr += StringResources.ReadString(335599)
                    lcStr += StringResources.ReadString(335731)
                    lcStr += StringResources.ReadString(335810)
                    ' The client number is validated before it is joined, so for example "00123"
                    ' is appended as is, while "12A" throws and the whole call ends in the Catch
                    ' block.
                    lcStr += StringResources.ReadString(335891) & NumericClientNumber(tncommonclientnumber)
                    ' The branch filter is added only for login type 1 and only in mode 2, and it
                    ' comes after the client-number fragment, so it extends that clause instead of
                    ' replacing it.
                    If loclsconnect.gnlogintype = 1 Then
                        lcStr += loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                    End If
                ' Mode 3 reuses the opening fragment of mode 2 but follows it with a different
                ' set, and it never adds a branch filter.
                Case 3
                    lcStr += StringResources.ReadString(332975)
                    lcStr += StringResources.ReadString(335978)
                    lcStr += StringResources.ReadString(336063)
                    lcStr += StringResources.ReadString(336140)
                    lcStr += StringResources.ReadString(336217)
                    lcStr += StringResources.ReadString(336302)
                    lcStr += StringResources.ReadString(336387)
                    lcStr += StringResources.ReadString(336472)
                    lcStr += StringResources.ReadString(336549)
                    lcStr += StringResources.ReadString(336632)
                    lcStr += StringResources.ReadString(336719)
                    lcStr += StringResources.ReadString(336802)
                    lcStr += StringResources.ReadString(336877)
                    lcStr += StringResources.ReadString(337004)
                    lcStr += StringResources.ReadString(337059)
                    lcStr += StringResources.ReadString(337186)
                    lcStr += StringResources.ReadString(337271)
                    ' As in modes 2, 4 and 5, the client number is the final piece of the mode's
                    ' own text, so only the optional suffix below can follow it.
                    lcStr += StringResources.ReadString(337396) & NumericClientNumber(tncommonclientnumber)
                Case 4
                    lcStr += StringResources.ReadString(337497)
                    lcStr += StringResources.ReadString(337598)
                    lcStr += StringResources.ReadString(337679)
                    lcStr += StringResources.ReadString(337768)
                    lcStr += StringResources.ReadString(337857)
                    lcStr += StringResources.ReadString(337946)
                    lcStr += StringResources.ReadString(338037)
                    lcStr += StringResources.ReadString(338167)
                    lcStr += StringResources.ReadString(338250)
                    lcStr += StringResources.ReadString(338359)
                    lcStr += StringResources.ReadString(338456)
                    lcStr += StringResources.ReadString(338541)
                    lcStr += StringResources.ReadString(338630)
                    lcStr += StringResources.ReadString(338717)
                    lcStr += StringResources.ReadString(338814)
                    lcStr += StringResources.ReadString(338909)
                    lcStr += StringResources.ReadString(338996)
                    lcStr += StringResources.ReadString(339105)
                    lcStr += StringResources.ReadString(339200)
                    lcStr += StringResources.ReadString(339295)
                    lcStr += StringResources.ReadString(339390)
                    lcStr += StringResources.ReadString(339487)
                    lcStr += StringResources.ReadString(339572)
                    lcStr += StringResources.ReadString(339667)
                    lcStr += StringResources.ReadString(339760)
                    lcStr += StringResources.ReadString(339857)
                    lcStr += StringResources.ReadString(339948)
                    lcStr += StringResources.ReadString(340043)
                    lcStr += StringResources.ReadString(340138)
                    lcStr += StringResources.ReadString(340225)
                    lcStr += StringResources.ReadString(340334)
                    lcStr += StringResources.ReadString(340429)
                    lcStr += StringResources.ReadString(340524)
                    lcStr += StringResources.ReadString(340619)
                    lcStr += StringResources.ReadString(340716)
                    lcStr += StringResources.ReadString(340801)
                    lcStr += StringResources.ReadString(340896)
                    lcStr += StringResources.ReadString(340989)
                    lcStr += StringResources.ReadString(341086)
                    lcStr += StringResources.ReadString(341177)
                    lcStr += StringResources.ReadString(341272)
                    lcStr += StringResources.ReadString(341367)
                    lcStr += StringResources.ReadString(341452)
                    lcStr += StringResources.ReadString(341567)
                    lcStr += StringResources.ReadString(341660)
                    lcStr += StringResources.ReadString(341753)
                    lcStr += StringResources.ReadString(341846)
                    lcStr += StringResources.ReadString(341939)
                    lcStr += StringResources.ReadString(342030)
                    lcStr += StringResources.ReadString(342123)
                    lcStr += StringResources.ReadString(342222)
                    lcStr += StringResources.ReadString(342319)
                    lcStr += StringResources.ReadString(342424)
                    lcStr += StringResources.ReadString(342517)
                    lcStr += StringResources.ReadString(342616)
                    lcStr += StringResources.ReadString(342715)
                    lcStr += StringResources.ReadString(342814)
                    lcStr += StringResources.ReadString(342913)
                    lcStr += StringResources.ReadString(343012)
                    lcStr += StringResources.ReadString(343109)
                    lcStr += StringResources.ReadString(343206)
                    lcStr += StringResources.ReadString(343311)
                    lcStr += StringResources.ReadString(343404)
                    lcStr += StringResources.ReadString(343503)
                    lcStr += StringResources.ReadString(343602)
                    lcStr += StringResources.ReadString(343701)
                    lcStr += StringResources.ReadString(343800)
                    lcStr += StringResources.ReadString(343899)
                    lcStr += StringResources.ReadString(343996)
                    lcStr += StringResources.ReadString(344093)
                    lcStr += StringResources.ReadString(344182)
                    lcStr += StringResources.ReadString(344271)
                    lcStr += StringResources.ReadString(344360)
                    lcStr += StringResources.ReadString(344439)
                    lcStr += StringResources.ReadString(344522)
                    lcStr += StringResources.ReadString(344605)
                    lcStr += StringResources.ReadString(344698)
                    lcStr += StringResources.ReadString(344791)
                    lcStr += StringResources.ReadString(344884)
                    lcStr += StringResources.ReadString(344973)
                    lcStr += StringResources.ReadString(345062)
                    lcStr += StringResources.ReadString(345151)
                    lcStr += StringResources.ReadString(345244)
                    lcStr += StringResources.ReadString(345331)
                    lcStr += StringResources.ReadString(345424)
                    lcStr += StringResources.ReadString(345511)
                    lcStr += StringResources.ReadString(345604)
                    lcStr += StringResources.ReadString(345916)
                    lcStr += StringResources.ReadString(346144)
                    lcStr += StringResources.ReadString(346203)
                    lcStr += StringResources.ReadString(346278)
                    lcStr += StringResources.ReadString(346456)
                    lcStr += StringResources.ReadString(346533)
                    ' Mode 4 is the longest fragment chain, and like mode 3 it ends with the
                    ' validated client number and has no login-type filter.
                    lcStr += StringResources.ReadString(346713) & NumericClientNumber(tncommonclientnumber)
                Case 5
                    ' Resetting to "" has no effect here, because lcStr is still empty when a case
                    ' begins.
                    lcStr = ""
                    lcStr += StringResources.ReadString(346818)
                    lcStr += StringResources.ReadString(346913)
                    lcStr += StringResources.ReadString(346980)
                    lcStr += StringResources.ReadString(347059)
                    lcStr += StringResources.ReadString(347138)
                    lcStr += StringResources.ReadString(347482)
                    lcStr += StringResources.ReadString(347614) & NumericClientNumber(tncommonclientnumber)
                Case 6
                    lcStr = ""
                    ' Mode 6, like mode 1, uses a single fragment and needs no client number.
                    lcStr += StringResources.ReadString(347711)
            End Select
            ' With the default gcksinsql of Nothing, the string is compared as text and the plain
            ' string is returned unless it matches the resource value.
            If gcksinsql = StringResources.ReadString(2143) Then

                ' Rnd returns a Single in the range 0 up to but not including 1. That value is
                ' stored in randomnum, which is not a local, so concurrent calls on the same
                ' instance overwrite each other's value.
                randomnum = Rnd()
                ' The random suffix is added before encryption, so two requests for the same mode
                ' and client yield different encrypted strings.
                lcStr = lcStr & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.kLogLevelInfo, StringResources.ReadString(2151) & lcStr)
                ' The encrypted text replaces the plain text, and the two log lines around this
                ' call record the string before and after.
                lcStr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcStr, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.kLogLevelInfo, StringResources.ReadString(2217) & lcStr)
            End If

            ' Reached on success only; the Catch path has no Return.
            Return lcStr

        Catch ex As Exception
            ' If catchoperation returns rather than rethrowing, the function ends without a Return
            ' and the caller receives Nothing.
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Has the same contract as GetNsdlClientDetails but returns String, and only mode 1 is
    ''' defined; every other mode gives an empty string, or its encrypted form when gcksinsql
    ''' matches.
    ''' </summary>
    Public Function getfilldnanddisplay(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcStr As String = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & MethodBase.GetCurrentMethod.Name & StringResources.ReadString(235030) & tnAngleselection)

            ' No client number is taken here, so NumericClientNumber is not involved.
            Select Case tnAngleselection
                Case 1

                    lcStr = ""
                    lcStr += StringResources.ReadString(347853)
                    lcStr += StringResources.ReadString(347985)
                    ' Unlike mode 2 above, the branch filter sits between the fixed fragments, so
                    ' the two fragments that follow must still fit after it whether or not it was
                    ' added.
                    If loclsconnect.gnlogintype = 1 Then
                        lcStr += loclsconnect.Branchfilter(StringResources.ReadString(245798), StringResources.ReadString(245859))
                    End If
                    lcStr += StringResources.ReadString(348044)
                    lcStr += StringResources.ReadString(348073)
            End Select
            ' The same optional suffix-and-encrypt step as in GetNsdlClientDetails, with the same
            ' resource key and the same shared randomnum.
            If gcksinsql = StringResources.ReadString(2143) Then

                randomnum = Rnd()
                lcStr = lcStr & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.kLogLevelInfo, StringResources.ReadString(2151) & lcStr)
                lcStr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcStr, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.kLogLevelInfo, StringResources.ReadString(2217) & lcStr)
            End If
            Return lcStr

        Catch ex As Exception
            ' As above, a handled exception leaves the String function returning Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Guards the only caller-supplied text that is joined into the fragments. It either throws or
    ''' returns its input unchanged.
    ''' </summary>
    Private Function NumericClientNumber(ByVal tcValue As String) As String
        ' Nothing is allowed through and returned as Nothing, which adds nothing when
        ' concatenated, so the client-number fragment ends up with no number after it.
        If tcValue IsNot Nothing Then
            ' Trim is used only for the check, so " 42 " passes and is still returned with its
            ' spaces; an empty or all-space value has no characters to test and also passes.
            For Each lcChar As Char In tcValue.Trim()
                ' This is an ordinal character comparison, so only ASCII 0 to 9 pass; a sign, a
                ' decimal point, inner spaces or digits from other scripts all throw.
                If lcChar < "0"c OrElse lcChar > "9"c Then
                    Throw New ArgumentException("Client number must be numeric.")
                End If
            Next
        End If
        ' The original, untrimmed argument is returned, not the trimmed copy used for validation.
        Return tcValue
    End Function
End Class
