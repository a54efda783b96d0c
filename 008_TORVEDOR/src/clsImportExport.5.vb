' Builds the text of a query for an export and returns it, with the form chosen by an integer
' selection, a franking flag and optional filters. The query is joined from fragments read from
' StringResources. Each caller value is inserted with its single quotes doubled. When the caller's
' flag matches a set resource value, a random suffix is added and the whole text is passed through
' CommonCryptoEngine.EncryptSql before it is returned. Failures go to the connection object's
' catchoperation, and the function then returns Nothing.
Imports CCMService
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources
Partial Public Class clsImportExport
    ''' <summary>
    ''' tcFromdate, tcTodate, tcExpTransmitted and tcInstaclient are each read only by some
    ''' selections. Selection 3 uses only tcDPID and gcksinsql.
    ''' </summary>
    Public Function getExportcdslBO(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcFranking As String, ByVal tcFromdate As String, ByVal tcTodate As String, ByVal tcExpTransmitted As String, ByVal tcInstaclient As String, ByVal gcksinsql As String) As String
        Try
            Dim lcsql As String = String.Empty
            ' Writes the method name and the selection number to the connection log on entry, so
            ' each log entry shows which query form was built.
            loclsconnect.WriteLog(StringResources.ReadString(235011) & System.Reflection.MethodBase.GetCurrentMethod().Name & StringResources.ReadString(235030) & CStr(tnAngleselection))
            ' A selection other than 1, 2 or 3 matches no case and leaves lcsql as String.Empty.
            ' The function then returns an empty string, or only the encrypted random suffix when
            ' gcksinsql matches.
            Select Case tnAngleselection
                Case 1
                    ' Selection 1 has two complete fragment sequences, picked by whether
                    ' tcFranking equals resource 223294. Both end by inserting tcDPID the same
                    ' way.
                    If tcFranking = StringResources.ReadString(223294) Then
                        lcsql = StringResources.ReadString(1587127)
                        lcsql = lcsql & StringResources.ReadString(1587313)
                        lcsql = lcsql & StringResources.ReadString(1587426)
                        lcsql = lcsql & StringResources.ReadString(1587568)
                        lcsql = lcsql & StringResources.ReadString(1587720)
                        lcsql = lcsql & StringResources.ReadString(1587872)
                        lcsql = lcsql & StringResources.ReadString(1588010)
                        lcsql = lcsql & StringResources.ReadString(1588180)
                        lcsql = lcsql & StringResources.ReadString(1588350)
                        lcsql = lcsql & StringResources.ReadString(1588429)
                        lcsql = lcsql & StringResources.ReadString(1588544)
                        lcsql = lcsql & StringResources.ReadString(1588615)
                        lcsql = lcsql & StringResources.ReadString(1588706)
                        ' Each single quote is doubled before tcDPID is embedded, which is the
                        ' standard SQL escaping for text placed inside a quoted literal. For
                        ' example, O'Neil becomes O''Neil.
                        lcsql = lcsql & StringResources.ReadString(1588797) & Replace(tcDPID, "'", "''") & StringResources.ReadString(751)
                    Else
                        lcsql = StringResources.ReadString(1588868)
                        lcsql = lcsql & StringResources.ReadString(1588991)
                        lcsql = lcsql & StringResources.ReadString(1589094)
                        lcsql = lcsql & StringResources.ReadString(1589211)
                        lcsql = lcsql & StringResources.ReadString(1589254)
                        lcsql = lcsql & StringResources.ReadString(1589317)
                        lcsql = lcsql & StringResources.ReadString(1589453)
                        lcsql = lcsql & StringResources.ReadString(1589532)
                        lcsql = lcsql & StringResources.ReadString(1589698)
                        lcsql = lcsql & StringResources.ReadString(1589781)
                        lcsql = lcsql & StringResources.ReadString(1589951)
                        lcsql = lcsql & StringResources.ReadString(1590058)
                        lcsql = lcsql & StringResources.ReadString(1590177)
                        lcsql = lcsql & StringResources.ReadString(1590329)
                        lcsql = lcsql & StringResources.ReadString(1590424)
                        lcsql = lcsql & StringResources.ReadString(1590545)
                        lcsql = lcsql & StringResources.ReadString(1590691)
                        lcsql = lcsql & StringResources.ReadString(1590841)
                        lcsql = lcsql & StringResources.ReadString(1590898)
                        lcsql = lcsql & StringResources.ReadString(1591021)
                        lcsql = lcsql & StringResources.ReadString(1591177)
                        lcsql = lcsql & StringResources.ReadString(1591278) & Replace(tcDPID, "'", "''") & StringResources.ReadString(751)
                    End If
                    ' Both dates must be non-empty for either bound to be added. With a from-date
                    ' and an empty to-date, no date filter is applied at all. And evaluates both
                    ' sides here, which is harmless for string comparisons.
                    If tcFromdate <> "" And tcTodate <> "" Then
                        lcsql = lcsql & StringResources.ReadString(1591351) & Replace(tcFromdate, "'", "''") & StringResources.ReadString(213618)
                        lcsql = lcsql & StringResources.ReadString(1591525) & Replace(tcTodate, "'", "''") & StringResources.ReadString(213618)
                    End If
                    ' Selections 1 and 2 finish with the same closing fragment, 1591699, whatever
                    ' branch was taken.
                    lcsql = lcsql & StringResources.ReadString(1591699)
                Case 2
                    ' Both selection 2 branches start with fragment 1591770, the same opening that
                    ' selection 3 uses. Only the franking branch appends tcInstaclient with
                    ' closing fragment 13870 and no transmitted filter.
                    If tcFranking = StringResources.ReadString(223294) Then
                        lcsql = StringResources.ReadString(1591770)
                        lcsql = lcsql & StringResources.ReadString(1591883)
                        lcsql = lcsql & StringResources.ReadString(1591994)
                        lcsql = lcsql & StringResources.ReadString(696054)
                        lcsql = lcsql & StringResources.ReadString(1592105)
                        lcsql = lcsql & StringResources.ReadString(1592152)
                        lcsql = lcsql & StringResources.ReadString(696265)
                        lcsql = lcsql & StringResources.ReadString(696324)
                        lcsql = lcsql & StringResources.ReadString(1592300)
                        lcsql = lcsql & StringResources.ReadString(1592363)
                        lcsql = lcsql & StringResources.ReadString(1592527)
                        lcsql = lcsql & StringResources.ReadString(1592606)
                        lcsql = lcsql & StringResources.ReadString(1592810)
                        lcsql = lcsql & StringResources.ReadString(1593026)
                        lcsql = lcsql & StringResources.ReadString(1593099)
                        lcsql = lcsql & StringResources.ReadString(1593196)
                        lcsql = lcsql & StringResources.ReadString(1593285) & Replace(tcDPID, "'", "''") & StringResources.ReadString(751)
                        ' tcInstaclient is escaped like tcDPID. This branch closes with a
                        ' different resource than the non-franking branch does.
                        lcsql = lcsql & StringResources.ReadString(1593358) & Replace(tcInstaclient, "'", "''") & StringResources.ReadString(13870)
                    Else
                        lcsql = StringResources.ReadString(1591770)
                        lcsql = lcsql & StringResources.ReadString(1593439)
                        lcsql = lcsql & StringResources.ReadString(1593552)
                        lcsql = lcsql & StringResources.ReadString(1593665)
                        lcsql = lcsql & StringResources.ReadString(821170)
                        lcsql = lcsql & StringResources.ReadString(1593706)
                        lcsql = lcsql & StringResources.ReadString(1593840)
                        lcsql = lcsql & StringResources.ReadString(196244)
                        lcsql = lcsql & StringResources.ReadString(1593905)
                        lcsql = lcsql & StringResources.ReadString(1594000)
                        lcsql = lcsql & StringResources.ReadString(1592810)
                        lcsql = lcsql & StringResources.ReadString(1594206)
                        lcsql = lcsql & StringResources.ReadString(1594356)
                        lcsql = lcsql & StringResources.ReadString(1594455) & Replace(tcDPID, "'", "''") & StringResources.ReadString(751)
                        lcsql = lcsql & StringResources.ReadString(1594530) & Replace(tcInstaclient, "'", "''") & StringResources.ReadString(751)
                        ' In the non-franking branch, tcExpTransmitted picks one of two trailing
                        ' fragments. Any value other than resource 23648 takes the second
                        ' fragment, including an empty string.
                        If tcExpTransmitted = StringResources.ReadString(23648) Then
                            lcsql = lcsql & StringResources.ReadString(1594613)
                        Else
                            lcsql = lcsql & StringResources.ReadString(1594678)
                        End If
                    End If
                    lcsql = lcsql & StringResources.ReadString(1591699)
                ' Selection 3 reuses the first six fragments of the selection 2 non-franking
                ' branch and then diverges. It ignores the franking flag, the dates, the client
                ' value and the transmitted flag.
                Case 3
                    lcsql = StringResources.ReadString(1591770)
                    lcsql = lcsql & StringResources.ReadString(1593439)
                    lcsql = lcsql & StringResources.ReadString(1593552)
                    lcsql = lcsql & StringResources.ReadString(1593665)
                    lcsql = lcsql & StringResources.ReadString(821170)
                    lcsql = lcsql & StringResources.ReadString(1593706)
                    lcsql = lcsql & StringResources.ReadString(1594725)
                    lcsql = lcsql & StringResources.ReadString(1594788)
                    lcsql = lcsql & StringResources.ReadString(1594950)
                    lcsql = lcsql & StringResources.ReadString(1595019)
                    lcsql = lcsql & StringResources.ReadString(1595189)
                    lcsql = lcsql & StringResources.ReadString(1595288)
                    lcsql = lcsql & StringResources.ReadString(1595371) & Replace(tcDPID, "'", "''") & StringResources.ReadString(751)
                    lcsql = lcsql & StringResources.ReadString(1595444)
            End Select
            ' This step runs after the Select, so it applies to every selection, including an
            ' unmatched one.
            If gcksinsql = StringResources.ReadString(2143) Then
                ' randomnum is a class-level field that is overwritten on each call. Rnd() yields
                ' a Single from 0 up to but not including 1, converted here to its string form,
                ' such as 0.7055475.
                randomnum = CStr(Rnd())
                lcsql = lcsql & StringResources.ReadString(2146) & randomnum
                ' The plain query is logged before encryption, and the encrypted text is logged
                ' after it. This lets both forms be matched up in the logs.
                Logger.WriteLog(LogCategory.AllLogs, StringResources.ReadString(2151) & lcsql)
                ' The encrypted form replaces lcsql, so callers receive the encrypted text rather
                ' than plain SQL whenever gcksinsql matches.
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, StringResources.ReadString(2184))
                Logger.WriteLog(LogCategory.AllLogs, StringResources.ReadString(2217) & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            ' The exception is handed to the connection object for handling instead of being
            ' rethrown here.
            loclsconnect.catchoperation(ex)
        End Try
        ' Reached only after an exception, provided catchoperation returns. Callers can tell a
        ' failure (Nothing) from an unmatched selection (an empty string).
        Return Nothing
    End Function
End Class
