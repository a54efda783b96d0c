Option Compare Text

Imports System.Net
Imports DevExpress.XtraGrid.Views.Grid

Partial Module generalmodule
    ''' <summary>
    ''' Writes only when the grid has more than 60000 rows. Otherwise, or after an exception, it
    ''' returns False with nothing written.
    ''' </summary>
    Public Function convertgridtocsv(ByVal grvw As GridView, ByVal lcfilename As String, ByVal lcfileseparator As String) As Boolean
        Dim objWriter As System.IO.StreamWriter = Nothing
        Try
            If grvw.RowCount > 60000 Then
                ' Opened in append mode, so an existing file is extended and gets a second header
                ' rather than being replaced.
                objWriter = New System.IO.StreamWriter(lcfilename, True)
                Dim tmpstring As String = String.Empty
                tmpstring = ""
                Dim llcount, lltotalcount, llcount1, lltotalcount1 As Integer
                For llcount = 0 To grvw.Columns.Count - 1
                    ' Every field, the last included, is followed by the separator, so each line
                    ' ends with one.
                    tmpstring = tmpstring + grvw.Columns.Item(llcount).FieldName.ToString.Trim + lcfileseparator
                Next
                objWriter.WriteLine(tmpstring)
                For lltotalcount = 0 To grvw.RowCount - 1
                    tmpstring = ""
                    For llcount1 = 0 To grvw.Columns.Count - 1
                        tmpstring = tmpstring + grvw.GetRowCellValue(lltotalcount, grvw.Columns.Item(llcount1)).ToString.Trim + lcfileseparator
                    Next
                    objWriter.WriteLine(tmpstring)
                Next
                objWriter.Close()
                Return True
            End If
        Catch ex As Exception
            ' The writer is closed before reporting so the file handle is released.
            If objWriter IsNot Nothing Then objWriter.Close()
            CatchOperations(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Any WebException, such as a missing path, refused login or unreachable host, gives False.
    ''' Other exceptions propagate.
    ''' </summary>
    Function DirectoryExists(ByVal directory As String) As Boolean

        Dim request = DirectCast(WebRequest.Create(directory), FtpWebRequest)

        request.Method = WebRequestMethods.Ftp.ListDirectory
        request.Credentials = New NetworkCredential("user", "pass")

        Try
            ' Disposing the response closes the FTP connection.
            Using request.GetResponse()
                Return True
            End Using
        Catch ex As WebException
            Return False
        End Try

    End Function
End Module
