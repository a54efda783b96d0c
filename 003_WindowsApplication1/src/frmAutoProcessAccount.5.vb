' Builds a list of semicolon-separated "field;value" entries for one auto record and passes it,
' with a label chosen from the record's code, to WriteParamInFile. Each call first appends a fixed
' ten-entry block from PART1, PART3, PART4 and the form's Code and SubCode members. It then
' appends a second block whose layout depends on sCode, and sets the label for that layout. Option
' Compare Text makes the Select Case on sCode case-insensitive, so "AVTO-01" and "avto-01" take
' the same branch.
Option Compare Text
Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmAutoProcessAccount

    ''' <summary>
    ''' Returns True once the entries are handed on, and False for an unrecognised sCode or any
    ''' exception. Entries are appended to the caller's list, so the list grows across calls unless
    ''' the caller clears it. Example: an empty list, sCode "avto-01" and PART2 "X" end with sixteen
    ''' entries. The last six are "1;1", the field 2 text, "3;X", "4;X", "5;" plus nRecordNo, and
    ''' "6;". The label is "AUTO_LINE_2".
    ''' </summary>
    Private Function Make11PartsCSVLineAuto(ByRef psLineForWritingInFile As ArrayList, ByRef sCurrLineOfFile As String, ByVal sCode As String, ByVal PART1 As String, _
                                            ByVal PART2 As String, ByVal PART3 As String, ByVal PART4 As String) As Boolean
        Try
            '================= compose line for writing to File
            Dim ln As Integer = psLineForWritingInFile.Add("field_qty;2;num")
            ln = psLineForWritingInFile.Add("1;" & PART1)
            ' Field 2 takes the form's Code member, not the sCode parameter, so the value written
            ' here can differ from the code that selects the branch.
            ln = psLineForWritingInFile.Add("2;" & Code)
            ln = psLineForWritingInFile.Add("3;")
            psLineForWritingInFile.Add("4;")
            ' Fields 3, 4 and 8 have empty values, while field 5 comes from the SubCode member.
            ln = psLineForWritingInFile.Add("5;" & SubCode)
            ln = psLineForWritingInFile.Add("6;" & PART3)
            ln = psLineForWritingInFile.Add("7;" & PART4)
            ln = psLineForWritingInFile.Add("8;")
            ' This header opens the second block, whose entries depend entirely on sCode.
            psLineForWritingInFile.Add("field_qty;9;num")

            Select Case sCode
                ' Two codes share this branch, which writes fields 1 to 9 as nine entries. PART2
                ' fills both fields 3 and 4, and the integer 1 is concatenated into "1;1".
                Case "avto-nis", "avto"
                    psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("7;")
                    ln = psLineForWritingInFile.Add("8;")
                    psLineForWritingInFile.Add("9;")
                    sCurrLineOfFile = "AUTO_LINE_1"
                ' Branches avto-01 to avto-04 write the same six entries, fields 1 to 6, and
                ' differ only in the label they set.
                Case "avto-01"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    sCurrLineOfFile = "AUTO_LINE_2"
                Case "avto-02"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    sCurrLineOfFile = "AUTO_LINE_3"
                Case "avto-03"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    psLineForWritingInFile.Add("3;" & PART2)
                    psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    ' avto-03 and avto-04 both set AUTO_LINE_4, so the label alone does not tell
                    ' them apart.
                    sCurrLineOfFile = "AUTO_LINE_4"
                Case "avto-04"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    sCurrLineOfFile = "AUTO_LINE_4"
                ' This branch adds a field 0 entry and writes "5;-" in place of the record number.
                ' "6;" is added before "5;-", so field 6 precedes field 5 in the list.
                Case "avto-reg", "avto-obnova"
                    ln = psLineForWritingInFile.Add("0;" & 1)
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("5;-")
                    ln = psLineForWritingInFile.Add("7;")
                    ln = psLineForWritingInFile.Add("8;")
                    ln = psLineForWritingInFile.Add("9;")
                    sCurrLineOfFile = "AUTO_LINE_5"
                ' avto-lizing and avto-cizlo write the same seven entries, ending with "7;-", and
                ' both set AUTO_LINE_6.
                Case "avto-lizing"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("7;-")
                    sCurrLineOfFile = "AUTO_LINE_6"
                Case "avto-cizlo"
                    psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("7;-")
                    sCurrLineOfFile = "AUTO_LINE_6"
                ' Same seven entries as avto-lizing, but labelled AUTO_LINE_7.
                Case "avto-05"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("7;-")
                    sCurrLineOfFile = "AUTO_LINE_7"
                Case "avto-06"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    sCurrLineOfFile = "AUTO_LINE_8"
                Case "avto-07"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    sCurrLineOfFile = "AUTO_LINE_9"
                ' Fields 1 to 8 with 6 to 8 empty, eight entries in all.
                Case "avto-08"
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    ln = psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("5;" & nRecordNo)
                    ln = psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("7;")
                    ln = psLineForWritingInFile.Add("8;")
                    sCurrLineOfFile = "AUTO_LINE_10"
                ' Follows the avto-reg layout, including field 6 before "5;-", but stops at field
                ' 8 and sets AUTO_LINE_11.
                Case "avto-09"
                    psLineForWritingInFile.Add("0;" & 1)
                    ln = psLineForWritingInFile.Add("1;" & 1)
                    psLineForWritingInFile.Add("2;(gr... licenčna številka)")
                    ln = psLineForWritingInFile.Add("3;" & PART2)
                    ln = psLineForWritingInFile.Add("4;" & PART2)
                    ln = psLineForWritingInFile.Add("6;")
                    ln = psLineForWritingInFile.Add("5;-")
                    ln = psLineForWritingInFile.Add("7;")
                    ln = psLineForWritingInFile.Add("8;")
                    sCurrLineOfFile = "AUTO_LINE_11"
                ' An unknown code returns before anything is written. The ten first-block entries
                ' already appended stay in the caller's list, and sCurrLineOfFile keeps its
                ' previous value.
                Case Else
                    Return False
            End Select

            ' WriteParamInFile receives the label and the whole list, including any entries the
            ' caller added before this call.
            WriteParamInFile(sCurrLineOfFile, psLineForWritingInFile)
            Return True
        Catch ex As Exception
            ' An exception from building the entries or from WriteParamInFile is logged with the
            ' form as context and becomes a False result. Entries added before the failure remain
            ' in the list.
            ErrHandler.WriteError(ex, Me)
            Return False
        End Try
    End Function

End Class
