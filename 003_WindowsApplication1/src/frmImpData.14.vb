' Handles a click on the sample-file link by writing a template document for whichever entry
' sClearName selects, letting the user save a copy under a chosen name, and then opening that
' copy. Each of the ten branches runs the same steps in the same order: put the text into sChuoi,
' write it with a StreamWriter to a staging path built from sPathMau and mc_ConvertFont, ask for a
' destination through the shared dialog frmMain.Cmdlg, remove any file already at the destination,
' copy the staging file there, delete the staging file, and pass the destination path to
' Process.Start. Branches differ only in the clsReport member that names the file and in the text
' appended to sChuoi. A cancelled dialog or a blank chosen name ends the handler before the copy,
' and any exception raised on the way is passed to ShowMessageBoxError. Option Compare Text makes
' every = and Select Case comparison between strings in this file ignore letter case.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.client
Imports CCMService.Common
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpreadsheet
Imports iTextSharp.text
Imports SYVABEX.clsPublic
Imports System.IO

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs when hylnkSampleFile raises OpenLink. Neither sender nor e is read, so the outcome
    ''' depends only on sClearName and on the values of sPathMau, mc_ConvertFont and sPrivatePath at
    ''' the moment of the click. Nothing is returned: the result is a file at the user's chosen
    ''' location and a started process, or no saved copy if the user backs out of the dialog.
    ''' </summary>
    Private Sub UnboundLink_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        ' vSaveFilePath is only a bare file name, never a full path, and it is used twice: once as
        ' the last part of the staging path and once as the name the save dialog proposes. The
        ' user therefore sees the same name the staging file was written under.
        Dim vSaveFilePath As String = ""
        Dim sChuoi As String = ""
        ' FilepathName holds the staging file, which exists on disk only between the write and the
        ' final delete in a branch that runs to completion.
        Dim FilepathName As String = ""
        ' vPath takes the full path returned by the dialog; it is the file that ends up on disk
        ' and is handed to Process.Start.
        Dim vPath As String = ""

        ' Every file and dialog call sits inside this Try, so an exception in any branch skips the
        ' rest of that branch and lands in the Catch at the end. For example, if the folder named
        ' by sPathMau and mc_ConvertFont does not exist, the StreamWriter constructor throws
        ' DirectoryNotFoundException before the dialog is shown.
        Try
            ' Select Case compares sClearName with each label in turn and runs only the first
            ' match. There is no Case Else, so a value matching none of the ten labels leaves the
            ' handler without writing a file, showing the dialog or reporting anything.
            Select Case sClearName 'Biến kiểm tra xem đang chọn Menu nào
                ' The Case label is the unqualified mc_BienBanHop, while the file name below comes
                ' from clsReport.mc_BienBanHop. The two are referenced separately, so changing one
                ' does not change the other.
                Case mc_BienBanHop
                    ' The file name is the clsReport member's text with ".doc" appended; a member
                    ' holding "Report" would give "Report.doc". That text must be valid as a file
                    ' name, since it is joined straight into a path.
                    vSaveFilePath = clsReport.mc_BienBanHop & ".doc"
                    ' sChuoi is assigned at the start of every branch before anything is appended,
                    ' so text from another branch can never carry over; this branch appends
                    ' nothing further before writing.
                    sChuoi = ""
                    ' The staging path adds only one backslash, before the file name, so any
                    ' separator between sPathMau and mc_ConvertFont must already be in those
                    ' values. For example, "Base\" and "Sub" with "Report.doc" give
                    ' "Base\Sub\Report.doc", while "Base" and "Sub" would give
                    ' "BaseSub\Report.doc".
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    ' A staging file can be left over from an earlier click in which the user
                    ' cancelled the dialog, because the Exit Sub there comes before the delete at
                    ' the end of this branch. Removing it first means the write below starts from
                    ' a file this branch creates itself.
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    ' objWriter is declared inside the Case block, and each Case block in Visual
                    ' Basic has its own scope, which is why the same name can be declared again in
                    ' every branch.
                    Dim objWriter As StreamWriter = Nothing
                    ' Passing False for append makes the StreamWriter create the file or truncate
                    ' an existing one. With this constructor the text is written in the
                    ' StreamWriter default encoding, UTF-8.
                    objWriter = New StreamWriter(FilepathName, False)
                    ' WriteLine writes sChuoi followed by the writer's line terminator, which
                    ' defaults to Environment.NewLine, so the file always ends with one more line
                    ' break than sChuoi contains.
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    ' Close flushes the buffered text and releases the file handle. It has to
                    ' happen before File.Copy and File.Delete below: without it the copy could
                    ' miss buffered text, and the delete could fail because the file is still
                    ' open.
                    objWriter.Close()

                    ' frmMain.Cmdlg is a dialog object belonging to another form and reused here.
                    ' Each branch resets the title, start folder, proposed name and the two check
                    ' flags; any property not set here keeps whatever value an earlier use left on
                    ' it.
                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        ' CheckFileExists False lets the user type a name that does not exist yet.
                        ' CheckPathExists True makes the dialog refuse a folder that does not
                        ' exist, so the copy below targets a directory that existed when it was
                        ' chosen.
                        .CheckFileExists = False
                        .CheckPathExists = True
                        ' Any result other than OK, such as Cancel, ends the handler here. The
                        ' staging file written above stays on disk until a later run of this same
                        ' branch deletes it before writing.
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    ' Even after OK, a blank FileName ends the handler before any copy is
                    ' attempted, and the staging file again stays in place.
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    ' File.Copy with two arguments does not overwrite; it throws IOException when
                    ' the destination already exists. An existing file at vPath is therefore
                    ' deleted first.
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    ' The copy reads the staging file closed above and creates the destination. If
                    ' it fails, for example because access to vPath is denied, the Catch runs: the
                    ' file previously at vPath has already been removed, and the staging file
                    ' stays.
                    File.Copy(FilepathName, vPath)
                    ' The staging file is removed only after the copy has succeeded, so the saved
                    ' copy at vPath is the only file this branch leaves behind.
                    File.Delete(FilepathName)
                    ' Process.Start receives the path of the saved document, not a program, and
                    ' returns without waiting for what it starts, so the handler finishes while
                    ' the document is still opening.
                    Dim Process As Process = Process.Start(vPath)

                ' Same sequence as the branch above, with the file named from
                ' clsReport.mc_VanBanTongHop. A change to the shared steps, such as the dialog
                ' settings or the staging folder, has to be repeated in every branch, because the
                ' branches share no code.
                Case mc_VanBanTongHop
                    vSaveFilePath = clsReport.mc_VanBanTongHop & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' Branch for mc_GiayMoi. Apart from the clsReport member used for the file name,
                ' every statement matches the first branch, including writing sChuoi right after
                ' assigning it.
                Case mc_GiayMoi
                    vSaveFilePath = clsReport.mc_GiayMoi & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' For mc_GiayGioiThieu the staging and destination steps are identical to the
                ' branches above. Only the ".doc" name taken from clsReport.mc_GiayGioiThieu
                ' differs, and that name is also what the dialog proposes.
                Case mc_GiayGioiThieu
                    vSaveFilePath = clsReport.mc_GiayGioiThieu & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' When sClearName and the labels are strings, Option Compare Text compares them
                ' without regard to letter case. Labels differing only in case would then match
                ' the same value, and the first of them in this list would win.
                Case mc_returnDoc
                    vSaveFilePath = clsReport.mc_returnDoc & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' Branch for mc_ReturnReceipt. Like every branch, it writes the staging file
                ' before the dialog opens, so that file exists on disk even if the user then
                ' cancels.
                Case mc_ReturnReceipt
                    vSaveFilePath = clsReport.mc_ReturnReceipt & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' Branch for mc_BangGiaoNhan, again with the shared sequence. The name given to
                ' the dialog and the name under the staging folder are the same string,
                ' vSaveFilePath, so the two always match.
                Case mc_BangGiaoNhan
                    vSaveFilePath = clsReport.mc_BangGiaoNhan & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' This branch builds a longer, multi-line text before writing; from the staging
                ' path onwards it follows the same steps as the others.
                Case mc_TraHoSo
                    vSaveFilePath = clsReport.mc_TraHoSo & ".doc"
                    sChuoi = ""
                    ' These two &= statements append without a line break, so their pieces join
                    ' the first line of the text.
                    sChuoi &= ""
                    sChuoi &= ""
                    ' From here each statement appends a piece followed by Environment.NewLine, so
                    ' each one adds exactly one line. There are 322 such statements, and their
                    ' lines appear in the file in statement order. With the terminator WriteLine
                    ' adds, the written file contains 323 line breaks.
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    ' Each concatenation builds a new string, since .NET strings are immutable. A
                    ' statement inserted anywhere in this run adds one line at that position and
                    ' moves every later line down by one.
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    sChuoi = sChuoi & "" & Environment.NewLine
                    ' This is the last append. sChuoi is complete here, and nothing after this
                    ' point changes it before WriteLine.
                    sChuoi = sChuoi & "" & Environment.NewLine
                    ' Computing the staging path after the text has been built does not affect the
                    ' result, since the path does not depend on sChuoi. What matters is that the
                    ' text is complete before the WriteLine call below.
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    ' The whole multi-line text goes out in one WriteLine call, so the file holds
                    ' the lines built above followed by one more terminator.
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    ' As in every branch, the dialog is configured afresh and proposes
                    ' vSaveFilePath, here the clsReport.mc_TraHoSo name with ".doc".
                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    ' The order delete destination, copy, delete staging must be kept. Deleting
                    ' first keeps File.Copy from throwing on an existing file, and removing the
                    ' staging file only after the copy ensures the content has already reached
                    ' vPath.
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' The three &= statements append without Environment.NewLine, so all pieces end up
                ' on a single line, and WriteLine supplies the only line break in the file.
                Case mc_DanhSachMau
                    vSaveFilePath = clsReport.mc_DanhSachMau & ".doc"
                    sChuoi = ""
                    sChuoi &= ""
                    sChuoi &= ""
                    sChuoi &= ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    ' Copy and delete follow the same order as in the other branches. A failure in
                    ' File.Copy leaves the staging file for mc_DanhSachMau in place, and the next
                    ' run of this branch removes it before writing.
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    Dim Process As Process = Process.Start(vPath)

                ' Branch for mc_Coupdata, the last label. It matches the first branch step for
                ' step until the final call.
                Case mc_Coupdata
                    vSaveFilePath = clsReport.mc_Coupdata & ".doc"
                    sChuoi = ""
                    FilepathName = sPathMau & mc_ConvertFont & "\" & vSaveFilePath
                    If File.Exists(FilepathName) Then
                        File.Delete(FilepathName)
                    End If

                    Dim objWriter As StreamWriter = Nothing
                    objWriter = New StreamWriter(FilepathName, False)
                    objWriter.WriteLine(sChuoi) ' Ghi file mẫu import
                    objWriter.Close()

                    With frmMain.Cmdlg
                        .Title = "Chọn tên file lưu"
                        .InitialDirectory = sPrivatePath
                        .FileName = vSaveFilePath
                        .CheckFileExists = False
                        .CheckPathExists = True
                        If .ShowDialog() <> DialogResult.OK Then Exit Sub
                    End With
                    If frmMain.Cmdlg.FileName = "" Then Exit Sub
                    vPath = frmMain.Cmdlg.FileName
                    If File.Exists(vPath) Then
                        File.Delete(vPath) ' Xóa file nếu có trùng
                    End If
                    File.Copy(FilepathName, vPath)
                    File.Delete(FilepathName)
                    ' Here Process.Start is called as a statement and its return value is not
                    ' kept. The document is started the same way as in the other branches, and the
                    ' handler returns without waiting.
                    Process.Start(vPath)
            End Select
        Catch ex As Exception
            ' After the error is reported the handler simply ends, and nothing already done is
            ' rolled back. For example, a staging file written before the failure stays on disk,
            ' and a destination file deleted before a failed copy stays deleted.
            ShowMessageBoxError(ex, Nothing)
        End Try
    End Sub

End Class
