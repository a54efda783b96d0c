' Builds SQL statement text from fixed fragments held in the string resources. A numeric selector
' picks which fragments are joined, and caller-supplied values are spliced in between them as they
' are. Both functions work the same way: a Select Case on tnAngleselection assembles the text.
' Then, only when gcKSINSQL matches a resource value, a random number is appended and the text is
' logged, passed through EncryptSql, logged again and returned. RandomNum is class-level state
' that is overwritten on every call that takes that branch.
Imports System
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine

Partial Public Class clsUtility

#Region "getreset"
    ''' <summary>
    ''' Selectors 1 to 3 each build a different statement; 4 and any other value leave it empty. For
    ''' example, tnAngleselection = 2 with tcreset matching resource 223294 joins fragments 2876979,
    ''' 2877183, 2877349 and 2877531, then the optional 2876451, then 2877675 through 2878115, then
    ''' 2878230 + tccompanyinfo + 20273, and finally 2878418.
    ''' </summary>
    Public Function getreset(ByVal loclsconnect As clsconnection,
                       ByVal tnAngleselection As Integer,
                       ByVal tccompanyinfo As String,
                       ByVal tcreset As String,
                       Optional ByVal gcKSINSQL As String = "0") As String


        ' Starting empty is what makes an unmatched selector return an empty string when the
        ' encryption branch is not taken.
        Dim lcSqlStatement As String = String.Empty

        Select Case tnAngleselection

            Case 1
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2875905)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876155)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876311)
                ' The same optional fragment, 2876451, is inserted in cases 1 to 3, only when
                ' tcreset exactly equals resource 223294; any other value, including empty, omits
                ' it.
                If tcreset = Resources.StringResources.ReadString(223294) Then
                    lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876451)
                End If
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876518)
                ' tccompanyinfo goes into the text unchanged, between an opening fragment and the
                ' closing fragment 20273 that all three cases share.
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876698) + tccompanyinfo + Resources.StringResources.ReadString(20273)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876904)
            Case 2
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876979)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2877183)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2877349)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2877531)
                If tcreset = Resources.StringResources.ReadString(223294) Then
                    lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876451)
                End If
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2877675)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2877825)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2877971)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2878115)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2878230) + tccompanyinfo + Resources.StringResources.ReadString(20273)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2878418)
            Case 3
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2878493)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2878695)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2878861)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879041)
                If tcreset = Resources.StringResources.ReadString(223294) Then
                    lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2876451)
                End If
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879185)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879335)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879479)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879560)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879683) + tccompanyinfo + Resources.StringResources.ReadString(20273)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879873)
            ' Adds nothing, so it behaves like a selector outside 1 to 4.
            Case 4

        End Select

        ' gcKSINSQL defaults to "0", and this branch runs only when it equals resource 2143. The
        ' suffix is appended before encryption, so the random value becomes part of the encrypted
        ' text.
        If gcKSINSQL = Resources.StringResources.ReadString(2143) Then

            ' Rnd returns a Single at least 0 and below 1, and CStr turns it into text in the
            ' current culture's number format.
            RandomNum = CStr(Rnd())
            lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2146) + RandomNum

            ' Logs the plain statement, random suffix included, under the SQLException category
            ' before encryption.
            Logger.WriteLog(LogCategory.SQLException, Resources.StringResources.ReadString(2151) + lcSqlStatement)
            ' The second argument comes from resource 2184. The returned text replaces the
            ' statement, so callers get only the encrypted form; the next line logs that form.
            lcSqlStatement = EncryptSql(lcSqlStatement, Resources.StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQLException, Resources.StringResources.ReadString(2217) + lcSqlStatement)

        End If

        Return lcSqlStatement
    End Function
#End Region

#Region "getutiUserMenuRole"
    ''' <summary>
    ''' Selectors 1 to 13 each produce a statement, and any other value yields an empty string
    ''' unless encrypted. tccondition is spliced into cases 1, 5, 6, 7, 9, 10, 11, 12 and 13; cases
    ''' 2, 3, 4 and 8 ignore it.
    ''' </summary>
    Public Function getutiUserMenuRole(ByVal loclsconnect As clsconnection,
                       ByVal tnAngleselection As Integer,
                       ByVal tccondition As String,
                       Optional ByVal gcKSINSQL As String = "0") As String


        Dim lcSqlStatement As String = String.Empty

        Select Case tnAngleselection

            Case 1
                lcSqlStatement = ""
                ' tccondition sits between fragments 2879948 and 2880104 with nothing added around
                ' it.
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2879948) + tccondition + Resources.StringResources.ReadString(2880104)

            Case 2
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2880155)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2880264)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2880530)

            Case 3
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2880589)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2880741)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2881027)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2881347)
            Case 4
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2881436)
            Case 5
                ' Assigns directly instead of resetting and appending. The result is the same
                ' because the statement is always empty when the Select starts.
                lcSqlStatement = Resources.StringResources.ReadString(2871811) + tccondition + Resources.StringResources.ReadString(751)
            Case 6
                ' The closing fragment differs by case: 6, 9 and 10 end tccondition with 13870,
                ' while 5, 11, 12 and 13 end it with 751.
                lcSqlStatement = Resources.StringResources.ReadString(2881622) + tccondition + Resources.StringResources.ReadString(13870)
            'createbuildprogress
            Case 7
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2881752)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2881942)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2882220)
                ' tccondition is enclosed by 2882564 and 395119, after which fragment 2882687
                ' completes the statement.
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2882564) + tccondition + Resources.StringResources.ReadString(395119)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2882687)
            'updateuti
            Case 8
                ' Appends without first resetting to "". This is still correct only because
                ' lcSqlStatement starts as String.Empty on every call.
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2882941)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2883091)
            Case 9
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2883154)
                ' The condition is wrapped by 2020654 and 13870, and the trailing fragment 2350816
                ' is added after it.
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2020654) + tccondition + Resources.StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2350816)
            Case 10
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2883275) + tccondition + Resources.StringResources.ReadString(13870)
            Case 11
                lcSqlStatement = Resources.StringResources.ReadString(2883463) + tccondition + Resources.StringResources.ReadString(751)
            Case 12
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2883613) + tccondition + Resources.StringResources.ReadString(751)
            Case 13
                lcSqlStatement = Resources.StringResources.ReadString(2883785) + tccondition + Resources.StringResources.ReadString(751)

        End Select

        ' Same tail as in getreset: append the random suffix when the flag matches resource 2143,
        ' log before and after encryption, then return the encrypted text.
        If gcKSINSQL = Resources.StringResources.ReadString(2143) Then

            RandomNum = CStr(Rnd())
            lcSqlStatement = lcSqlStatement + Resources.StringResources.ReadString(2146) + RandomNum

            Logger.WriteLog(LogCategory.SQLException, Resources.StringResources.ReadString(2151) + lcSqlStatement)
            lcSqlStatement = EncryptSql(lcSqlStatement, Resources.StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQLException, Resources.StringResources.ReadString(2217) + lcSqlStatement)

        End If

        ' Returns either plain text or EncryptSql output, depending on gcKSINSQL; callers must
        ' know which one they asked for.
        Return lcSqlStatement
    End Function
#End Region
End Class
