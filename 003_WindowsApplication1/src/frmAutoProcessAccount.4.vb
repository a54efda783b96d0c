' Builds text fragments for saving account-processing records, and writes a stored-procedure call
' to a script file in the user's folder. GenerateUpdateSave chooses a fragment by mode, joining
' the current time in one of two formats, sometimes a code or name, and the number held in
' lclvsaveautonumber, so that field must be set before the call. WriteParamInFile turns a
' procedure name and its arguments into one EXEC line followed by GO. Option Compare Text makes
' every string comparison here case-insensitive, including the mode checks.
Option Compare Text

Imports System.Text
Imports System.IO
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraSpreadsheet.Forms
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraCharts.Native
Imports DevExpress.Utils
Imports System.Data.Common

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Number shared by the save routines; GenerateUpdateSave converts it with Convert.ToInt32 and
    ''' formats it in general format, so 42 becomes "42".
    ''' </summary>
    Dim lclvsaveautonumber As Integer

#Region "Saving Function"
    Private Function GenerateUpdateSave(ByVal mode As String, ByVal ccode As String, ByVal cname As String, ByVal gccode As String, ByVal gcname As String) As String
        Try
            Dim lcreturnvalue As String = String.Empty
            Dim lcscdate As String
            Dim lcmscdate As String
            Dim lckaryawannumber As String
            ' One timestamp is year-first and the other month-first; each case below picks the
            ' format its fragment needs.
            lcscdate = Now.ToString("yyyy-MM-dd HH:mm:ss")
            lcmscdate = Now.ToString("MM/dd/yyyy HH:mm:ss")
            lckaryawannumber = String.Empty
            ' "Edit" gets its number from the next check, and "Add" sets its own inside its case.
            If Not (mode = "Edit" OrElse mode = "Add" OrElse mode = "" OrElse mode = "") Then
                lckaryawannumber = Convert.ToInt32(lclvsaveautonumber).ToString("")
            End If
            If mode = "" Or mode = "" Or mode = "Edit" Or mode = "" _
                        Or mode = "" Or mode = "" Or mode = "" Or mode = "" _
                        Or mode = "" Or mode = "" Then
                lckaryawannumber = Convert.ToInt32(lclvsaveautonumber).ToString("")
            End If
            ' Only the first Case whose label matches the mode runs.
            Select Case mode
                Case "Edit", ""
                    lcreturnvalue = "" & lcscdate & "" & lckaryawannumber
                Case ""
                    If gccode = "" Then
                        lcreturnvalue = "" & lcmscdate & "" & ccode & "" & lckaryawannumber
                    Else
                        lcreturnvalue = "" & lcmscdate & "" & cname & "" & lckaryawannumber
                    End If
                Case ""
                    If gcname = "" Then
                        lcreturnvalue = "" & lcmscdate & "" & ccode & "" & lckaryawannumber
                    ElseIf gcname = "" Then
                        lcreturnvalue = "" & lcmscdate & "" & cname & "" & lckaryawannumber
                    End If
                Case ""
                    lcreturnvalue = "" & lcscdate & "" & ccode & "" & lckaryawannumber
                Case ""
                    lcreturnvalue = "" & lcmscdate & "" & ccode & "" & lckaryawannumber
                Case ""
                    lcreturnvalue = "" & lcmscdate & "" & ccode & "" & lckaryawannumber
                Case ""
                    lcreturnvalue = "" & lcscdate & "" & lckaryawannumber
                Case "Add", ""
                    lckaryawannumber = Convert.ToInt32(lclvsaveautonumber).ToString("")
                    lcreturnvalue = "" & lcscdate & "" & lckaryawannumber & ""
                Case ""
                    lcreturnvalue = ccode & "" & lcscdate & "" & lckaryawannumber & ""
                Case ""
                    lckaryawannumber = Convert.ToInt32(lclvsaveautonumber).ToString("")
                    lcreturnvalue = "" & lcscdate & "" & lckaryawannumber & ""
                Case ""
                    lcreturnvalue = "" & lcscdate & "" & lckaryawannumber
                Case Else
                    ' A mode that no case matches yields the shared handler's default condition
                    ' text.
                    lcreturnvalue = PubMustErrorHandler.GetDefaultCondition() & ""
            End Select
            Return lcreturnvalue
        Catch ex As Exception
            ' After the handler runs, the function ends without a Return, so the caller receives
            ' Nothing.
            PubMustErrorHandler.MustLoughOutHandler(ex, Me)
        End Try
    End Function

    Public Sub WriteParamInFile(ByVal lcprocname As String, ByVal loarrylist As ArrayList)
        Dim lcreturnvalue As String = ""
        ' Append is False, so each call replaces the file's contents with a single statement.
        Dim writer As New StreamWriter(PubMustErrorHandler.UserPath & "/GLProcessAccount.txt", False, System.Text.Encoding.Default)
        Dim lci As Integer
        lcreturnvalue = ""
        lcreturnvalue = lcreturnvalue & "EXEC " & lcprocname
        For lci = 0 To loarrylist.Count - 1
            ' The first argument opens a quote and each later one closes the previous quote;
            ' procedure p with arguments a and b becomes "EXEC p 'a','b'".
            lcreturnvalue = lcreturnvalue & If(lci = 0, " '", "','") & loarrylist(lci).ToString
        Next
        ' An empty list adds no quote at all, leaving "EXEC p".
        If loarrylist.Count > 0 Then lcreturnvalue = lcreturnvalue & "'"
        writer.WriteLine(lcreturnvalue)
        ' GO closes the batch so the script can be run as written.
        writer.WriteLine("GO")
        writer.Close()
    End Sub
#End Region

    Private Function IsValidEntry(ByVal lcvalue As String) As Boolean
        ' Passes the check straight to the shared handler's validation.
        Return PubMustErrorHandler.IsValidEntry(lcvalue)
    End Function

End Class
