' Builds SQL text strings for several lookups; each method picks a query with the integer selector
' tnAngleselection and assembles it from numbered string resources plus caller values whose
' apostrophes are doubled. Every method follows the same path: log the method name and selector,
' build the text in a Select Case, then, when gcKSINSQL equals a flag resource, append a random
' suffix and encrypt the text. None of them runs the SQL; the caller gets the string, or Nothing
' when an exception was handed to loclsconnect.catchoperation. All of them write the class-level
' RandomNum field, so each encrypted call overwrites the value left by the previous one.
Imports System
Imports System.String
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Reflection
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother
    ''' <summary>
    ''' Selectors 1 and 3 ignore tcCompanyname; selector 2 joins eleven resource fragments and ends
    ''' with a quoted filter on the name. Any other selector leaves the text empty, and that empty
    ''' text is still returned, or suffixed and encrypted when the flag matches.
    ''' </summary>
    Function getCompanymaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                             ByVal tcCompanyname As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            ' Starts empty so that an unmatched selector yields an empty string instead of
            ' Nothing.
            Dim lcSQLText As String = String.Empty
            'Write log
            loclsconnect.WriteLog(StringResources.ReadString(235011) & Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            ' The log call above records the method name from reflection plus the selector, so a
            ' bad query can be traced back to the branch that built it.
            Select Case tnAngleselection
                Case 1
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2386400)
                    lcSQLText = lcSQLText & StringResources.ReadString(2386503)
                Case 2
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2386645)
                    lcSQLText = lcSQLText & StringResources.ReadString(2386831)
                    lcSQLText = lcSQLText & StringResources.ReadString(2386983)
                    lcSQLText = lcSQLText & StringResources.ReadString(2387181)
                    lcSQLText = lcSQLText & StringResources.ReadString(2387371)
                    lcSQLText = lcSQLText & StringResources.ReadString(2387519)
                    lcSQLText = lcSQLText & StringResources.ReadString(2387697)
                    lcSQLText = lcSQLText & StringResources.ReadString(2387875)
                    lcSQLText = lcSQLText & StringResources.ReadString(2388017)
                    lcSQLText = lcSQLText & StringResources.ReadString(2388251)
                    ' Doubling each apostrophe keeps the value inside its quoted literal; for
                    ' example, O'Neil becomes O''Neil before resource 751 closes the text.
                    lcSQLText = lcSQLText & StringResources.ReadString(2388457) & Strings.Replace(tcCompanyname, "'", "''") & StringResources.ReadString(751)
                Case 3
                    lcSQLText = StringResources.ReadString(2388544)
            End Select
            ' With gcKSINSQL omitted, the caller gets the plain text; only a value equal to
            ' resource 2143 switches on the suffix-and-encrypt step.
            If gcKSINSQL = StringResources.ReadString(2143) Then
                ' Rnd returns a Single of at least 0 and below 1, and CStr turns it into text; it
                ' is stored in the shared RandomNum field rather than a local variable.
                RandomNum = CStr(Rnd())
                ' The suffix is added before encryption, so the random number ends up inside the
                ' encrypted text.
                lcSQLText = lcSQLText & StringResources.ReadString(2146) & RandomNum
                ' The text is logged once in plain form here and once in encrypted form after
                ' EncryptSql, so both forms can be matched in the log.
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcSQLText)
                ' EncryptSql replaces the SQL text with its output; the second argument is read
                ' from resource 2184.
                lcSQLText = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLText, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcSQLText)
            End If
            ' The function result is assigned only here, so an exception anywhere above leaves it
            ' Nothing.
            getCompanymaster = lcSQLText
        Catch lopl As Exception
            ' The exception is passed to the connection object and not rethrown, so callers must
            ' expect Nothing as the result.
            loclsconnect.catchoperation(lopl)
        End Try
    End Function
    ''' <summary>
    ''' Only selector 1 builds text: three fixed fragments, plus a quoted courier-code filter when
    ''' the code is not blank. Every other selector returns an empty string, or that string suffixed
    ''' and encrypted.
    ''' </summary>
    Function getCourierMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                            ByVal tcCouriercode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim lcSQLText As String = String.Empty
            'Write log
            loclsconnect.WriteLog(StringResources.ReadString(235011) & Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2389494)
                    lcSQLText = lcSQLText & StringResources.ReadString(2389597)
                    lcSQLText = lcSQLText & StringResources.ReadString(2379850)
                    ' A code of only spaces trims to empty and adds no filter, so the query covers
                    ' every courier. A Nothing code makes Trim throw, and the catch below then
                    ' returns Nothing.
                    If tcCouriercode.Trim <> String.Empty Then
                        lcSQLText = lcSQLText & StringResources.ReadString(2379917) & Strings.Replace(tcCouriercode, "'", "''") & StringResources.ReadString(751)
                    End If
            End Select
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = CStr(Rnd())
                lcSQLText = lcSQLText & StringResources.ReadString(2146) & RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcSQLText)
                lcSQLText = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLText, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcSQLText)
            End If
            getCourierMaster = lcSQLText
        Catch lopl As Exception
            loclsconnect.catchoperation(lopl)
        End Try
    End Function
    ''' <summary>
    ''' tcUserName, tcCompanyinfo and tcProgramselected are used only by selectors 2 and 3; selector
    ''' 1 returns one fixed resource string.
    ''' </summary>
    Function getDisplaySetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                            ByVal tcUserName As String, ByVal tcCompanyinfo As String, ByVal tcProgramselected As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim lcSQLText As String = String.Empty
            'Write log
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1
                    lcSQLText = StringResources.ReadString(2389684)
                Case 2
                    ' Although this case has no explicit reset, lcSQLText was just set to
                    ' String.Empty, so the text starts clean here too.
                    lcSQLText = lcSQLText & StringResources.ReadString(2390130)
                    lcSQLText = lcSQLText & StringResources.ReadString(2390253)
                    lcSQLText = lcSQLText & StringResources.ReadString(2390352)
                    lcSQLText = lcSQLText & StringResources.ReadString(2390391) & Strings.Replace(tcProgramselected, "'", "''") & StringResources.ReadString(13870)
                    lcSQLText = lcSQLText & StringResources.ReadString(2390482) & Strings.Replace(tcUserName, "'", "''") & StringResources.ReadString(13870)
                    ' Resource 20273 closes the company filter, unlike the 13870 terminators on
                    ' the two lines before it.
                    lcSQLText = lcSQLText & StringResources.ReadString(2390547) & Strings.Replace(tcCompanyinfo, "'", "''") & StringResources.ReadString(20273)
                    ' This adds an extra clause chosen by the program value; a program matching
                    ' none of the three resources gets no extra clause and keeps only the three
                    ' filters above.
                    Select Case tcProgramselected
                        Case StringResources.ReadString(2390604)
                            lcSQLText = lcSQLText & StringResources.ReadString(2390609)
                        Case StringResources.ReadString(1645805)
                            lcSQLText = lcSQLText & StringResources.ReadString(2390718)
                        Case StringResources.ReadString(2203302)
                            lcSQLText = lcSQLText & StringResources.ReadString(2390829)
                    End Select

                Case 3
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2390940)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391067)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391201)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391308)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391425)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391540)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391674)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391789)
                    lcSQLText = lcSQLText & StringResources.ReadString(2391910)
                    lcSQLText = lcSQLText & StringResources.ReadString(2392017)
                    ' Program and user are placed in one line with two resource separators; the
                    ' company filter on the next line reuses the same fragments as selector 2.
                    lcSQLText = lcSQLText & StringResources.ReadString(2392078) & Strings.Replace(tcProgramselected, "'", "''") & StringResources.ReadString(2392157) & Strings.Replace(tcUserName, "'", "''") & StringResources.ReadString(253554)
                    lcSQLText = lcSQLText & StringResources.ReadString(2390547) & Strings.Replace(tcCompanyinfo, "'", "''") & StringResources.ReadString(20273)
                    ' A closing fragment appended after all filters, so any new condition for
                    ' selector 3 must be inserted before this line.
                    lcSQLText = lcSQLText & StringResources.ReadString(2392218)
            End Select
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = CStr(Rnd())
                lcSQLText = lcSQLText & StringResources.ReadString(2146) & RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcSQLText)
                lcSQLText = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLText, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcSQLText)
            End If
            getDisplaySetting = lcSQLText
        Catch lopl As Exception
            loclsconnect.catchoperation(lopl)
        End Try
    End Function

    ''' <summary>
    ''' Selector 1 filters by domain name only when the name is not blank. Selectors 2 and 3 always
    ''' embed the name after the same prefix, resource 53021, but differ in the middle fragment and
    ''' the terminator.
    ''' </summary>
    Function getDomainName(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDomainname As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim lcSQLText As String = String.Empty
            'Write log
            loclsconnect.WriteLog(StringResources.ReadString(235011) & Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2392410)
                    ' A blank name leaves the selector 1 query unfiltered; a Nothing name throws
                    ' in Trim, and the method returns Nothing.
                    If tcDomainname.Trim <> String.Empty Then
                        lcSQLText = lcSQLText & StringResources.ReadString(2392531) & Strings.Replace(tcDomainname, "'", "''") & StringResources.ReadString(751)
                    End If
                Case 2
                    lcSQLText = StringResources.ReadString(53021)
                    ' Resource 1826257 closes this clause instead of 751, so the quoted name is
                    ' followed by different text than in selectors 1 and 3.
                    lcSQLText = lcSQLText & StringResources.ReadString(2392576) & Strings.Replace(tcDomainname, "'", "''") & StringResources.ReadString(1826257)
                Case 3
                    lcSQLText = StringResources.ReadString(53021)
                    lcSQLText = lcSQLText & StringResources.ReadString(2392669) & Strings.Replace(tcDomainname, "'", "''") & StringResources.ReadString(751)
            End Select
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = CStr(Rnd())
                lcSQLText = lcSQLText & StringResources.ReadString(2146) & RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcSQLText)
                lcSQLText = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLText, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcSQLText)
            End If
            getDomainName = lcSQLText
        Catch lopl As Exception
            loclsconnect.catchoperation(lopl)
        End Try
    End Function

    ''' <summary>
    ''' Selector 1 is fixed text. Selector 2 joins eight fragments and then adds optional filters
    ''' for introducer code and PAN.
    ''' </summary>
    Function getIntroducerInfo(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                             ByVal tcIntroducerCode As String, ByVal tcIntroducerPan As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Try
            Dim lcSQLText As String = String.Empty
            'Write log
            loclsconnect.WriteLog(StringResources.ReadString(235011) & Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2392758)
                    lcSQLText = lcSQLText & StringResources.ReadString(2392883)
                    lcSQLText = lcSQLText & StringResources.ReadString(2393073)
                Case 2
                    lcSQLText = ""
                    lcSQLText = lcSQLText & StringResources.ReadString(2393160)
                    lcSQLText = lcSQLText & StringResources.ReadString(2393388)
                    lcSQLText = lcSQLText & StringResources.ReadString(2393554)
                    lcSQLText = lcSQLText & StringResources.ReadString(2393714)
                    lcSQLText = lcSQLText & StringResources.ReadString(2393910)
                    lcSQLText = lcSQLText & StringResources.ReadString(2394108)
                    lcSQLText = lcSQLText & StringResources.ReadString(2394282)
                    lcSQLText = lcSQLText & StringResources.ReadString(2394470)
                    ' A blank code adds no code filter here, but a non-blank PAN below still uses
                    ' the code value.
                    If tcIntroducerCode.Trim <> String.Empty Then
                        lcSQLText = lcSQLText & StringResources.ReadString(2394551) & Strings.Replace(tcIntroducerCode, "'", "''") & StringResources.ReadString(13870)
                    End If
                    If tcIntroducerPan.Trim <> String.Empty Then
                        ' A non-blank PAN adds two clauses: one with the PAN and one with
                        ' tcIntroducerCode, each closed by resource 13870. With code ABC and PAN
                        ' P1, the code appears in both the earlier filter and this second clause.
                        lcSQLText = lcSQLText & StringResources.ReadString(2394640) & Strings.Replace(tcIntroducerPan, "'", "''") & StringResources.ReadString(13870)
                        lcSQLText = lcSQLText & StringResources.ReadString(2394717) & Strings.Replace(tcIntroducerCode, "'", "''") & StringResources.ReadString(13870)
                    End If
            End Select
            If gcKSINSQL = StringResources.ReadString(2143) Then
                RandomNum = CStr(Rnd())
                lcSQLText = lcSQLText & StringResources.ReadString(2146) & RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2151) & lcSQLText)
                lcSQLText = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQLText, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(LogCategory.OTHER, StringResources.ReadString(2217) & lcSQLText)
            End If
            ' As in the other methods, this is the only assignment of the result, so a Trim on a
            ' Nothing code or PAN leaves it Nothing.
            getIntroducerInfo = lcSQLText
        Catch lopl As Exception
            loclsconnect.catchoperation(lopl)
        End Try
    End Function
End Class
