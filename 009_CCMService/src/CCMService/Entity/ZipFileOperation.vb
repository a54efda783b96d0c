' Turns database query or stored-procedure results into an XML file and then a zip archive, and
' also unpacks archives. Each export method logs the request and asks the shared XMLOperation
' instance to write XML. It logs a ServiceError when that step reports failure, then hands the
' (path, success) tuple to WriteZipFile. WriteZipFile either returns a name-only ZipFileDetail or
' asks the shared Archive instance to build the archive. Both helper instances are created in the
' constructor and dropped by Dispose, so every call must come before Dispose.
Imports System.IO
Imports System.Text

Imports CCMService.Common

Namespace CCMService.Entity
Public Class ZipFileOperation : Implements IDisposable
    ''' <summary>
    ''' Used by WriteZipFile and ZiptoUnzip; Dispose sets it to Nothing, after which those calls
    ''' throw NullReferenceException.
    ''' </summary>
    Private gArchive As Archive = Nothing
    ''' <summary>
    ''' Writes the XML for every export method; Dispose clears it like gArchive.
    ''' </summary>
    Private gXmlOperation As XMLOperation = Nothing

    Public Sub New()
        gArchive = New Archive
        gXmlOperation = New XMLOperation
    End Sub

    ''' <summary>
    ''' A failed XML step is only logged, not thrown; the tuple still goes to WriteZipFile, which
    ''' then returns a ZipFileDetail holding only pcZipFileName. CObj makes the call bind to the
    ''' Object overload of WriteLogUsage.
    ''' </summary>
    Public Function DataTableToZipFile(pcQuery As String, ByRef pcErrorMsg As String, pcXmlFileName As String, pcZipFileName As String, ReqIdentity As RequestIdentity, Optional pDataType As XMLOperation.DataType = XMLOperation.DataType.DataTable) As ZipFileDetail
        WriteLogUsage(CObj(pcQuery), ReqIdentity)
        Dim lcXml As Tuple(Of String, Boolean) = gXmlOperation.WriteDataTableAsXml(pcQuery, pcErrorMsg, pcXmlFileName, pDataType)
        If lcXml.Item2 = False Then
            Dim lcServiceError As ServiceError = New ServiceError(pcErrorMsg, Enums.ErrorNumber.MERR0032, "DataTableToZipFile", "ZipFileOperation", "", "")
            Logger.WriteErrorLog(lcServiceError)
            lcServiceError = Nothing
        End If
        Return WriteZipFile(lcXml, pcZipFileName, ReqIdentity)

    End Function
    ''' <summary>
    ''' Same flow as DataTableToZipFile, but the caller's OracleConnection is passed through to the
    ''' XML step. The error is still recorded under the name DataTableToZipFile, so entries from
    ''' these paths look alike.
    ''' </summary>
    Public Function DataTableToZipFile_Async(p_oracleconnection As Oracle.ManagedDataAccess.Client.OracleConnection, pcQuery As String, ByRef pcErrorMsg As String, pcXmlFileName As String, pcZipFileName As String, ReqIdentity As RequestIdentity, Optional pDataType As XMLOperation.DataType = XMLOperation.DataType.DataTable) As ZipFileDetail
        WriteLogUsage(CObj(pcQuery), ReqIdentity)
        Dim lcXml As Tuple(Of String, Boolean) = gXmlOperation.WriteDataTableAsXml_Async(p_oracleconnection, pcQuery, pcErrorMsg, pcXmlFileName, pDataType)
        If lcXml.Item2 = False Then
            Dim lcServiceError As ServiceError = New ServiceError(pcErrorMsg, Enums.ErrorNumber.MERR0032, "DataTableToZipFile", "ZipFileOperation", "", "")
            Logger.WriteErrorLog(lcServiceError)
            lcServiceError = Nothing
        End If
        Return WriteZipFile(lcXml, pcZipFileName, ReqIdentity)

    End Function

    ''' <summary>
    ''' Same flow again, with username, password and datastring passed through to XMLOperation; only
    ''' the query text goes into the usage log.
    ''' </summary>
    Public Function DirectDataTableToZipFile(pcQuery As String, username As String, password As String, datastring As String, ByRef pcErrorMsg As String, pcXmlFileName As String, pcZipFileName As String, ReqIdentity As RequestIdentity, Optional pDataType As XMLOperation.DataType = XMLOperation.DataType.DataTable) As ZipFileDetail
        WriteLogUsage(CObj(pcQuery), ReqIdentity)
        Dim lcXml As Tuple(Of String, Boolean) = gXmlOperation.DirectDataTable_WriteDataTableAsXml(pcQuery, username, password, datastring, pcErrorMsg, pcXmlFileName, pDataType)
        If lcXml.Item2 = False Then
            Dim lcServiceError As ServiceError = New ServiceError(pcErrorMsg, Enums.ErrorNumber.MERR0032, "DataTableToZipFile", "ZipFileOperation", "", "")
            Logger.WriteErrorLog(lcServiceError)
            lcServiceError = Nothing
        End If
        Return WriteZipFile(lcXml, pcZipFileName, ReqIdentity)

    End Function
    ''' <summary>
    ''' Each entry of pMultipleSql is logged followed by ';' before the list is passed to
    ''' WriteDataSetAsXml; a failure is logged as MERR0051.
    ''' </summary>
    Public Function DataSetToZip(pMultipleSql As ArrayList, ByRef pcErrorMsg As String, pcXmlFileName As String, pcZipFileName As String, ReqIdentity As RequestIdentity) As ZipFileDetail
        WriteLogUsage(pMultipleSql, ReqIdentity)
        Dim lcXml As Tuple(Of String, Boolean) = gXmlOperation.WriteDataSetAsXml(pMultipleSql, pcErrorMsg, pcXmlFileName)
        If lcXml.Item2 = False Then
            Dim lcServiceError As ServiceError = New ServiceError(pcErrorMsg, Enums.ErrorNumber.MERR0051, "DataSetToZip", "ZipFileOperation", "", "")
            Logger.WriteErrorLog(lcServiceError)
            lcServiceError = Nothing
        End If
        Return WriteZipFile(lcXml, pcZipFileName, ReqIdentity)
    End Function

    Public Function ProcedureTempToZip(spName As String, paramList As ArrayList, pcalledFrom As Long, pTempTables As ArrayList, pcXmlFileName As String, pcZipFileName As String, ByRef procmsg As String, ReqIdentity As RequestIdentity) As ZipFileDetail
        ' The DataSet and success flag come back together, and procmsg is logged at DEBUG whether
        ' or not the call succeeded.
        Dim lcDs As Tuple(Of DataSet, Boolean) = [Shared].AppPaths.ProcedureExecutor.LD_ExecProcedureTemp(spName, paramList, pcalledFrom, pTempTables, procmsg)
        Logger.WriteLog(LogCategory.DEBUG, String.Format("Call proc in Webservice method->{0}", procmsg))
        If lcDs.Item2 = False Then
            Dim lcServiceError As ServiceError = New ServiceError(procmsg, Enums.ErrorNumber.MERR0070, "ProcedureTempToZip", "ZipFileOperation", "", "")
            Logger.WriteErrorLog(lcServiceError)
            lcServiceError = Nothing
        End If

        Dim lcXml As Tuple(Of String, Boolean)
        ' A DataSet returned with a False flag is still zipped. With no DataSet the function
        ' reaches End Function without Return, so the caller receives Nothing.
        If Not lcDs.Item1 Is Nothing Then
            lcXml = gXmlOperation.WriteDataSetAsXml(lcDs.Item1, pcXmlFileName)
            Return WriteZipFile(lcXml, pcZipFileName, ReqIdentity)
        Else

        End If
    End Function
    Public Function ProcedureTempToZip_Async(spName As String, paramList As ArrayList, pcalledFrom As Long, pTempTables As ArrayList, pcXmlFileName As String, pcZipFileName As String, ByRef pcErrorMsg As String, ReqIdentity As RequestIdentity, p_oracleconnection As Oracle.ManagedDataAccess.Client.OracleConnection) As ZipFileDetail
        ' No connection is opened here; p_oracleconnection is handed straight to the executor.
        Dim lcDs As Tuple(Of DataSet, Boolean) = [Shared].AppPaths.ProcedureExecutor.LD_ExecProcedureTempAsync(spName, paramList, pcalledFrom, pTempTables, p_oracleconnection)

        ' The message is read from the executor's shared gcMessage after the call, so it reflects
        ' the latest execution through that shared object.
        pcErrorMsg = [Shared].AppPaths.ProcedureExecutor.gcMessage

        Logger.WriteLog(LogCategory.DEBUG, "Call proc in Webservice method->" & pcErrorMsg)
        If lcDs.Item2 = False Then
            Dim lcServiceError As ServiceError = New ServiceError(pcErrorMsg, Enums.ErrorNumber.MERR0070, "ProcedureTempToZip", "ZipFileOperation", "", "")
            Logger.WriteErrorLog(lcServiceError)
            lcServiceError = Nothing
        End If
        Dim lcXml As Tuple(Of String, Boolean)
        ' As in ProcedureTempToZip, a missing DataSet makes the result Nothing.
        If Not lcDs.Item1 Is Nothing Then
            lcXml = gXmlOperation.WriteDataSetAsXml(lcDs.Item1, pcXmlFileName)
            Return WriteZipFile(lcXml, pcZipFileName, ReqIdentity)
        Else

        End If
    End Function

    ''' <summary>
    ''' Paths are joined with a backslash, so directory C:\out and zipfilename a.zip give
    ''' C:\out\a.zip. Files are extracted with OverWrite.IfNewer, and then Kill deletes the archive
    ''' itself. The result is always True, and failures surface as exceptions. The ByRef arguments
    ''' are never changed.
    ''' </summary>
    Public Function ZiptoUnzip(ByRef zipfilename As String, ByRef directory As String) As Boolean
        Logger.WriteLog(LogCategory.DEBUG, "ZiptoUnzip Request while unziping the extracted file" & directory & "\" & zipfilename & "and my extracted directoty is" & directory)
        gArchive.UnZipToDirectory(directory & "\" & zipfilename, directory, Archive.OverWrite.IfNewer)
        Kill(directory & "\" & zipfilename)
        Return True

    End Function
    Private Function WriteZipFile(pcXmlFileInfo As Tuple(Of String, Boolean), pcZipFileName As String, puserCreden As RequestIdentity) As ZipFileDetail
        ' A False flag means the XML was not written, so no archive is built and only the
        ' requested name is returned.
        If Not pcXmlFileInfo.Item2 Then
            Return New ZipFileDetail(pcZipFileName)
        Else
            Dim lcFullPath As String = pcXmlFileInfo.Item1
            Dim lcErrMsg As String = String.Format("Error while generating zip file:{0}.Not able to create XML:{1}", pcZipFileName, lcFullPath)
            ' The String overload of WriteLogUsage embeds this text where a query would normally
            ' appear.
            WriteLogUsage(lcErrMsg, puserCreden)
            ' Item1 supplies the XML path that is archived under the requested zip name.
            Return gArchive.GetArchiveFile(lcFullPath, pcZipFileName, True, True)
        End If
    End Function
    Private Sub WriteLogUsage(pcQuery As String, puserCreden As RequestIdentity)
        ' Only WriteZipFile reaches this overload; its text separates the IP and the message with
        ' ':'.
        Dim lcMsg As String = String.Format("Request for ZIP from webservice:DataTableToZipFile.Query is being sent by  User:{0} from Machine {1} having IP {2}:{3}", puserCreden.UserName, puserCreden.MachineName, puserCreden.MachineIp, pcQuery)
        Logger.WriteLog(LogCategory.USAGE, lcMsg)
    End Sub
    Private Sub WriteLogUsage(pcQuery As Object, puserCreden As RequestIdentity)
        Dim lcString As New StringBuilder
        Dim lcLog As String = String.Format("Request for ZIP from webservice.Query is being sent by  User:{0} from Machine {1} having IP {2}", puserCreden.UserName, puserCreden.MachineName, puserCreden.MachineIp)
        lcString.Append(lcLog)
        ' A string is appended directly after the IP with no separator. In an ArrayList, each item
        ' is followed by ';', so {"A","B"} gives "...IPA;B;". Any other type logs only the header.
        If TypeOf pcQuery Is String Then
            lcString.Append(pcQuery)
        ElseIf TypeOf pcQuery Is ArrayList Then
            ' The loop variable reuses pcQuery, but the collection is evaluated once before
            ' iterating, so reassigning it does not affect the loop.
            For Each pcQuery In CType(pcQuery, ArrayList)
                lcString.Append(pcQuery & ";")
            Next
        End If
        Logger.WriteLog(LogCategory.USAGE, lcString.ToString())
        lcString = Nothing
    End Sub


#Region " IDisposable Support "
    Private disposed As Boolean = False ' To detect redundant calls
    'Implement IDisposable. Do not make this method Overridable.
    'A derived class should not be able to override this method.
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Disposal only drops the two helper references; the flag is set afterwards, so repeated
        ' calls do nothing.
        If Not Me.disposed Then
            If disposing Then
                gArchive = Nothing
                gXmlOperation = Nothing
            End If
        End If
        Me.disposed = True
    End Sub

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' The public Dispose always passes True, so the branch that clears the helpers is the one
        ' taken.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
End Namespace
