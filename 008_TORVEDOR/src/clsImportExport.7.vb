' Builds one text string for an export from fixed resource fragments, choosing among three layouts
' by the selection number and splicing in caller-supplied client status, date range and approval
' date values. Each layout shares the same date-filter logic: a non-empty approval date wins,
' otherwise one of three from/to fragment pairs is chosen by the date-criteria value. When the
' final flag matches its resource value, the string gets a random suffix and is passed through
' CommonCryptoEngine.EncryptSql before being returned. Failures are handed to the connection
' object's catchoperation, and the function then returns Nothing.
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources

Partial Public Class clsImportExport


    ''' <summary>
    ''' Returns the assembled string, or Nothing if any step throws, because getExport is only
    ''' assigned after the Select and the optional encryption both complete. A tnAngleselection
    ''' outside 1 to 3 leaves tmpstr empty, so the result is either an empty string or, with the
    ''' final flag set, only the suffix and its encrypted form.
    ''' </summary>
    Public Function getExport(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, _
                              ByVal tcTransmitafterkra As String, ByVal tbKramodified As String, _
                              ByVal tcClientstatus As String, ByVal tcDateCriteria As String,
                                 ByVal tcKRAappdt As String, ByVal tcFromdate As String,
                              ByVal tcTodate As String, tcCompCode As String, ByVal gcksinsql As String) As String
        Try


            Dim tmpstr As String = String.Empty
            ' Each single quote in the three caller values is doubled, e.g. 01'02 becomes 01''02,
            ' so a quote inside a date cannot end the quoted fragment it is spliced into;
            ' tcClientstatus is not treated this way.
            tcFromdate = Replace(tcFromdate, "'", "''")
            tcTodate = Replace(tcTodate, "'", "''")
            tcKRAappdt = Replace(tcKRAappdt, "'", "''")
            ' Logs the method name and the chosen selection number through the connection object
            ' before any branching, so every call leaves a trace even when it later fails.
            loclsconnect.WriteLog(StringResources.ReadString(235011) + System.Reflection.MethodBase.GetCurrentMethod().Name + StringResources.ReadString(235030) + CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1 'CLIENT DETAILED
                    tmpstr = StringResources.ReadString(1603251)

                    tmpstr = tmpstr & StringResources.ReadString(1603336)

                    ' This flag is tested twice in layout 1: here it adds an extra fragment, and
                    ' further down it picks an entirely different date-filter block.
                    If tbKramodified = StringResources.ReadString(1595788) Then

                        tmpstr = tmpstr & StringResources.ReadString(1603417)

                    End If
                    ' When the transmit flag matches, the status filter depends on tcClientstatus;
                    ' otherwise a fixed fragment is used and tcClientstatus is ignored.
                    If tcTransmitafterkra = StringResources.ReadString(23648) Then

                        ' One status value maps to a fixed fragment; any other value is inserted
                        ' between two fragments as written by the caller.
                        If tcClientstatus = StringResources.ReadString(53021) Then
                            tmpstr = tmpstr & StringResources.ReadString(1599459)
                        Else
                            tmpstr = tmpstr & StringResources.ReadString(1599536) & tcClientstatus & StringResources.ReadString(751)
                        End If

                    Else
                        tmpstr = tmpstr & StringResources.ReadString(1599583)
                    End If

                    tmpstr = tmpstr & StringResources.ReadString(1603514)
                    tmpstr = tmpstr & StringResources.ReadString(1603670)


                    ' In the modified case the approval date tcKRAappdt is never consulted, and
                    ' the closing fragment 1601840 is not appended, unlike the other path.
                    If tbKramodified = StringResources.ReadString(1595788) Then
                        ' The company-code fragment is added before the date block here, whereas
                        ' the unmodified path and layouts 2 and 3 add their company-code fragment
                        ' after it.
                        If tcCompCode = StringResources.ReadString(720130) Then
                            tmpstr = tmpstr & StringResources.ReadString(1599730)
                        End If
                        tmpstr = tmpstr & StringResources.ReadString(1603769)
                        tmpstr = tmpstr & StringResources.ReadString(1603947)
                        ''add condition added according entered date in from
                        If tcDateCriteria = StringResources.ReadString(1599823) Then
                            ' First date criterion: one fragment pair bounds the range, each value
                            ' followed by the 213618 closing fragment.
                            tmpstr = tmpstr & StringResources.ReadString(1599846) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1600034) & tcTodate & StringResources.ReadString(213618)

                        ElseIf tcDateCriteria = StringResources.ReadString(1600222) Then
                            ' Second date criterion in the modified case repeats the from/to pair
                            ' three times with different leading fragments, alternating closing
                            ' fragments 213618 and 213781, and ends with 1605269 instead.
                            tmpstr = tmpstr & StringResources.ReadString(1604131) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1604313) & tcTodate & StringResources.ReadString(213781)
                            tmpstr = tmpstr & StringResources.ReadString(1604503) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1604691) & tcTodate & StringResources.ReadString(213781)
                            tmpstr = tmpstr & StringResources.ReadString(1604883) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1605077) & tcTodate & StringResources.ReadString(1605269)
                        Else
                            ' Any criterion matching neither resource value, including an empty
                            ' one, falls to this default pair.
                            tmpstr = tmpstr & StringResources.ReadString(1601026) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1601208) & tcTodate & StringResources.ReadString(213618)
                        End If

                    Else
                        ' A non-empty approval date takes precedence and suppresses the from/to
                        ' range entirely; only when it is empty does tcDateCriteria matter.
                        If tcKRAappdt <> String.Empty Then
                            tmpstr = tmpstr & StringResources.ReadString(1605310) & tcKRAappdt & StringResources.ReadString(213618)
                        Else

                            If tcDateCriteria = StringResources.ReadString(1599823) Then
                                tmpstr = tmpstr & StringResources.ReadString(1599846) & tcFromdate & StringResources.ReadString(213618)
                                tmpstr = tmpstr & StringResources.ReadString(1600034) & tcTodate & StringResources.ReadString(213618)

                            ElseIf tcDateCriteria = StringResources.ReadString(1600222) Then
                                tmpstr = tmpstr & StringResources.ReadString(1605506) & tcFromdate & StringResources.ReadString(213618)
                                tmpstr = tmpstr & StringResources.ReadString(1605684) & tcTodate & StringResources.ReadString(213618)
                            Else
                                tmpstr = tmpstr & StringResources.ReadString(1601026) & tcFromdate & StringResources.ReadString(213618)
                                tmpstr = tmpstr & StringResources.ReadString(1601208) & tcTodate & StringResources.ReadString(213618)
                            End If
                        End If

                        ' Appended after whichever date filter was chosen, so it closes both the
                        ' approval-date and date-range variants.
                        tmpstr = tmpstr & StringResources.ReadString(1601840)
                        If tcCompCode = StringResources.ReadString(720130) Then
                            tmpstr = tmpstr & StringResources.ReadString(1605862)
                        End If

                    End If
                ' Layout 2 follows layout 1's unmodified path, but has no tbKramodified checks and
                ' adds fragment 1606070 between the status and date sections.
                Case 2 'CLIENT CORE SCREEN
                    tmpstr = StringResources.ReadString(1603251)
                    tmpstr = tmpstr & StringResources.ReadString(1605947)

                    If tcTransmitafterkra = StringResources.ReadString(23648) Then


                        If tcClientstatus = StringResources.ReadString(53021) Then
                            tmpstr = tmpstr & StringResources.ReadString(1599459)
                        Else
                            tmpstr = tmpstr & StringResources.ReadString(1599536) & tcClientstatus & StringResources.ReadString(751)
                        End If

                    Else
                        tmpstr = tmpstr & StringResources.ReadString(1599583)
                    End If

                    tmpstr = tmpstr & StringResources.ReadString(1603514)
                    tmpstr = tmpstr & StringResources.ReadString(1606070)
                    tmpstr = tmpstr & StringResources.ReadString(1603670)


                    ' Same precedence as layout 1's unmodified path: approval date first, then the
                    ' three-way date-criteria choice, e.g. empty approval date and criterion equal
                    ' to resource 1599823 gives the 1599846/1600034 pair.
                    If tcKRAappdt <> String.Empty Then
                        tmpstr = tmpstr & StringResources.ReadString(1605310) & tcKRAappdt & StringResources.ReadString(213618)
                    Else
                        If tcDateCriteria = StringResources.ReadString(1599823) Then '[code 23.1.2013]
                            tmpstr = tmpstr & StringResources.ReadString(1599846) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1600034) & tcTodate & StringResources.ReadString(213618)

                        ElseIf tcDateCriteria = StringResources.ReadString(1600222) Then '[code 23.1.2013]
                            tmpstr = tmpstr & StringResources.ReadString(1605506) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1605684) & tcTodate & StringResources.ReadString(213618)
                        Else
                            tmpstr = tmpstr & StringResources.ReadString(1601026) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1601208) & tcTodate & StringResources.ReadString(213618)
                        End If
                    End If
                    tmpstr = tmpstr & StringResources.ReadString(1601840)
                    If tcCompCode = StringResources.ReadString(720130) Then
                        tmpstr = tmpstr & StringResources.ReadString(1605862)
                    End If
                ' Starts from the empty tmpstr, so concatenating here is equivalent to assigning;
                ' this layout is a fixed run of 25 fragments with no status or transmit filtering.
                Case 3 'CLIENT FOR UDATE
                    tmpstr = tmpstr & StringResources.ReadString(1606246)
                    tmpstr = tmpstr & StringResources.ReadString(1588991)
                    tmpstr = tmpstr & StringResources.ReadString(1606367)
                    tmpstr = tmpstr & StringResources.ReadString(1606484)
                    tmpstr = tmpstr & StringResources.ReadString(1606587)
                    tmpstr = tmpstr & StringResources.ReadString(1606717)
                    tmpstr = tmpstr & StringResources.ReadString(1606842)
                    tmpstr = tmpstr & StringResources.ReadString(1606967)
                    tmpstr = tmpstr & StringResources.ReadString(1607012)
                    tmpstr = tmpstr & StringResources.ReadString(1589317)
                    tmpstr = tmpstr & StringResources.ReadString(1607113)
                    tmpstr = tmpstr & StringResources.ReadString(1607186)
                    tmpstr = tmpstr & StringResources.ReadString(1607346)
                    tmpstr = tmpstr & StringResources.ReadString(1607421)
                    tmpstr = tmpstr & StringResources.ReadString(1607585)
                    tmpstr = tmpstr & StringResources.ReadString(1607650)
                    tmpstr = tmpstr & StringResources.ReadString(1607816)
                    tmpstr = tmpstr & StringResources.ReadString(1607893)
                    tmpstr = tmpstr & StringResources.ReadString(1607974)
                    tmpstr = tmpstr & StringResources.ReadString(1608142)
                    tmpstr = tmpstr & StringResources.ReadString(1589532)
                    tmpstr = tmpstr & StringResources.ReadString(1608221)
                    tmpstr = tmpstr & StringResources.ReadString(1608300)
                    tmpstr = tmpstr & StringResources.ReadString(1608468)
                    tmpstr = tmpstr & StringResources.ReadString(1608551)

                    ' Date filtering matches layout 2, but no 1601840 fragment follows it in this
                    ' layout.
                    If tcKRAappdt <> String.Empty Then
                        tmpstr = tmpstr & StringResources.ReadString(1605310) & tcKRAappdt & StringResources.ReadString(213618)
                    Else
                        If tcDateCriteria = StringResources.ReadString(1599823) Then
                            tmpstr = tmpstr & StringResources.ReadString(1599846) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1600034) & tcTodate & StringResources.ReadString(213618)

                        ElseIf tcDateCriteria = StringResources.ReadString(1600222) Then
                            tmpstr = tmpstr & StringResources.ReadString(1605506) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1605684) & tcTodate & StringResources.ReadString(213618)
                        Else
                            tmpstr = tmpstr & StringResources.ReadString(1601026) & tcFromdate & StringResources.ReadString(213618)
                            tmpstr = tmpstr & StringResources.ReadString(1601208) & tcTodate & StringResources.ReadString(213618)
                        End If
                    End If

                    ' Only the company-code fragment is conditional at the end of layout 3.
                    If tcCompCode = StringResources.ReadString(720130) Then
                        tmpstr = tmpstr & StringResources.ReadString(1605862)
                    End If

            End Select




            ' The random suffix and encryption apply to every layout, and also to the empty string
            ' left by an unknown selection number.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' Stores the value in the class member randomnum; Rnd returns a Single from 0 up
                ' to but not including 1, converted to its string form.
                randomnum = CStr(Rnd())
                tmpstr = tmpstr & StringResources.ReadString(2146) + randomnum
                ' The plain string is logged at debug level before encryption and the encrypted
                ' form after it, so both appear in the log for the same call.
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) + tmpstr)
                ' The encrypted text replaces tmpstr, so callers receive only the encrypted form
                ' when the flag is set.
                tmpstr = CommonCryptoEngine.EncryptSql(tmpstr, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) + tmpstr)
            End If
            getExport = tmpstr

        Catch ex As Exception
            ' No rethrow follows, so the caller sees Nothing rather than an exception and must
            ' check for it.
            loclsconnect.catchoperation(ex)
        End Try

    End Function
End Class
