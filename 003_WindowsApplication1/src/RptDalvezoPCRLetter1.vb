' Builds a report that reloads its remark lists each time either of two table rows is about to
' print: a firm-specific settings file supplies 0/1 flags, and two queries fill lookup lists.
' Flags 10 to 12 and the address cell then decide whether the row prints. Text comparison is
' case-insensitive here.
Option Compare Text

Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrintingLinks

Partial Public Class RptDalvezoPCRLetter
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Event Declarations"

    Private Sub GetPrintSaveStatus()
        Try
            Dim strSql As String
            Dim dt As New DataTable
            Dim strError As String = ""
            Dim i As Integer = 0
            Dim strFile, strLine As String
            Dim strFirmNo As String = xrlblfirmno.Text.ToString.Trim
            rstremarks1.Clear()
            ' Pre-filling 21 zero entries (indexes 0 to 20) keeps Item(10) to Item(12) readable
            ' even when the file is missing or short.
            For i = 0 To 20
                rstremarks1.Add(0)
            Next
            strFile = ModCommon.StrAppPath & "" & strFirmNo & ""
            ' If no file exists for the firm number, the path without it is tried instead.
            If Not File.Exists(strFile) Then
                strFile = ModCommon.StrAppPath & ""
            End If
            If File.Exists(strFile) Then
                i = 0
                Using sr As StreamReader = File.OpenText(strFile)
                    Do
                        strLine = sr.ReadLine()
                        If strLine Is Nothing Then
                            Exit Do
                        End If
                        ' A blank line ends reading, just like end of file.
                        If strLine.Length = 0 Then
                            Exit Do
                        End If
                        ' Only values equal to 0 or 1 replace the default at position i. Other
                        ' numbers keep the 0 but still advance i. Non-numeric text makes CDbl
                        ' throw, which the Catch reports.
                        If strLine IsNot Nothing Then If CDbl(strLine) = 0 Or CDbl(strLine) = 1 Then rstremarks1(i) = strLine
                        i = i + 1
                    Loop While strLine IsNot Nothing
                End Using
            End If
            strSql = ""
            strSql = ""
            dt = DataAccess.GetDataTable(strSql, ModCommon.StrConnection, ModCommon.StrProvider, ModCommon.StrServers(0), strError, Nothing)
            rstremarks.Clear()
            ' The leading entry shifts query row j to index j+1.
            rstremarks.Add(0)
            Dim j As Integer
            For j = 0 To dt.Rows.Count - 1
                rstremarks.Add(dt.Rows(j)(""))
            Next
            strSql = ""
            dt = Nothing
            strSql = ""
            dt = DataAccess.GetDataTable(strSql, ModCommon.StrConnection, ModCommon.StrProvider, ModCommon.StrServers(0), strError, Nothing)
            rstremarks2.Clear()
            rstremarks2.Add("")
            For k As Integer = 0 To dt.Rows.Count - 1
                rstremarks2.Add(dt.Rows(k)(""))
            Next
        Catch ex As Exception
            ModCommon.ShowError(ex, Me)
        End Try
    End Sub

    Private Sub PageHeader_BeforePrint(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow2.BeforePrint, XrTableRow24.BeforePrint
        GetPrintSaveStatus()

        ' If flags 10, 11 and 12 are all 1, the row is cancelled even when an address is present.
        If XrTableCellAdd1.Text.ToString.Trim = String.Empty Or (rstremarks1.Item(10) = 1 And rstremarks1.Item(11) = 1 And rstremarks1.Item(12) = 1) Then
            e.Cancel = True
        Else
            ' ":Street 5:" becomes "Street 5", then "Address : Street 5".
            XrTableCellAdd1.Text = XrTableCellAdd1.Text.ToString().Trim(":")
            XrTableCellAdd1.Text = "Address : " & XrTableCellAdd1.Text.Trim()
            label2.Text = "Must /Fir /No"
        End If

    End Sub

#End Region

End Class
