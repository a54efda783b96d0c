' Builds SQL command text for export, grid, settings and upload screens. Each function picks
' fragments from StringResources by the numeric tnAngleselection selector and concatenates them,
' splicing in caller values after doubling their single quotes. Every function then runs the same
' tail. When gcksinsql matches a resource value, it appends a suffix plus a random number, logs
' the plain text, encrypts it with CommonCryptoEngine.EncryptSql and logs the result. The
' functions write to the shared randomnum member and, on any exception, pass it to the
' connection's catchoperation.
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport

    ''' <summary>
    ''' Builds the export query for selector 1 only; tcFromdate and tcTodate add a date range, and
    ''' tcoption can add a second block of fragments with its own date range. Any other selector
    ''' leaves the text empty before the shared encryption tail.
    ''' </summary>
    Public Function getExportnsdlmodified(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcFromdate As String, ByVal tcTodate As String, ByVal tcoption As String, ByVal gcksinsql As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            ' Writes an entry-trace line holding the running method's name and the selector, so
            ' the log shows which branch built the text that follows.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            ' Only Case 1 exists here, so any other tnAngleselection value falls through with
            ' lcsql still String.Empty.
            Select Case tnAngleselection
                Case 1
                    lcsql = StringResources.ReadString(1678802)
                    lcsql = lcsql & StringResources.ReadString(1678887)
                    lcsql = lcsql & StringResources.ReadString(1679083)
                    lcsql = lcsql & StringResources.ReadString(1679202)
                    lcsql = lcsql & StringResources.ReadString(1679289)
                    lcsql = lcsql & StringResources.ReadString(1679350)
                    lcsql = lcsql & StringResources.ReadString(1679405)
                    lcsql = lcsql & StringResources.ReadString(1679474)
                    lcsql = lcsql & StringResources.ReadString(1679610)
                    lcsql = lcsql & StringResources.ReadString(1679665)
                    lcsql = lcsql & StringResources.ReadString(1679754)
                    lcsql = lcsql & StringResources.ReadString(1679853)
                    lcsql = lcsql & StringResources.ReadString(1679665)
                    lcsql = lcsql & StringResources.ReadString(1679930)
                    lcsql = lcsql & StringResources.ReadString(1680025)
                    lcsql = lcsql & StringResources.ReadString(1680138)
                    ' Both dates must be non-empty for the range to be added; if only one is
                    ' given, no date filter is applied at all. In VB, Nothing = "" is True, so a
                    ' Nothing date counts as empty too.
                    If Not tcFromdate = "" And Not tcTodate = "" Then
                        lcsql = lcsql & StringResources.ReadString(1680229)
                        ' Doubling single quotes keeps a value inside its SQL literal, so an input
                        ' such as O'Neil is spliced in as O''Neil. The same Replace is applied to
                        ' every caller value spliced into this file's text.
                        lcsql = lcsql & StringResources.ReadString(1680371) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(1680460)
                        lcsql = lcsql & StringResources.ReadString(1680503)
                        lcsql = lcsql & StringResources.ReadString(1680645) & Replace(tcTodate, "'", "''") & StringResources.ReadString(1680734)
                    End If
                    ' When tcoption matches resource 223294, a second block of fragments is
                    ' appended after the first. It reuses several of the same fragment ids
                    ' (1679083, 1679610, 1679405, 1679665, 1679754, 1679853, 1679930) and has its
                    ' own date clause.
                    If tcoption = StringResources.ReadString(223294) Then
                        lcsql = lcsql & StringResources.ReadString(1680771)
                        lcsql = lcsql & StringResources.ReadString(1680796)
                        lcsql = lcsql & StringResources.ReadString(1680883)
                        lcsql = lcsql & StringResources.ReadString(1679083)
                        lcsql = lcsql & StringResources.ReadString(1681079)
                        lcsql = lcsql & StringResources.ReadString(1681152)
                        lcsql = lcsql & StringResources.ReadString(1681207)
                        lcsql = lcsql & StringResources.ReadString(1679610)
                        lcsql = lcsql & StringResources.ReadString(1681250)
                        lcsql = lcsql & StringResources.ReadString(1679405)
                        lcsql = lcsql & StringResources.ReadString(1679665)
                        lcsql = lcsql & StringResources.ReadString(1679754)
                        lcsql = lcsql & StringResources.ReadString(1679853)
                        lcsql = lcsql & StringResources.ReadString(1679665)
                        lcsql = lcsql & StringResources.ReadString(1679930)
                        lcsql = lcsql & StringResources.ReadString(1681404)
                        ' This block has its own copy of the both-dates check, so the range
                        ' appears in both blocks or in neither. It uses 1344190 as the leading
                        ' fragment where the first block used 1680371 and 1680645.
                        If Not tcFromdate = "" And Not tcTodate = "" Then
                            lcsql = lcsql & StringResources.ReadString(1681483)
                            lcsql = lcsql & StringResources.ReadString(1344190) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(1680460)
                            lcsql = lcsql & StringResources.ReadString(1681647)
                            lcsql = lcsql & StringResources.ReadString(1344190) & Replace(tcTodate, "'", "''") & StringResources.ReadString(1680734)
                        End If
                    End If
            End Select
            ' The encryption tail runs even when no case matched. In that case an empty query
            ' still gets the suffix and random number and is encrypted.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' randomnum is not declared locally, so every builder in the class overwrites the
                ' same value. Rnd() gives a Single from 0 up to but not including 1, which is
                ' appended as text.
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcsql)
                ' The suffix is appended before encryption, so two calls that build identical
                ' query text still encrypt different plain text. The key is the resource string
                ' 2184.
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcsql)
            End If
            ' The caller receives plain text when gcksinsql does not match, and encrypted text
            ' when it does.
            Return lcsql
        Catch ex As Exception
            ' Nothing is returned from this path, so a caller gets Nothing for the function's
            ' String result after catchoperation handles the exception.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Maps selectors 1 to 20 to grid queries, mostly a single fixed resource string each. Case 3
    ''' joins two fragments, and Case 4 is composed from the three option arguments.
    ''' </summary>
    Public Function setExportNewGrid(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcckycoption As String, ByVal tcmergeclientcode As String, ByVal tcimpexpoption As String, ByVal gcksinsql As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = StringResources.ReadString(1681809)
                Case 2
                    lcsql = StringResources.ReadString(1681977)
                Case 3
                    lcsql = StringResources.ReadString(1682385)
                    lcsql = lcsql & StringResources.ReadString(1682643)
                Case 4
                    lcsql = StringResources.ReadString(1682781)
                    ' In Case 4, the merge-client and CKYC fragments are each added only on an
                    ' exact match with their resource values, so either, both or neither may
                    ' appear.
                    If tcmergeclientcode = StringResources.ReadString(1595788) Then
                        lcsql = lcsql & StringResources.ReadString(1682840)
                    End If
                    If tcckycoption = StringResources.ReadString(1600222) Then
                        lcsql = lcsql & StringResources.ReadString(1682901)
                    End If
                    ' Exactly one of the two closing fragments is always appended in Case 4. For
                    ' example, an empty tcimpexpoption does not match 1682984, so 1683353 ends the
                    ' text.
                    If tcimpexpoption = StringResources.ReadString(1682984) Then
                        lcsql = lcsql & StringResources.ReadString(1683021)
                    Else
                        lcsql = lcsql & StringResources.ReadString(1683353)
                    End If
                Case 5
                    lcsql = StringResources.ReadString(1683651)
                Case 6
                    lcsql = StringResources.ReadString(1683871)
                Case 7
                    lcsql = StringResources.ReadString(1684215)
                Case 8
                    lcsql = StringResources.ReadString(1684336)
                Case 9
                    lcsql = StringResources.ReadString(1684558)
                Case 10
                    lcsql = StringResources.ReadString(1685072)
                Case 11
                    lcsql = StringResources.ReadString(1685226)
                Case 12
                    lcsql = StringResources.ReadString(1686056)
                Case 13
                    lcsql = StringResources.ReadString(1686300)
                Case 14
                    lcsql = StringResources.ReadString(1686554)
                Case 15
                    lcsql = StringResources.ReadString(1686686)
                Case 16
                    lcsql = StringResources.ReadString(1686852)
                Case 17
                    lcsql = StringResources.ReadString(1687794)
                Case 18
                    lcsql = StringResources.ReadString(1688074)
                Case 19
                    lcsql = StringResources.ReadString(1688250)
                Case 20
                    lcsql = StringResources.ReadString(1688438)
            End Select
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Has one settings query for selector 1, made of three fixed fragments. It takes no caller
    ''' values, so nothing needs quote escaping.
    ''' </summary>
    Public Function setkradocsetting(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal gcksinsql As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Resetting to "" here repeats the String.Empty start, so the three appends
                    ' below produce exactly the concatenation of the three fragments.
                    lcsql = ""
                    lcsql = lcsql & StringResources.ReadString(1688602)
                    lcsql = lcsql & StringResources.ReadString(1688800)
                    lcsql = lcsql & StringResources.ReadString(1688958)
            End Select
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds upload-tracking statements keyed by file name, acknowledgement number, URN,
    ''' application status, PAN and client code. Each case uses only the arguments it splices in and
    ''' ignores the rest.
    ''' </summary>
    Public Function setexportAPIupload(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcsourcefilename As String, ByVal tcackno As String, ByVal tcurn As String, ByVal tcappstatus As String, ByVal tcpan As String, ByVal tcclientcode As String, ByVal gcksinsql As String) As String
        Try
            Dim lcsql As String
            lcsql = String.Empty
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' Case 1 splices three values in order: source file name, acknowledgement
                    ' number, then URN. Each is quote-escaped and bounded by its own resource
                    ' fragments.
                    lcsql = StringResources.ReadString(1689009) & Replace(tcsourcefilename, "'", "''") & StringResources.ReadString(1689149) & Replace(tcackno, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(1689176) & Replace(tcurn, "'", "''") & StringResources.ReadString(384080)
                Case 2
                    lcsql = StringResources.ReadString(1689394) & Replace(tcappstatus, "'", "''") & StringResources.ReadString(751)
                Case 3
                    ' Cases 3, 6, 7, 8 and 9 start with lcsql &, but lcsql is still String.Empty
                    ' at this point, so the result equals a plain assignment.
                    lcsql = lcsql & StringResources.ReadString(1689503) & Replace(tcackno, "'", "''") & StringResources.ReadString(1689574)
                    lcsql = lcsql & StringResources.ReadString(1689637) & Replace(tcpan, "'", "''") & StringResources.ReadString(20273)
                Case 4
                    lcsql = StringResources.ReadString(1689775)
                    lcsql = lcsql & StringResources.ReadString(1689973) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(20273)
                Case 5
                    lcsql = StringResources.ReadString(1690159) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(751)
                Case 6
                    ' Cases 6 and 7 share the middle fragment 1690396 between status and client
                    ' code, and the closer 1690449. They differ in the leading fragment and in the
                    ' fragment before the PAN.
                    lcsql = lcsql & StringResources.ReadString(1690317) & Replace(tcappstatus, "'", "''") & StringResources.ReadString(1690396) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(1690449)
                    lcsql = lcsql & StringResources.ReadString(1689637) & Replace(tcpan, "'", "''") & StringResources.ReadString(20273)
                Case 7
                    lcsql = lcsql & StringResources.ReadString(1690514) & Replace(tcappstatus, "'", "''") & StringResources.ReadString(1690396) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(1690449)
                    lcsql = lcsql & StringResources.ReadString(1690605) & Replace(tcpan, "'", "''") & StringResources.ReadString(20273)
                Case 8
                    lcsql = lcsql & StringResources.ReadString(1690779) & Replace(tcappstatus, "'", "''") & StringResources.ReadString(1690884)
                    lcsql = lcsql & StringResources.ReadString(1690933) & Replace(tcpan, "'", "''") & StringResources.ReadString(20273)
                ' Case 9 is the longest statement. It splices status and client code once, then
                ' the escaped PAN five separate times, each between its own fragment pair, so
                ' every PAN occurrence carries the same doubled quotes.
                Case 9
                    lcsql = lcsql & StringResources.ReadString(1691071) & Replace(tcappstatus, "'", "''") & StringResources.ReadString(1690396) & Replace(tcclientcode, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(1691164)
                    lcsql = lcsql & StringResources.ReadString(1691251)
                    lcsql = lcsql & StringResources.ReadString(1691368) & Replace(tcpan, "'", "''") & StringResources.ReadString(1691471)
                    lcsql = lcsql & StringResources.ReadString(1691486)
                    lcsql = lcsql & StringResources.ReadString(1691503) & Replace(tcpan, "'", "''") & StringResources.ReadString(1691608)
                    lcsql = lcsql & StringResources.ReadString(1691627)
                    lcsql = lcsql & StringResources.ReadString(1691642) & Replace(tcpan, "'", "''") & StringResources.ReadString(1691747)
                    lcsql = lcsql & StringResources.ReadString(1691764)
                    lcsql = lcsql & StringResources.ReadString(1691779)
                    lcsql = lcsql & StringResources.ReadString(1691798)
                    lcsql = lcsql & StringResources.ReadString(1691813)
                    lcsql = lcsql & StringResources.ReadString(1691848)
                    lcsql = lcsql & StringResources.ReadString(1691905)
                    lcsql = lcsql & StringResources.ReadString(1691970)
                    lcsql = lcsql & StringResources.ReadString(1692148) & Replace(tcpan, "'", "''") & StringResources.ReadString(1692247)
                    lcsql = lcsql & StringResources.ReadString(1692324) & Replace(tcpan, "'", "''") & StringResources.ReadString(1692421)
                    lcsql = lcsql & StringResources.ReadString(1692498) & Replace(tcpan, "'", "''") & StringResources.ReadString(1692595)
            End Select
            ' This is the same shared tail as the other builders. The plain text, including every
            ' spliced PAN or client code, is written to the Info log before encryption.
            If gcksinsql = StringResources.ReadString(2143) Then
                randomnum = Rnd()
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2151) & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.Info, StringResources.ReadString(2217) & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            ' On failure the exception goes to catchoperation, and the function returns Nothing
            ' instead of any partly built lcsql.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
