' Runs a chain of database procedures for one code ID, screen by screen and item by item, and
' reports how each item ended. The main query gives the screens; each screen's query gives a
' delimited item list; each item is then looked up for its procedure setup. If a setup is found,
' the item's parameters are built, its procedure is run into a temp table, and its result is
' checked; a check that passes triggers a follow-up procedure. Every lookup goes through the same
' steps: add a random tail, log, encrypt with CommonCryptoEngine.EncryptSql, then run it with
' GetDataTable_Auto on ReportingAndEngCon. A summary string and a detail string grow as the items
' are processed, and both are returned in a tuple with a success flag.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService


    ''' <summary>
    ''' Replaced with a new, empty list at the start of every ProcessScreenProcedures call, so
    ''' nothing in it carries over between calls.
    ''' </summary>
    Private glstReportingEntry As System.Collections.ArrayList
    ''' <summary>
    ''' Connection setting passed to every query and procedure call in ProcessScreenProcedures, so
    ''' it must be set before that method runs.
    ''' </summary>
    Dim ReportingAndEngCon As String
    ''' <summary>
    ''' Gives lcScrID its starting value, which each row of the main query then overwrites.
    ''' </summary>
    Dim strCurrentLoggedUser As String

    ''' <summary>
    ''' Returns (success, summary, detail). pCon is used only by ValidateProcedureResult, pOption
    ''' only by BuildProcedureParams, and pSerialNo only by the follow-up procedure.
    ''' </summary>
    Private Function ProcessScreenProcedures(pCon As OracleConnection, pCodeID As String, pSerialNo As Integer, pOption As String) As System.Tuple(Of Boolean, String, String)
        LogMessage(LogCategory.Debug, "" & pCodeID)
        Dim lcScrID As String = strCurrentLoggedUser
        Dim lcProcSetup As String = String.Empty
        Dim lcFilter As String = ""
        Dim lcCondition As String = "" & lcFilter
        Dim lcKey As String = String.Empty
        Dim lcProcName As String = String.Empty
        Dim lcValue1 As String = String.Empty
        Dim lcValue2 As String = String.Empty
        Dim lcValue3 As String = String.Empty
        Dim lcValue4 As String = String.Empty
        Dim blnSuccess As Boolean = False
        Dim lcResult As String = ""
        Dim lcTemp As String = ""
        Dim lcDetail As String = ""
        Dim lcTemp2 As String = ""

        ' Reset before the Try, so the field is replaced even when the method later fails.
        glstReportingEntry = New ArrayList()
        Try
            LogMessage(LogCategory.Debug, "")
            Dim dtMain As New DataTable
            Dim strQueryMain As String = "" & pCodeID & ""
            ' Rnd gives a Single in [0, 1). Adding it as a tail makes each query text differ from
            ' the one before, and the same steps repeat before every query in this method.
            RandomNum = CStr(Rnd())
            strQueryMain = strQueryMain & " /* RandomNum = " & RandomNum
            Logger.WriteLog(LogCategory.Debug, "GetDataTable (to be encrypted) = " & strQueryMain)
            strQueryMain = CommonCryptoEngine.EncryptSql(strQueryMain, "GetDataTable_Auto")
            dtMain = GetDataTable_Auto(strQueryMain, ReportingAndEngCon)
            ' If there are no screen rows, both loops are skipped, and the method returns False
            ' with an empty summary and detail.
            If dtMain.Rows.Count > 0 Then
                For idx As Integer = 0 To dtMain.Rows.Count - 1
                    lcScrID = dtMain.Rows(idx)("").ToString().Trim()
                    Dim lcList As String = ""
                    Dim strQuery As String = ""
                    strQuery &= ""
                    strQuery &= ""
                    strQuery &= ""
                    strQuery &= ""
                    strQuery = strQuery & "" & lcScrID & ""
                    strQuery = strQuery & "" & pCodeID & ""
                    strQuery &= ""
                    LogMessage(LogCategory.Debug, "" & strQuery)
                    RandomNum = CStr(Rnd())
                    strQuery = strQuery & " /* RandomNum = " & RandomNum
                    Logger.WriteLog(LogCategory.Debug, "GetDataTable (to be encrypted) = " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "GetDataTable_Auto")
                    Dim dtList As New DataTable
                    dtList = GetDataTable_Auto(strQuery, ReportingAndEngCon)
                    ' If the list query returns nothing, lcList stays empty, and the screen is
                    ' written to the summary with no items under it.
                    If dtList IsNot Nothing AndAlso dtList.Rows.Count > 0 Then lcList = dtList.Rows(0)("").ToString().Trim()
                    LogMessage(LogCategory.Debug, "" & lcList & "" & pCodeID)
                    lcResult &= IIf(lcResult.Trim() = "", "", "") & lcScrID & ""
                    If lcList.Trim() = "" Then
                        lcResult &= ""
                    Else
                        ' A limit of -1 means the list is split into all its parts;
                        ' CompareMethod.Binary makes the delimiter match case-sensitive.
                        Dim arrItems As String() = Split(lcList, "", -1, CompareMethod.Binary)
                        Dim intCount As Integer = 0
                        For Each item As String In arrItems
                            Dim lcSql As String
                            Dim dtTemp As New DataTable
                            Dim blnFound As Boolean = False
                            LogMessage(LogCategory.Debug, "" & item & "" & pCodeID)
                            lcSql = ""
                            lcSql = "" & Trim(item) & ""
                            lcSql = lcSql & "" & pCodeID & ""
                            RandomNum = CStr(Rnd())
                            lcSql = lcSql & " /* RandomNum = " & RandomNum
                            Logger.WriteLog(LogCategory.Debug, "GetDataTable (to be encrypted) = " & lcSql)
                            lcSql = CommonCryptoEngine.EncryptSql(lcSql, "GetDataTable_Auto")
                            dtTemp = GetDataTable_Auto(lcSql, ReportingAndEngCon)
                            If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                                If CheckForNull(Of String)(CallByName(dtTemp.Rows(0)(""), "", CallType.Get)) = "" Then blnFound = True
                            End If
                            lcSql = ""
                            lcSql = "" & item & ""
                            RandomNum = CStr(Rnd())
                            lcSql = lcSql & " /* RandomNum = " & RandomNum
                            Logger.WriteLog(LogCategory.Debug, "GetDataTable (to be encrypted) = " & lcSql)
                            lcSql = CommonCryptoEngine.EncryptSql(lcSql, "GetDataTable_Auto")
                            dtTemp = GetDataTable_Auto(lcSql, ReportingAndEngCon)
                            lcProcSetup = String.Empty
                            ' lcProcSetup is cleared first, so a setup left over from the previous
                            ' item cannot be used when this lookup returns no row.
                            If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                                lcProcSetup = CStr(CheckForNull(Of String)(CallByName(dtTemp.Rows(0)(""), "", CallType.Get)))
                                lcValue4 = CStr(CheckForNull(Of String)(dtTemp.Rows(0)("")))
                            End If
                            ' An item with no procedure setup is written to both strings and
                            ' skipped, so blnSuccess stays unchanged.
                            If String.IsNullOrEmpty(lcProcSetup) Then
                                lcResult = lcResult & item & ""
                                lcDetail = lcDetail & item & ""
                            Else
                                lcSql = ""
                                lcSql = "" & lcScrID & "" & item & ""
                                RandomNum = CStr(Rnd())
                                lcSql = lcSql & " /* RandomNum = " & RandomNum
                                Logger.WriteLog(LogCategory.Debug, "GetDataTable (to be encrypted) = " & lcSql)
                                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "GetDataTable_Auto")
                                dtTemp = GetDataTable_Auto(lcSql, ReportingAndEngCon)
                                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                                    lcValue1 = CStr(CheckForNull(Of String)(Trim(CStr(dtTemp.Rows(0)("")))))
                                    lcValue2 = CStr(CheckForNull(Of String)(Trim(CStr(dtTemp.Rows(0)("")))))
                                    lcValue3 = CStr(CheckForNull(Of String)(Trim(CStr(dtTemp.Rows(0)("")))))
                                End If
                                ' lcKey is built from the code ID and the trimmed item. It is
                                ' passed to BuildProcedureParams and ValidateProcedureResult, and
                                ' written into the detail when the procedure call reports a
                                ' problem.
                                lcKey = "" & pCodeID & "" & item.Trim() & ""
                                Dim lstParams As New ArrayList
                                ' When BuildProcedureParams returns False, only an error log is
                                ' written: neither string gets an entry for this item, and
                                ' blnSuccess stays unchanged. The procedure run next is the name
                                ' held in lcProcName after this call.
                                If Not BuildProcedureParams(lstParams, lcProcName, lcProcSetup, lcScrID, pCodeID, item, lcKey, pOption) Then
                                    LogMessage(LogCategory.Error, "" & item & "")
                                Else
                                    Dim lcTempTable As String = ""
                                    Dim lstTempTables As New ArrayList
                                    ' The list holds one temp-table entry, which is passed to
                                    ' ExecuteProcedureTemp_Auto.
                                    lstTempTables.Add(lcTempTable)
                                    LogMessage(LogCategory.Debug, "")
                                    Dim lcError As String = String.Empty
                                    Try
                                        Dim dsResult As New DataSet
                                        dsResult = ExecuteProcedureTemp_Auto(lcProcName, lstParams, 1L, lstTempTables, lcError, ReportingAndEngCon)
                                        LogMessage(LogCategory.Debug, lcError)
                                        ' The first two characters of lcError act as a status
                                        ' code. Any other code writes the rest of the message,
                                        ' from the third character on, to the summary, and
                                        ' Continue For moves straight to the next item.
                                        If lcError.Substring(0, 2) <> "" Then
                                            lcResult = lcResult & item & "" & lcError.ToString().Trim().Substring(2) & ""
                                            lcDetail = lcDetail & item & "" & lcKey & ""
                                            Continue For
                                        End If
                                        Dim dtResult As DataTable = Nothing
                                        If dsResult IsNot Nothing Then dtResult = dsResult.Tables(0)
                                        ' The branches below are chosen by what lcError contains:
                                        ' validation, a message read from the first result row, or
                                        ' else the raw lcError text.
                                        If lcError.IndexOf("") >= 0 Then
                                            ' Item2 of the returned tuple is the pass flag and
                                            ' Item1 is the message. pCon is passed on here.
                                            Dim tplCheck As System.Tuple(Of String, Boolean) = ValidateProcedureResult(pCodeID, item, lcProcSetup, lcKey, pCon, lcScrID)
                                            LogMessage(LogCategory.Debug, "" & item & "" & tplCheck.Item2.ToString() & "" & tplCheck.Item1.ToString())
                                            ' blnSuccess is overwritten by every item that reaches
                                            ' validation, so the last one decides. Example: item A
                                            ' passes and then item B fails, so the method returns
                                            ' False.
                                            If Not tplCheck.Item2 Then
                                                blnSuccess = False
                                                lcDetail = lcDetail & item & "" & tplCheck.Item1.Replace("", "").Replace("", "") & ""
                                                lcResult = lcResult & item & "" & tplCheck.Item1.Replace("", "").Replace("", "") & ""
                                            Else
                                                blnSuccess = True
                                                lstParams = New ArrayList
                                                Dim lcProcResult As String
                                                With lstParams
                                                    .Add("")
                                                    .Add("" & CStr(pSerialNo))
                                                    .Add("" & lcScrID)
                                                    .Add("" & item.Trim())
                                                    .Add("")
                                                End With
                                                ' The follow-up procedure receives the serial
                                                ' number, the screen and the trimmed item. Its
                                                ' result uses the same two-character status prefix
                                                ' as lcError.
                                                lcProcResult = ExecuteProcedure_Async("", lstParams, 1L, ReportingAndEngCon, True)
                                                If lcProcResult.Substring(0, 2) <> "" Then lcResult = lcResult & item & "" & lcProcResult.Substring(2) & ""
                                                lcDetail = lcDetail & item & ""
                                                lcResult = lcResult & item & ""
                                            End If
                                        ElseIf lcError.IndexOf("") >= 0 Then
                                            lcResult = lcResult & item & "" & dtResult.Rows(0)("").ToString().Trim().Replace("", "").Replace("", "") & ""
                                            lcDetail = lcDetail & item & "" & dtResult.Rows(0)("").ToString().Trim().Replace("", "").Replace("", "") & ""
                                        Else
                                            lcResult = lcResult & item & ""
                                            lcDetail = lcDetail & item & "" & lcError.Replace("", "").Replace("", "") & ""
                                        End If
                                    Catch exInner As Exception
                                        LogMessage(LogCategory.Error, "" & pCodeID & "" & exInner.Message & "" & exInner.StackTrace)
                                        lcResult = lcResult & item & "" & exInner.Message.Replace("", "").Replace("", "") & ""
                                        lcDetail = lcDetail & item & "" & exInner.Message.Replace("", "").Replace("", "") & ""
                                    End Try
                                End If
                            End If
                        Next
                    End If
                Next
            End If
            If blnSuccess Then
                ' Trim and then TrimEnd remove the trailing separator commas. For example,
                ' "S1,A,B,," becomes "S1,A,B". The detail string is returned untrimmed.
                Return New System.Tuple(Of Boolean, String, String)(True, lcResult.Trim().TrimEnd(New Char() {","c}), lcDetail)
            End If
            Return New System.Tuple(Of Boolean, String, String)(False, lcResult.Trim().TrimEnd(New Char() {","c}), lcDetail)
        Catch ex As Exception
            ' An error outside the per-item Try drops all the text built so far and returns False
            ' with an empty summary and detail.
            LogMessage(LogCategory.Error, "" & pCodeID & "" & ex.Message)
            Return New System.Tuple(Of Boolean, String, String)(False, "", "")
        End Try
    End Function

End Class
