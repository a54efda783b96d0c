' Builds and returns SQL query text for the "dishnor" entries, chosen by a numeric angle and, for
' angle 2, by an option string. Each query is assembled by appending fixed fragments read from
' StringResources in a set order, with caller values spliced in between after their single quotes
' are doubled. When gcKSINSQL is "YES", a random number is appended and the whole text is
' encrypted before it is returned. Exceptions are passed to the connection object's
' catchoperation, and the function then returns Nothing because no result was assigned.
Imports System.Data.OleDb
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Imports System.Web
Imports Resources

Partial Public Class clsMasterother
    ''' <summary>
    ''' Only some parameters matter per angle: tcoption only for 2, tcfirm for 2 ("Active") and 3 to
    ''' 6, tcfinancialyear and tcdays only for the two angle 2 options that use them, and
    ''' tcschemecode only for 3 to 6.
    ''' </summary>
    Function getDishnorEntry(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcoption As String, ByVal tcfirm As String, ByVal tcfinancialyear As String, ByVal tcdays As String, ByVal tcschemecode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starts empty, so an angle outside 1 to 7, or an angle 2 option that matches no branch,
        ' returns an empty string (or only the encrypted random suffix when gcKSINSQL is "YES").
        Dim dsQuery As String = String.Empty
        Try

            ' The method name comes from reflection at run time, so each log entry records the
            ' running method together with the requested angle.
            loclsconnect.WriteLog("clsMasterother.getCaseProgressSmsQuery  ----> from function - " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", angle - " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    dsQuery = ""
                    ' Angle 1 returns this column list by itself, with no fragments from
                    ' StringResources appended.
                    dsQuery = dsQuery & "SELECT    DISHaccMstRowId, DISHaccCode, DISHDishnorflag, DISHDishBlockflag, DISHRemark,dishAccto "
                Case 2

                    ' The option match is an exact, case-sensitive string comparison, so "active"
                    ' or "Active " falls through to no branch and leaves the query empty.
                    If tcoption = "Active" Then

                        dsQuery = ""
                        ' The fragment order is the query order; inserting, removing or reordering
                        ' any ReadString call changes the SQL text that results.
                        dsQuery = dsQuery & StringResources.ReadString(2458731)
                        dsQuery = dsQuery & StringResources.ReadString(2458935)
                        dsQuery = dsQuery & StringResources.ReadString(2459139)
                        dsQuery = dsQuery & StringResources.ReadString(2459236)
                        dsQuery = dsQuery & StringResources.ReadString(2459366)
                        dsQuery = dsQuery & StringResources.ReadString(2459371)
                        dsQuery = dsQuery & StringResources.ReadString(2459442)
                        dsQuery = dsQuery & StringResources.ReadString(2459515)
                        dsQuery = dsQuery & StringResources.ReadString(2459602)
                        dsQuery = dsQuery & StringResources.ReadString(2459681)
                        dsQuery = dsQuery & StringResources.ReadString(2459762)
                        dsQuery = dsQuery & StringResources.ReadString(2459849)
                        dsQuery = dsQuery & StringResources.ReadString(2459926)
                        dsQuery = dsQuery & StringResources.ReadString(2460009)
                        dsQuery = dsQuery & StringResources.ReadString(2460084)
                        dsQuery = dsQuery & StringResources.ReadString(2460161)
                        dsQuery = dsQuery & StringResources.ReadString(2460246)
                        dsQuery = dsQuery & StringResources.ReadString(2460347)
                        dsQuery = dsQuery & StringResources.ReadString(2460394)
                        dsQuery = dsQuery & StringResources.ReadString(2460445)
                        dsQuery = dsQuery & StringResources.ReadString(2460534)
                        dsQuery = dsQuery & StringResources.ReadString(2460613)
                        dsQuery = dsQuery & StringResources.ReadString(2460736)
                        dsQuery = dsQuery & StringResources.ReadString(2460809)
                        dsQuery = dsQuery & StringResources.ReadString(2460892)
                        dsQuery = dsQuery & StringResources.ReadString(2461070)
                        dsQuery = dsQuery & StringResources.ReadString(2461208)
                        dsQuery = dsQuery & StringResources.ReadString(2461283)
                        dsQuery = dsQuery & StringResources.ReadString(2461380)
                        dsQuery = dsQuery & StringResources.ReadString(2461552)
                        dsQuery = dsQuery & StringResources.ReadString(2461696)
                        dsQuery = dsQuery & StringResources.ReadString(2461781)
                        dsQuery = dsQuery & StringResources.ReadString(2461963)
                        ' The firm value is placed between two fragments with each single quote
                        ' doubled, so a firm of A'B is written as A''B inside the query text.
                        dsQuery = dsQuery & StringResources.ReadString(2462052) & Replace(tcfirm, "'", "''") & StringResources.ReadString(253554)
                        ' The financial year is appended with no closing fragment on this line;
                        ' the fragments that follow complete the query around it.
                        dsQuery = dsQuery & StringResources.ReadString(2462109) & Replace(tcfinancialyear, "'", "''")
                        dsQuery = dsQuery & StringResources.ReadString(2462172)
                        dsQuery = dsQuery & StringResources.ReadString(2462265)
                        dsQuery = dsQuery & StringResources.ReadString(2462342)
                        dsQuery = dsQuery & StringResources.ReadString(2462407)
                        dsQuery = dsQuery & StringResources.ReadString(2462488)
                        dsQuery = dsQuery & StringResources.ReadString(2462698)
                        dsQuery = dsQuery & StringResources.ReadString(2462878)
                        dsQuery = dsQuery & StringResources.ReadString(2463052)
                        dsQuery = dsQuery & StringResources.ReadString(2463226)
                        dsQuery = dsQuery & StringResources.ReadString(2463364)
                        dsQuery = dsQuery & StringResources.ReadString(2463506)
                        dsQuery = dsQuery & StringResources.ReadString(2463642)
                        dsQuery = dsQuery & StringResources.ReadString(2463761)
                        dsQuery = dsQuery & StringResources.ReadString(2463872)
                    ElseIf tcoption = "InActive" Then

                        dsQuery = ""
                        ' The first six fragments here are the same ones used by the third option
                        ' below, so a change to that shared prefix affects both queries.
                        dsQuery = dsQuery & StringResources.ReadString(2463992)
                        dsQuery = dsQuery & StringResources.ReadString(2464029)
                        dsQuery = dsQuery & StringResources.ReadString(2464142)
                        dsQuery = dsQuery & StringResources.ReadString(2464255)
                        dsQuery = dsQuery & StringResources.ReadString(2464368)
                        dsQuery = dsQuery & StringResources.ReadString(2464479)
                        dsQuery = dsQuery & StringResources.ReadString(2464594)
                        dsQuery = dsQuery & StringResources.ReadString(2464707)
                        dsQuery = dsQuery & StringResources.ReadString(2464780)
                        dsQuery = dsQuery & StringResources.ReadString(2464853)
                        dsQuery = dsQuery & StringResources.ReadString(2465037)
                        dsQuery = dsQuery & StringResources.ReadString(2465199)
                        dsQuery = dsQuery & StringResources.ReadString(2465355)
                        dsQuery = dsQuery & StringResources.ReadString(2465480)
                        dsQuery = dsQuery & StringResources.ReadString(2465640)
                        dsQuery = dsQuery & StringResources.ReadString(2465761)
                        dsQuery = dsQuery & StringResources.ReadString(2465858)
                        dsQuery = dsQuery & StringResources.ReadString(348073)
                    ElseIf tcoption = StringResources.ReadString(2465951) Then

                        ' This branch runs when tcoption equals the text stored in resource
                        ' 2465951, which is compared as stored, not against a literal.
                        dsQuery = ""
                        dsQuery = dsQuery & StringResources.ReadString(2463992)
                        dsQuery = dsQuery & StringResources.ReadString(2464029)
                        dsQuery = dsQuery & StringResources.ReadString(2464142)
                        dsQuery = dsQuery & StringResources.ReadString(2464255)
                        dsQuery = dsQuery & StringResources.ReadString(2464368)
                        dsQuery = dsQuery & StringResources.ReadString(2464479)
                        dsQuery = dsQuery & StringResources.ReadString(2465984)
                        dsQuery = dsQuery & StringResources.ReadString(2466095)
                        dsQuery = dsQuery & StringResources.ReadString(2466249)
                        dsQuery = dsQuery & StringResources.ReadString(2466362)
                        dsQuery = dsQuery & StringResources.ReadString(2466530)
                        dsQuery = dsQuery & StringResources.ReadString(2466692)
                        dsQuery = dsQuery & StringResources.ReadString(2466824)
                        dsQuery = dsQuery & StringResources.ReadString(2466990)
                        dsQuery = dsQuery & StringResources.ReadString(2467107)
                        dsQuery = dsQuery & StringResources.ReadString(2467210)
                        dsQuery = dsQuery & StringResources.ReadString(2467309)
                        dsQuery = dsQuery & StringResources.ReadString(2467370)
                        ' The financial year and then the days value both go in with doubled
                        ' quotes; only this option reads tcdays.
                        dsQuery = dsQuery & StringResources.ReadString(2467451) & Replace(tcfinancialyear, "'", "''")
                        ' The days value is wrapped between two fragments, so it is spliced into
                        ' the query as text and is not checked to be numeric.
                        dsQuery = dsQuery & StringResources.ReadString(2467520) & Replace(tcdays, "'", "''") & StringResources.ReadString(2467666)
                        dsQuery = dsQuery & StringResources.ReadString(2467717)
                    End If


                Case 3
                    dsQuery = ""
                    ' Angles 3 and 4 share this scheme code fragment and its closing fragment;
                    ' they differ only in the firm fragment and the tail.
                    dsQuery = dsQuery & StringResources.ReadString(2467794) & Replace(tcschemecode, "'", "''") & StringResources.ReadString(253554)
                    ' Angle 3 closes the firm value with fragment 13870, while the scheme code
                    ' above is closed with 253554.
                    dsQuery = dsQuery & StringResources.ReadString(2467998) & Replace(tcfirm, "'", "''") & StringResources.ReadString(13870)
                    dsQuery = dsQuery & StringResources.ReadString(2468039)
                    dsQuery = dsQuery & StringResources.ReadString(2468084)
                Case 4
                    dsQuery = ""
                    ' Same opening as angle 3; from here on the fragments are angle 4's own.
                    dsQuery = dsQuery & StringResources.ReadString(2467794) & Replace(tcschemecode, "'", "''") & StringResources.ReadString(253554)
                    dsQuery = dsQuery & StringResources.ReadString(2468211) & Replace(tcfirm, "'", "''") & StringResources.ReadString(13870)
                    dsQuery = dsQuery & StringResources.ReadString(2468254)
                    dsQuery = dsQuery & StringResources.ReadString(2468301)
                Case 5
                    dsQuery = ""
                    ' Angles 5 and 6 use a different scheme fragment from 3 and 4, and they close
                    ' both values with fragment 13870.
                    dsQuery = dsQuery & StringResources.ReadString(2468424) & Replace(tcschemecode, "'", "''") & StringResources.ReadString(13870)
                    dsQuery = dsQuery & StringResources.ReadString(2468211) & Replace(tcfirm, "'", "''") & StringResources.ReadString(13870)
                    ' Angle 5 ends with the same two tail fragments as angle 3.
                    dsQuery = dsQuery & StringResources.ReadString(2468039)
                    dsQuery = dsQuery & StringResources.ReadString(2468084)
                Case 6
                    dsQuery = ""
                    dsQuery = dsQuery & StringResources.ReadString(2468424) & Replace(tcschemecode, "'", "''") & StringResources.ReadString(13870)
                    dsQuery = dsQuery & StringResources.ReadString(2468211) & Replace(tcfirm, "'", "''") & StringResources.ReadString(13870)
                    ' Angle 6 shares this fragment with angle 4 but ends with its own last
                    ' fragment.
                    dsQuery = dsQuery & StringResources.ReadString(2468254)
                    dsQuery = dsQuery & StringResources.ReadString(2468626)
                Case 7
                    ' Angle 7 appends to the empty starting string without clearing it first, and
                    ' it uses no caller values.
                    dsQuery = dsQuery & StringResources.ReadString(2468753)
                    dsQuery = dsQuery & StringResources.ReadString(2468862)
                    dsQuery = dsQuery & StringResources.ReadString(2468979)


            End Select

            ' The check is exact and case-sensitive: only "YES" turns on the random suffix and
            ' encryption, and Nothing or any other text returns plain SQL.
            If gcKSINSQL = "YES" Then
                ' Rnd gives a Single in [0, 1); its text form is kept in RandomNum and appended
                ' after a comma.
                RandomNum = Rnd().ToString
                dsQuery = dsQuery & "," & RandomNum
                ' This debug log records the query, suffix included, in plain text before it is
                ' encrypted.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Before encrypt dbquery" & dsQuery)
                ' Encryption covers the full text, suffix included, using a key read from resource
                ' 2184; the caller receives only the encrypted form.
                dsQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(dsQuery, StringResources.ReadString(2184))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "after encrypt dbquery" & dsQuery)
            End If


            ' Assigning to the function name sets the return value; an exception raised earlier
            ' skips this line.
            getDishnorEntry = dsQuery

        Catch ex As Exception
            ' Errors are not rethrown; catchoperation handles them and the caller gets Nothing
            ' rather than a query string.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
