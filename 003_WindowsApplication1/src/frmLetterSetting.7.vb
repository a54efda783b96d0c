' Restores a letter's default settings on request, with the letter type held in PValue. It loads a
' default paragraph and footer into the two rich-text editors, then fills a check column of
' grvwSetting from a line-per-row settings file. For most types it goes on to fill grvwCompliance,
' grvwDP and grvwLinks from comma-separated files. Each file's line order maps directly onto grid
' row order, because a counter reset to zero per file is used as the row index. Finally it
' switches the buttons so that saving is the next step. String comparisons in this file ignore
' case.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Letter-type code that picks which default files are read and how much of the form is
    ''' reloaded; the shown code handles values 14 through 24.
    ''' </summary>
    Dim PValue As Integer


    Private Sub cmddefaultSetting_Click(sender As Object, e As EventArgs) Handles cmddefaultSetting.Click
        Try
            ' Clears the paragraph editor first, so that if the default file has to be created it
            ' stays empty instead of keeping earlier text; the footer editor is not cleared this
            ' way.
            rchtxtpara.Text = String.Empty

            ' Cnt is reused as the grid row index for every file read below and is reset to zero
            ' before each one.
            Dim Cnt As Integer = 0
            Dim strFilePath As String = String.Empty
            Dim sLine As String

            ' Several types share one default file; for example, a PValue of 22 reads the same
            ' paragraph file as 15, 16 and 24.
            Select Case PValue
                Case 14
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604734)
                Case 15, 16, 22, 24
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604785)
                Case 23
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604848)
                Case 17
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604097)
                Case 18
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604911)
                Case 19
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604976)
                Case 20
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605041)
                Case 21
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605106)
            End Select

            If Not System.IO.File.Exists(strFilePath) Then

                ' Creates an empty file so that later runs find it, and disposes the returned
                ' stream at once so the file handle is not held open.
                System.IO.File.Create(strFilePath).Dispose()
            Else
                rchtxtpara.LoadDocument(strFilePath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

            End If

            ' The footer file follows the same grouping of types as the paragraph file above.
            Select Case PValue
                Case 14
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605175)
                Case 15, 16, 22, 24
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605226)
                Case 23
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605289)
                Case 17
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5604154)
                Case 18
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605352)
                Case 19
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605417)
                Case 20
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605482)
                Case 21
                    strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605547)
            End Select
            If Not System.IO.File.Exists(strFilePath) Then
                System.IO.File.Create(strFilePath).Dispose()
            Else
                rchtxtFooter.LoadDocument(strFilePath, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

            End If

            ' The settings file is the same for every letter type; only the later PValue checks
            ' change what is kept from it.
            strFilePath = FilePath & AllmasterPara.ParametersTableReplace(5605616)

            ' Files are read with the Windows-1252 code page.
            Using objReader As New System.IO.StreamReader(strFilePath, System.Text.Encoding.GetEncoding(1252))
            Cnt = 0
            Do
                sLine = objReader.ReadLine()
                If Not sLine Is Nothing Then
                    ' A line whose first character equals the end marker stops reading, so the
                    ' lines after it are ignored.
                    If sLine.Substring(0, 1) = AllmasterPara.ParametersTableReplace(4386) Then
                        Exit Do
                    End If
                    If Not sLine Is Nothing Then
                        ' The trimmed line is compared numerically with 1; for example, " 1 "
                        ' checks the row (value 1), and "0" leaves it unchecked (value 0).
                        If sLine.ToString.Trim = 1 Then
                            Me.grvwSetting.SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1213572), 1)
                        Else
                            Me.grvwSetting.SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1213572), 0)
                        End If
                        Cnt = Cnt + 1
                    End If
                End If
            Loop While sLine IsNot Nothing
            End Using
            ' For type 16, rows 6 through 19 are forced to 0 after the file has been read, which
            ' overrides whatever the file set for them.
            If PValue = 16 Then
                For Cnt = 6 To 19
                    Me.grvwSetting.SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1213572), 0)

                Next
            End If
            ' Types 19 and 21 reload only the texts and settings: both default buttons are hidden
            ' and OK is enabled at once, without a save step.
            If PValue = 19 Or PValue = 21 Then
                cmddefaultSetting.Visible = False
                cmddefaultsave.Visible = False
                CmdOk.Enabled = True
                Exit Sub
            Else
                strFilePath = FilePath & AllmasterPara.ParametersTableReplace(4904882)

                ' If the compliance file is missing, a message naming the path is shown and the
                ' handler returns; the editors and the settings grid keep what was already loaded.
                If Not System.IO.File.Exists(strFilePath) Then
                    Dim MyErr As DialogResult = XtraMessageBox.Show(AllmasterPara.ParametersTableReplace(4904825) & strFilePath & AllmasterPara.ParametersTableReplace(4904844), AllmasterPara.ParametersTableReplace(1127371) & Me.Text)
                    Exit Sub
                End If

                Dim objReaderCompliance As New System.IO.StreamReader(strFilePath, System.Text.Encoding.GetEncoding(1252))
                Dim objReaderDP As System.IO.StreamReader
                Dim ObjreaderLinks As System.IO.StreamReader
                ' Each reader is closed by its own Using block, even when Exit Do leaves the loop
                ' early.
                Using objReaderCompliance
                Cnt = 0
                Do

                    'Compliance
                    sLine = objReaderCompliance.ReadLine()
                    If Not sLine Is Nothing Then
                        If sLine.Substring(0, 1) = AllmasterPara.ParametersTableReplace(4386) Then
                            Exit Do
                        End If
                        If Not sLine Is Nothing Then
                            Dim arr() As String
                            arr = sLine.Split(CType(",", Char))
                            With Me.grvwCompliance
                                ' When the first field is one of three leading tokens, the columns
                                ' shift by one; for example, a five-field line "T,a,b,c,d" puts a,
                                ' b and c in the first three columns and d in the fourth. An
                                ' untagged line "a,b,c,d" fills the same four columns from fields
                                ' 0 to 3.
                                If arr(0) = AllmasterPara.ParametersTableReplace(38015) Or arr(0) = AllmasterPara.ParametersTableReplace(1233532) Or arr(0) = AllmasterPara.ParametersTableReplace(1233544) Then
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(130960), arr(1))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1882364), arr(2))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(5604696), arr(3))
                                    ' A tagged line with only four fields leaves the fourth column
                                    ' of that row unchanged.
                                    If arr.Length = 5 Then
                                        .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(5604717), arr(4))
                                    End If
                                Else
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(130960), arr(0))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1882364), arr(1))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(5604696), arr(2))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(5604717), arr(3))
                                End If
                            End With
                            Cnt = Cnt + 1

                        End If
                    End If
                Loop While sLine IsNot Nothing
                End Using

                ' The DP file gets the same existence check and message as the compliance file.
                strFilePath = FilePath & AllmasterPara.ParametersTableReplace(4904941)

                If Not System.IO.File.Exists(strFilePath) Then
                    Dim MyErr As DialogResult = XtraMessageBox.Show(AllmasterPara.ParametersTableReplace(4904825) & strFilePath & AllmasterPara.ParametersTableReplace(4904844), AllmasterPara.ParametersTableReplace(1127371) & Me.Text)
                    Exit Sub
                End If
                'DP
                objReaderDP = New System.IO.StreamReader(strFilePath, System.Text.Encoding.GetEncoding(1252))
                Using objReaderDP
                Cnt = 0
                Do

                    sLine = objReaderDP.ReadLine()
                    If Not sLine Is Nothing Then
                        If sLine.Substring(0, 1) = AllmasterPara.ParametersTableReplace(4386) Then
                            Exit Do
                        End If
                        If Not sLine Is Nothing Then
                            Dim arr() As String
                            arr = sLine.Split(CType(",", Char))
                            With Me.grvwDP
                                ' DP lines accept a fourth leading token; a tagged line "T,a,b"
                                ' sets only the first two columns, and "T,a,b,c" also sets the
                                ' third.
                                If arr(0) = AllmasterPara.ParametersTableReplace(38015) Or arr(0) = AllmasterPara.ParametersTableReplace(1233532) Or arr(0) = AllmasterPara.ParametersTableReplace(1233544) Or arr(0) = AllmasterPara.ParametersTableReplace(1233547) Then
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(3445920), arr(1))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(4904998), arr(2))
                                    If arr.Length = 4 Then
                                        .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(4905011), arr(3))
                                    End If
                                Else
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(3445920), arr(0))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(4904998), arr(1))
                                    .SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(4905011), arr(2))
                                End If
                            End With
                            Cnt = Cnt + 1

                        End If
                    End If
                Loop While sLine IsNot Nothing
                End Using


                ' The links file has no existence check; if opening it fails, the exception goes
                ' to the Catch block.
                strFilePath = FilePath & AllmasterPara.ParametersTableReplace(4904776)
                ObjreaderLinks = New System.IO.StreamReader(strFilePath, System.Text.Encoding.GetEncoding(1252))
                Using ObjreaderLinks
                Cnt = 0
                Do
                    'Links
                    sLine = ObjreaderLinks.ReadLine()
                    If Not sLine Is Nothing Then
                        If sLine.Substring(0, 1) = AllmasterPara.ParametersTableReplace(4386) Then
                            Exit Do
                        End If
                        ' Lines starting with this marker are skipped and do not use up a grid
                        ' row, so later lines still land on consecutive rows.
                        If sLine.Substring(0, 1) = AllmasterPara.ParametersTableReplace(1142875) Then
                        Else
                            If Not sLine Is Nothing Then
                                Dim arr() As String
                                arr = sLine.Split(CType(",", Char))
                                ' In a links line, field 0 is not used, field 1 sets the check (1
                                ' or 0), and field 2 fills the text column; for example, "x,1,abc"
                                ' checks the row and shows abc.
                                If arr(1).ToString = 1 Then
                                    Me.grvwLinks.SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1213572), 1)
                                Else
                                    Me.grvwLinks.SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(1213572), 0)
                                End If

                                Me.grvwLinks.SetRowCellValue(Cnt, AllmasterPara.ParametersTableReplace(4909313), arr(2).ToString)
                                Cnt = Cnt + 1

                            End If
                        End If
                    End If

                Loop While sLine IsNot Nothing
                End Using
                ' With the defaults loaded, the save button is the only one of these controls
                ' still available: Default is hidden, and the firm name, OK and Exit are disabled.
                cmddefaultSetting.Visible = False
                cmddefaultsave.Visible = True
                leFirmName.Enabled = False
                CmdOk.Enabled = False
                CmdExit.Enabled = False
            End If

        Catch ex As Exception
            ' Any exception along the way is passed to HandleException with this form; grid rows
            ' that were set before the failure keep their new values.
            HandleException(ex, Me)
        End Try
    End Sub


End Class
