Option Compare Text

Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo
Imports System.Net
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls

Imports System.Data.Common
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraBars.Ribbon

Partial Module generalmodule

    ''' <summary>
    ''' Only acts when lctabname is "LD" (case-insensitive under Option Compare Text), and always
    ''' returns True. Each control named in the query is disabled on the LD, general-info and KRA
    ''' layouts.
    ''' </summary>
    Public Function setdummydisable(ByRef lctabname As String) As Boolean
        Dim ldtcontroldetails As DataTable
        Dim gcErrms, lcstr, lccontrolname As String
        Dim llreturn As Boolean = True
        lcstr = "" : gcErrms = ""
        If lctabname = "LD" Then
            ' Single quotes in the company code are doubled so it stays a valid literal. Rows
            ' under '0000' are matched together with the current company's rows.
            lcstr = "" : lcstr += "Select ccontrolcaption,cprogramselected,CCONTROLNAME,ncolumnindex,CMANDATORY from tblcolumns " : lcstr += _
                "where cprogramselected = '" & lctabname & "' " : lcstr += "and upper(coperator) = 'ZENSATRO'  " : _
                lcstr += "and CDUMMYFIELD = 'Y'  and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"
            ldtcontroldetails = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), gcErrms)
            If ldtcontroldetails IsNot Nothing Then
                If ldtcontroldetails.Rows.Count > 0 Then
                    Dim x As Integer
                    For x = 0 To ldtcontroldetails.Rows.Count - 1
                        ' The name is trimmed so padding in the stored value does not stop it
                        ' matching the control's Name.
                        lccontrolname = ldtcontroldetails.Rows(x)("CCONTROLNAME").ToString.Trim
                        Dim loitem, loctrl As Object
                        For Each loitem In FrmClientMaster_New.loUsrLDDetails.LayoutControl1.Items
                            ' Only LayoutControlItem entries host a control. Other layout items
                            ' are skipped before .control is touched late-bound.
                            If loitem.typename = "LayoutControlItem" Then
                                If loitem.control.name = lccontrolname Then
                                    ' Errors are swallowed so one control that cannot be disabled
                                    ' does not stop the rest.
                                    Try
                                        loitem.control.enabled = False
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
            ' The same rows are applied again to the general-info layout.
            If ldtcontroldetails IsNot Nothing Then
                If ldtcontroldetails.Rows.Count > 0 Then
                    Dim x As Integer
                    For x = 0 To ldtcontroldetails.Rows.Count - 1
                        lccontrolname = ldtcontroldetails.Rows(x)("CCONTROLNAME").ToString.Trim
                        Dim loitem, loctrl As Object
                        For Each loitem In FrmClientMaster_New.loUsrGenInfo.LayoutControl1.Items
                            If loitem.typename = "LayoutControlItem" Then
                                If loitem.control.name = lccontrolname Then
                                    Try
                                        loitem.control.enabled = False
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
            If ldtcontroldetails IsNot Nothing Then
                If ldtcontroldetails.Rows.Count > 0 Then
                    Dim x As Integer
                    For x = 0 To ldtcontroldetails.Rows.Count - 1
                        lccontrolname = ldtcontroldetails.Rows(x)("CCONTROLNAME").ToString.Trim
                        Dim loitem, loctrl As Object
                        For Each loitem In FrmClientMaster_New.loUsrKRADetails.LayoutControl1.Items
                            If loitem.typename = "LayoutControlItem" Then
                                If loitem.control.name = lccontrolname Then
                                    Try
                                        loitem.control.enabled = False
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        End If
        Return llreturn
    End Function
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
