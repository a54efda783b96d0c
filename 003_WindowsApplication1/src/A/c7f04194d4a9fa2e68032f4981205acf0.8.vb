' Three separate helpers live here. The first runs a query built from lookup strings and, for each
' ID it returns, sets a named property to False on matching layout items in three screens of
' ClientMasterEntryForm. The second appends a delimited text dump of a grid view's visible columns
' to a file. The third checks whether an FTP URL answers a request made with fixed credentials.
' The first helper needs the shared login fields, the data-string list and the mode flag set
' beforehand, and the form instance already built. Option Compare Text makes each string
' comparison with = here case-insensitive, including the late-bound ones.
Option Compare Text

Imports WindowsApplication1
Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0

    ''' <summary>
    ''' Returns True in every case, since its result is set once and never reset, and the ByRef
    ''' argument is only read. Work happens only when the argument matches the lookup string,
    ''' ignoring case.
    ''' </summary>
    Public Function c2091018bc1b2d6b51ceba63a2f106948(ByRef c3ead3b005a18a605b8219dea2571686f As String) As Boolean
        Dim l1 As String = ""
        Dim l3 As String = ""
        Dim loTable As DataTable
        Dim clForm As Object = Nothing
        Dim clRow As Object = Nothing

        c2091018bc1b2d6b51ceba63a2f106948 = True

        If c3ead3b005a18a605b8219dea2571686f = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61283) Then
            l1 = ""
            l1 += A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596600)

            ' The argument is known to equal the lookup string up to case, so the spliced text is
            ' that value in the caller's casing.
            l1 = l1 & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596788) & c3ead3b005a18a605b8219dea2571686f & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(14452)

            l1 += A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596841)

            l1 = l1 &
                  (A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6597131) & A.cf2fd4b0a9b1f2b5c5f32e94d8fce1433.Item(16) &
                  A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(764842))
            ' When the shared mode flag is 1, the query text is tagged, logged and encrypted
            ' before it is sent; any other value sends it as built. The same flag is also passed
            ' on to QueryDataTable.
            If A.ce4dc038864d223403afc3866e268177f = 1 Then
                ' Rnd returns a Single in [0, 1), and it is kept in a shared field so other code
                ' can read the value appended to this query.
                A.c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                l1 = l1 & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & A.c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                ' The log entry gets the text as built, because EncryptSql runs only after it.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Warning, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & l1)

                l1 = CCMService.Common.CommonCryptoEngine.EncryptSql(l1, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
            End If
            ' l3 is still empty at this point. Index 0 throws when
            ' mcDataStrings is Nothing or empty. A Nothing result leaves all
            ' three screens unchanged.
            loTable = A.DatabaseCalls.QueryDataTable(l1, A.mcLoginUserName, A.mcLoginPassword, A.mcDataStrings(0), l3, A.ce4dc038864d223403afc3866e268177f)
            If Not loTable Is Nothing Then
                If loTable.Rows.Count > 0 Then
                    ' Each returned row's ID column is trimmed, then every layout item of the
                    ' screen is scanned. An item qualifies when one named property equals a fixed
                    ' string and its control's named property equals the ID, both compared
                    ' case-insensitively. For example, an ID of " 12 " trims to "12" and matches a
                    ' control whose value is "12".
                    For lnX = 0 To loTable.Rows.Count - 1
                        Dim strID As String = loTable.Rows(lnX)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6235599)).ToString.Trim
                        ' Members are reached through CallByName, so a missing property raises a
                        ' late-binding error. Only the setter call sits inside Try, so a failure
                        ' in either read ends the method with an exception.
                        For Each clRow In A.c5cee90ca9ddb6f259a0662e586d356a3.c5d3e65d9f077e66e5cf0909b5987f3ff.ClientMasterEntryForm.loUsrLDDetails.LayoutControl1.Items
                            If CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596999), CallType.Get) = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6597016) Then
                                If CallByName(CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67097), CallType.Get), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71271), CallType.Get) = strID Then
                                    Try
                                        ' Writing False again is harmless, so an ID returned by
                                        ' several rows only repeats the same write. Errors from
                                        ' this setter are discarded and the scan goes on.
                                        CallByName(CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67097), CallType.Get), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67266), CallType.Let, False)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next


                    Next
                End If
            End If

            ' Same matching as the block above, applied to loUsrGenInfo's layout items.
            If Not loTable Is Nothing Then
                If loTable.Rows.Count > 0 Then
                    For lnX = 0 To loTable.Rows.Count - 1
                        Dim strID As String = loTable.Rows(lnX)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6235599)).ToString.Trim
                        For Each clRow In A.c5cee90ca9ddb6f259a0662e586d356a3.c5d3e65d9f077e66e5cf0909b5987f3ff.ClientMasterEntryForm.loUsrGenInfo.LayoutControl1.Items
                            If CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596999), CallType.Get) = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6597016) Then
                                If CallByName(CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67097), CallType.Get), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71271), CallType.Get) = strID Then
                                    Try
                                        CallByName(CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67097), CallType.Get), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67266), CallType.Let, False)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If

            ' Same matching applied to loUsrKRADetails. The three blocks are independent, so a
            ' screen with no matching item is simply left unchanged.
            If Not loTable Is Nothing Then
                If loTable.Rows.Count > 0 Then
                    For lnX = 0 To loTable.Rows.Count - 1
                        Dim strID As String = loTable.Rows(lnX)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6235599)).ToString.Trim
                        For Each clRow In A.c5cee90ca9ddb6f259a0662e586d356a3.c5d3e65d9f077e66e5cf0909b5987f3ff.ClientMasterEntryForm.loUsrKRADetails.LayoutControl1.Items
                            If CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596999), CallType.Get) = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6597016) Then
                                If CallByName(CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67097), CallType.Get), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71271), CallType.Get) = strID Then
                                    Try
                                        CallByName(CallByName(clRow, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67097), CallType.Get), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67266), CallType.Let, False)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Appends rather than overwrites, because the StreamWriter is opened with append set to True,
    ''' which also creates a missing file. A view with six or fewer rows writes nothing and returns
    ''' False, the function's default result.
    ''' </summary>
    Public Function ExportGridToTextFile(ByVal poExportView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pcExportFilePath As String, ByVal pcDelimiter As String) As Boolean
        Dim writer As System.IO.StreamWriter = Nothing
        Try
            If poExportView.RowCount > 6 Then
                writer = New System.IO.StreamWriter(pcExportFilePath, True)
                Dim strString As String = String.Empty

                strString = ""
                For i As Integer = 0 To poExportView.Columns.Count - 1
                    If poExportView.Columns(i).Visible = True Then
                        ' Each visible column's field name is followed by the delimiter, so the
                        ' header ends with a trailing delimiter. With visible A and C, hidden B
                        ' and delimiter ",", the header is "A,C,". Hidden columns are skipped in
                        ' both header and rows, which keeps them aligned.
                        strString = strString & poExportView.Columns(i).FieldName.ToString.Trim & pcDelimiter
                    End If
                Next
                writer.WriteLine(strString)

                For i As Integer = 0 To poExportView.RowCount - 1
                    strString = ""
                    For j As Integer = 0 To poExportView.Columns.Count - 1
                        If poExportView.Columns(j).Visible = True Then
                            ' A Nothing cell value makes ToString throw. The catch then closes the
                            ' writer and the function returns False, leaving the lines already
                            ' written in the file.
                            strString = strString & poExportView.GetRowCellValue(i, poExportView.Columns(j)).ToString.Trim & pcDelimiter
                        End If
                        strString = strString.Replace(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)).Trim
                        strString = strString.Replace(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6597226), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403))
                    Next
                    writer.WriteLine(strString)
                Next
                writer.Close()
                Return True
            End If
        Catch ex As Exception
            ' Closing here releases the file handle on failure. After ReportException receives the
            ' exception, the function returns False.
            If writer IsNot Nothing Then writer.Close()
            ReportException(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Returns True only if the server answers the request under the fixed credentials. Any
    ''' WebException, such as a refused login or a timeout, gives False.
    ''' </summary>
    Public Function IsFtpUrlReachable(ByVal pcFtpUrl As String) As Boolean
        Dim l1 As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3666406)
        Dim l2 As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6597235)
        Dim l3 As String = String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4697292), l2, l1)
        ' This runs before the Try. A malformed URL, or a non-FTP scheme whose request cannot be
        ' cast to FtpWebRequest, throws to the caller instead of returning False.
        Dim request As Net.FtpWebRequest = CType(Net.WebRequest.Create(pcFtpUrl), Net.FtpWebRequest)
        request.Method = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1130598)
        request.Credentials = New Net.NetworkCredential(l2, l1)
        Try
            ' The response is disposed at once by Using, since only its successful creation
            ' matters.
            Using response As Net.WebResponse = request.GetResponse()
                Return True
            End Using
        Catch ex As Net.WebException
            Return False
        End Try
    End Function
End Module
End Namespace
