' Builds the ordered list of SQL statement texts for one processing step of the partial
' DataService class and reports whether it could. Statements are appended to the caller's list, so
' the list's order is the order they are added. Ten shared statements come first, built from the
' code, mode and remark arguments and the class's mcUserId and mcBranchCode values. After them
' come statements chosen by entryType, built mostly from account and mnCompanyNo. A user message
' is set for the chosen case.
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' sqlList is appended to and never cleared, so entries the caller already placed in it stay
    ''' ahead of the new ones. message is only assigned when entryType matches a case; otherwise it
    ''' keeps the caller's value.
    ''' </summary>
    Private Function BuildProcessSql(ByRef sqlList As ArrayList, ByRef message As String, entryType As String, code As String, account As String, mode As String, _
                                     remark As String, flag As String) As Boolean
        Try
            ' These ten statements are added for every entryType before the Select Case runs, so
            ' they are already in sqlList even when the method later returns False.
            sqlList.Add("")
            sqlList.Add("" & code)
            sqlList.Add("" & mcUserId)
            sqlList.Add("")
            sqlList.Add("")
            sqlList.Add("" & mcBranchCode)
            sqlList.Add("" & mode)
            sqlList.Add("" & remark)
            sqlList.Add("")
            sqlList.Add("")

            ' Each branch appends its own statements after the shared ten and sets message. Most
            ' branches follow one shape: a text joined with the number 1, a fixed statement,
            ' account joined into two entries in a row, then mnCompanyNo, then one to four more
            ' fixed statements.
            Select Case entryType
                Case "", ""
                    ' The integer 1 is turned into its string form by the & operator before it is
                    ' joined to the text.
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    sqlList.Add("")
                    sqlList.Add("")
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    message = ""
                ' Both entryType and mode are written to the debug log before anything is added.
                ' This branch differs from the common shape: two entries use 1, mnCompanyNo is not
                ' added, flag picks one statement, and mode picks a group of three statements and
                ' the message.
                Case "", ""
                    WriteLog(LogCategory.Debug, "" & entryType)
                    WriteLog(LogCategory.Debug, "" & mode)
                    sqlList.Add("" & 1)
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("")
                    ' flag is compared as a string for equality, and exactly one of the two
                    ' statements is added either way.
                    If flag = "" Then
                        sqlList.Add("")
                    Else
                        sqlList.Add("")
                    End If
                    If mode = "" Then
                        sqlList.Add("")
                        sqlList.Add("")
                        sqlList.Add("")
                        message = ""
                    Else
                        sqlList.Add("")
                        sqlList.Add("")
                        sqlList.Add("")
                        message = ""
                    End If
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    message = ""
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("" & mnCompanyNo)
                    sqlList.Add("")
                    sqlList.Add("")
                    sqlList.Add("")
                    message = ""
                ' Same shape as the logged branch that tests mode, but nothing is logged and mode
                ' plays no part. flag picks one statement, then two fixed statements and the
                ' message always follow.
                Case ""
                    sqlList.Add("" & 1)
                    sqlList.Add("" & 1)
                    sqlList.Add("")
                    sqlList.Add("" & account)
                    sqlList.Add("" & account)
                    sqlList.Add("")
                    If flag = "" Then
                        sqlList.Add("")
                    Else
                        sqlList.Add("")
                    End If
                    sqlList.Add("")
                    sqlList.Add("")
                    message = ""
                ' An entryType no case matches returns False. The ten shared entries stay in
                ' sqlList and message is left untouched.
                Case Else
                    Return False
            End Select
            Return True
        Catch ex As Exception
            WriteLog(LogCategory.Error, ex.Message)
            Return False
        End Try
    End Function

End Class
