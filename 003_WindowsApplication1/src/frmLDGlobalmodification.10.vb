' Builds a text file whose name and body are looked up in StringTable according to the value
' chosen in leFieldList, then lets the user save it and opens it. The link handler picks both
' texts in one Select Case and writes the body to a working file under ClientconfigurationPath. It
' then asks for a target path through the dialog shared on frmMain, and moves the working file
' there by copying and deleting it. Finally it starts the saved file through the shell. Option
' Compare Text makes string comparisons in this file, such as the dialog's file-name check,
' case-insensitive.
Option Compare Text

Imports System.IO

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs when the hyperlink is clicked. It reads only leFieldList.EditValue and frmMain.Cmdlg,
    ''' and it touches files in two places: the working file under ClientconfigurationPath and the
    ''' path the user picks. The steps run in a fixed order: choose the texts, write the working
    ''' file, ask for a target, move the file, then open it. Each step needs the one before it to
    ''' have finished.
    ''' </summary>
    Private Sub hylnkSampleFile_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        ' Every step sits in one Try block, so a failing lookup, write, dialog, copy or process
        ' start ends the handler early. Anything done before the failure is left as it is.
        Try

            ' Set by the Select Case below. The same name is used for the working file and as the
            ' name the dialog suggests, so the saved file's name matches the table text unless the
            ' user changes it.
            Dim xFileName As String = ""
            ' Holds the text written to the file. Multi-line bodies are built by joining several
            ' table entries with Environment.NewLine.
            Dim xFileContent As String = ""
            ' Full path of the working file. It is ClientconfigurationPath followed by table text
            ' 63866 and the chosen file name.
            Dim xDestinationPath As String = ""
            ' The path the user confirms in the dialog. It is both the copy target and the file
            ' handed to Process.Start.
            Dim xFileName_Edit As String = ""
            ' EditValue is an Object, so each Case is a late-bound comparison with an integer
            ' literal. The Case values are all distinct, which means their out-of-sequence order
            ' (5 after 53, 106 before 105) changes nothing. A value that matches no Case assigns
            ' nothing, so the name and content keep the values they were declared with, and the
            ' code below still runs with them.
            Select Case leFieldList.EditValue
                Case 2
                    xFileName = StringTable.GetText(5370426)
                    xFileContent = StringTable.GetText(5370473)
                Case 7
                    xFileName = StringTable.GetText(5370605)
                    xFileContent = StringTable.GetText(5370652)
                Case 13
                    xFileName = StringTable.GetText(5371012)
                    ' Multi-line bodies start with a first line plus NewLine and then append the
                    ' remaining lines. For example, value 13 yields thirteen lines in total: one
                    ' from this statement and twelve from the next.
                    xFileContent = StringTable.GetText(5371049) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5371675) & Environment.NewLine & StringTable.GetText(5371720) & Environment.NewLine & StringTable.GetText(5371761) & Environment.NewLine & StringTable.GetText(5371806) & Environment.NewLine & StringTable.GetText(5371841) & Environment.NewLine & StringTable.GetText(5371882) & Environment.NewLine & StringTable.GetText(5371917) & Environment.NewLine & StringTable.GetText(5371954) & Environment.NewLine & StringTable.GetText(5371993) & Environment.NewLine & StringTable.GetText(5372014) & Environment.NewLine & StringTable.GetText(5372039) & Environment.NewLine & StringTable.GetText(5372074)
                Case 17
                    xFileName = StringTable.GetText(5372101)
                    xFileContent = StringTable.GetText(5372148)
                Case 18
                    xFileName = StringTable.GetText(5372249)
                    xFileContent = StringTable.GetText(5372300)
                Case 36
                    xFileName = StringTable.GetText(5372419)
                    xFileContent = StringTable.GetText(5372476)
                Case 37
                    xFileName = StringTable.GetText(5372571)
                    xFileContent = StringTable.GetText(5372616)
                Case 38
                    xFileName = StringTable.GetText(5372695)
                    xFileContent = StringTable.GetText(5372746)
                Case 43
                    xFileName = StringTable.GetText(5372896)
                    xFileContent = StringTable.GetText(5372933)
                Case 48
                    xFileName = StringTable.GetText(5372996)
                    xFileContent = StringTable.GetText(5373043)
                Case 49
                    xFileName = StringTable.GetText(5373108)
                    xFileContent = StringTable.GetText(5373153)
                Case 51
                    xFileName = StringTable.GetText(5373208)
                    xFileContent = StringTable.GetText(5373237)
                Case 52
                    xFileName = StringTable.GetText(5373777)
                    xFileContent = StringTable.GetText(5373816)
                Case 53
                    xFileName = StringTable.GetText(5374066)
                    xFileContent = StringTable.GetText(5374113) & Environment.NewLine
                    ' Some lines here reuse table ids that other code also reads, such as 763000
                    ' and 1796670. The same entries are therefore shared, and editing one of them
                    ' changes this file's text as well.
                    xFileContent = xFileContent & StringTable.GetText(5374373) & Environment.NewLine & StringTable.GetText(763000) & Environment.NewLine & StringTable.GetText(1796670) & Environment.NewLine & StringTable.GetText(5374410) & Environment.NewLine & StringTable.GetText(763011) & Environment.NewLine & StringTable.GetText(4935031)
                Case 5
                    xFileName = StringTable.GetText(5374435)
                    xFileContent = StringTable.GetText(5374482)
                Case 54
                    xFileName = StringTable.GetText(5374694)
                    xFileContent = StringTable.GetText(5374751)
                Case 55
                    xFileName = StringTable.GetText(5375651)
                    xFileContent = StringTable.GetText(5375696) & Environment.NewLine
                    ' The last of the joined lines has no NewLine after it, so WriteLine below
                    ' supplies the file's final line terminator.
                    xFileContent = xFileContent & StringTable.GetText(5375777) & Environment.NewLine & StringTable.GetText(5375818) & Environment.NewLine & StringTable.GetText(1383725) & Environment.NewLine & StringTable.GetText(5375845) & Environment.NewLine & StringTable.GetText(5375864) & Environment.NewLine & StringTable.GetText(5375873) & Environment.NewLine & StringTable.GetText(5375910) & Environment.NewLine & StringTable.GetText(5375961) & Environment.NewLine & StringTable.GetText(5376002) & Environment.NewLine & StringTable.GetText(5376009) & Environment.NewLine & StringTable.GetText(5376048) & Environment.NewLine & StringTable.GetText(5376101) & Environment.NewLine & StringTable.GetText(5376148) & Environment.NewLine & StringTable.GetText(1371939) & Environment.NewLine & StringTable.GetText(5376197) & Environment.NewLine & StringTable.GetText(5376218) & Environment.NewLine & StringTable.GetText(5376247) & Environment.NewLine & StringTable.GetText(5376286) & Environment.NewLine & StringTable.GetText(5376345) & Environment.NewLine & StringTable.GetText(5376378) & Environment.NewLine & StringTable.GetText(5376409) & Environment.NewLine & StringTable.GetText(2829974)
                Case 56
                    xFileName = StringTable.GetText(5376434)
                    xFileContent = StringTable.GetText(5376471)
                Case 100
                    xFileName = StringTable.GetText(5376817)
                    xFileContent = StringTable.GetText(5376874)
                Case 58
                    xFileName = StringTable.GetText(5377028)
                    xFileContent = StringTable.GetText(5377085)
                Case 59
                    xFileName = StringTable.GetText(5377255)
                    xFileContent = StringTable.GetText(5377292)
                Case 60
                    xFileName = StringTable.GetText(5377403)
                    xFileContent = StringTable.GetText(5377454)
                Case 61
                    xFileName = StringTable.GetText(5377561)
                    xFileContent = StringTable.GetText(5377604)
                Case 62
                    xFileName = StringTable.GetText(5377683)
                    xFileContent = StringTable.GetText(5377734)
                Case 63
                    xFileName = StringTable.GetText(5377821)
                    xFileContent = StringTable.GetText(5377876)
                Case 65
                    ' Uses the same file-name entry as value 100 (5376817) but a different body.
                    ' Both choices therefore suggest the same file name and overwrite the same
                    ' working file.
                    xFileName = StringTable.GetText(5376817)
                    xFileContent = StringTable.GetText(5377967)
                Case 67
                    xFileName = StringTable.GetText(5378113)
                    xFileContent = StringTable.GetText(5378160) & Environment.NewLine
                    ' This body ends with Environment.NewLine, and WriteLine adds another
                    ' terminator. The saved file therefore ends with an empty line.
                    xFileContent = xFileContent & StringTable.GetText(5378480) & Environment.NewLine & StringTable.GetText(5378523) & Environment.NewLine & StringTable.GetText(5378556) & Environment.NewLine & StringTable.GetText(5378581) & Environment.NewLine & StringTable.GetText(5378608) & Environment.NewLine & StringTable.GetText(5378639) & Environment.NewLine & StringTable.GetText(5378664) & Environment.NewLine & StringTable.GetText(5378701) & Environment.NewLine & StringTable.GetText(5378722) & Environment.NewLine & StringTable.GetText(5378753) & Environment.NewLine & StringTable.GetText(5378766) & Environment.NewLine & StringTable.GetText(5378779) & Environment.NewLine & StringTable.GetText(5378792) & Environment.NewLine & StringTable.GetText(5378809) & Environment.NewLine & StringTable.GetText(5378822) & Environment.NewLine & StringTable.GetText(5378839) & Environment.NewLine & StringTable.GetText(5378852) & Environment.NewLine & StringTable.GetText(5378863) & Environment.NewLine & StringTable.GetText(5378874) & Environment.NewLine
                Case 68
                    xFileName = StringTable.GetText(5378887)
                    xFileContent = StringTable.GetText(5378938)

                Case 69
                    xFileName = StringTable.GetText(5379080)
                    xFileContent = StringTable.GetText(5379133) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5379713) & Environment.NewLine & StringTable.GetText(5379774) & Environment.NewLine & StringTable.GetText(5379807) & Environment.NewLine & StringTable.GetText(5379842) & Environment.NewLine & StringTable.GetText(5379871) & Environment.NewLine & StringTable.GetText(5379910) & Environment.NewLine & StringTable.GetText(5379937) & Environment.NewLine & StringTable.GetText(5379968) & Environment.NewLine & StringTable.GetText(5379987) & Environment.NewLine & StringTable.GetText(5380010) & Environment.NewLine & StringTable.GetText(5380041) & Environment.NewLine & StringTable.GetText(5380080) & Environment.NewLine & StringTable.GetText(5380119) & Environment.NewLine & StringTable.GetText(5380154) & Environment.NewLine & StringTable.GetText(5380179) & Environment.NewLine & StringTable.GetText(5380216) & Environment.NewLine & StringTable.GetText(5380243) & Environment.NewLine & StringTable.GetText(5380272) & Environment.NewLine & StringTable.GetText(5380309) & Environment.NewLine & StringTable.GetText(5380346)
                Case 70
                    xFileName = StringTable.GetText(5380361)
                    xFileContent = StringTable.GetText(5380408) & Environment.NewLine
                    ' The final line reuses entry 5380346, the same closing line as value 69.
                    xFileContent = xFileContent & StringTable.GetText(5380457) & Environment.NewLine & StringTable.GetText(5380498) & Environment.NewLine & StringTable.GetText(5380525) & Environment.NewLine & StringTable.GetText(5380546) & Environment.NewLine & StringTable.GetText(5380569) & Environment.NewLine & StringTable.GetText(5380596) & Environment.NewLine & StringTable.GetText(5380615) & Environment.NewLine & StringTable.GetText(5380638) & Environment.NewLine & StringTable.GetText(5380663) & Environment.NewLine & StringTable.GetText(5380690) & Environment.NewLine & StringTable.GetText(5380713) & Environment.NewLine & StringTable.GetText(5380732) & Environment.NewLine & StringTable.GetText(5380757) & Environment.NewLine & StringTable.GetText(5380784) & Environment.NewLine & StringTable.GetText(5380807) & Environment.NewLine & StringTable.GetText(5380828) & Environment.NewLine & StringTable.GetText(5380851) & Environment.NewLine & StringTable.GetText(5380346)
                Case 71
                    xFileName = StringTable.GetText(5380870)
                    xFileContent = StringTable.GetText(5380903) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5381155) & Environment.NewLine & StringTable.GetText(5381180) & Environment.NewLine & StringTable.GetText(5381211) & Environment.NewLine & StringTable.GetText(5381240) & Environment.NewLine & StringTable.GetText(5381281)
                Case 72
                    xFileName = StringTable.GetText(5381316)
                    xFileContent = StringTable.GetText(5381367) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5381517) & Environment.NewLine & StringTable.GetText(5381564) & Environment.NewLine & StringTable.GetText(5381597) & Environment.NewLine & StringTable.GetText(5381664) & Environment.NewLine & StringTable.GetText(5381711) & Environment.NewLine & StringTable.GetText(5381802) & Environment.NewLine & StringTable.GetText(5381851)
                Case 73
                    xFileName = StringTable.GetText(5381872)
                    xFileContent = StringTable.GetText(5381925)
                Case 74
                    xFileName = StringTable.GetText(5382008)
                    xFileContent = StringTable.GetText(5382061)
                Case 75
                    xFileName = StringTable.GetText(5382555)
                    xFileContent = StringTable.GetText(5382612)
                Case 76
                    xFileName = StringTable.GetText(5382794)
                    xFileContent = StringTable.GetText(5382839)
                Case 77
                    xFileName = StringTable.GetText(5382914)
                    xFileContent = StringTable.GetText(5382977)
                Case 78
                    xFileName = StringTable.GetText(5383072)
                    xFileContent = StringTable.GetText(5383121)
                Case 79
                    xFileName = StringTable.GetText(5383218)
                    xFileContent = StringTable.GetText(5383279)
                Case 80
                    xFileName = StringTable.GetText(5383455)
                    xFileContent = StringTable.GetText(5383524)
                Case 81
                    xFileName = StringTable.GetText(5383585)
                    xFileContent = StringTable.GetText(5383634)
                Case 82
                    xFileName = StringTable.GetText(5383729)
                    xFileContent = StringTable.GetText(5383772)
                Case 83
                    xFileName = StringTable.GetText(5383863)
                    xFileContent = StringTable.GetText(5383912)
                Case 84
                    xFileName = StringTable.GetText(5384084)
                    xFileContent = StringTable.GetText(5384119)
                Case 85
                    xFileName = StringTable.GetText(5384200)
                    xFileContent = StringTable.GetText(5384239)
                Case 86
                    xFileName = StringTable.GetText(5384324)
                    xFileContent = StringTable.GetText(5384369)
                Case 87
                    xFileName = StringTable.GetText(5384466)
                    xFileContent = StringTable.GetText(5384525)
                Case 88
                    xFileName = StringTable.GetText(5384661)
                    xFileContent = StringTable.GetText(5384708)
                Case 89
                    xFileName = StringTable.GetText(5384850)
                    ' Two NewLines after the first entry leave a blank line between it and the
                    ' lines appended below. Each appended line ends with NewLine, so with
                    ' WriteLine this file also ends with an empty line.
                    xFileContent = StringTable.GetText(5384887) & Environment.NewLine & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5386835) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5387223) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5387525) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5387805) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5387971) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5388052) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5388238) & Environment.NewLine
                Case 90
                    xFileName = StringTable.GetText(5388386)
                    xFileContent = StringTable.GetText(5388439)
                Case 91
                    xFileName = StringTable.GetText(5388713)
                    xFileContent = StringTable.GetText(5388772)
                Case 92
                    xFileName = StringTable.GetText(5388871)
                    ' Each of the six entries is followed by NewLine, giving six lines plus the
                    ' empty line that WriteLine adds at the end.
                    xFileContent = StringTable.GetText(5388924) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5389288) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5389387) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5389446) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5389521) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5389594) & Environment.NewLine
                Case 93
                    xFileName = StringTable.GetText(5389671)
                    xFileContent = StringTable.GetText(5389728)
                Case 94
                    xFileName = StringTable.GetText(5389910)
                    ' Unlike its neighbours, this case appends to the content variable instead of
                    ' assigning it. At this point the variable still holds its declared starting
                    ' value.
                    xFileContent = xFileContent & StringTable.GetText(5389979)
                Case 95
                    xFileName = StringTable.GetText(5390032)
                    xFileContent = StringTable.GetText(5390079)
                    ' The three entries for value 95 are concatenated with no NewLine between
                    ' them. Any line breaks in this body must come from the table texts
                    ' themselves.
                    xFileContent = xFileContent & StringTable.GetText(5390285)
                    xFileContent = xFileContent & StringTable.GetText(5390497)

                Case 96
                    xFileName = StringTable.GetText(5390865)
                    xFileContent = StringTable.GetText(5390918)
                Case 97
                    xFileName = StringTable.GetText(5391092)
                    xFileContent = StringTable.GetText(5391141) & Environment.NewLine
                    xFileContent = xFileContent & StringTable.GetText(5391469)
                Case 98
                    xFileName = StringTable.GetText(5391554)
                    ' Eleven entries are joined on one statement, with a NewLine between each pair
                    ' and none after the last.
                    xFileContent = StringTable.GetText(5391615) & Environment.NewLine & StringTable.GetText(5391714) & Environment.NewLine & StringTable.GetText(5391805) & Environment.NewLine & StringTable.GetText(5391902) & Environment.NewLine & StringTable.GetText(5392017) & Environment.NewLine & StringTable.GetText(5392221) & Environment.NewLine & StringTable.GetText(5392262) & Environment.NewLine & StringTable.GetText(5392357) & Environment.NewLine & StringTable.GetText(5392468) & Environment.NewLine & StringTable.GetText(5392638) & Environment.NewLine & StringTable.GetText(5392735)

                Case 99
                    xFileName = StringTable.GetText(5392762)
                    xFileContent = StringTable.GetText(5392801)
                Case 102
                    xFileName = StringTable.GetText(5392852)
                    xFileContent = StringTable.GetText(5392897) & Environment.NewLine & StringTable.GetText(5392966)
                Case 103
                    xFileName = StringTable.GetText(5393015)
                    xFileContent = StringTable.GetText(5393046)
                Case 104
                    xFileName = StringTable.GetText(5393119)
                    xFileContent = StringTable.GetText(5393156)
                Case 106
                    xFileName = StringTable.GetText(5393191)
                    xFileContent = StringTable.GetText(5393242)
                Case 105
                    xFileName = StringTable.GetText(5393333)
                    xFileContent = StringTable.GetText(5393376)
                Case 107
                    xFileName = StringTable.GetText(5393459)
                    xFileContent = StringTable.GetText(5393512) & Environment.NewLine & StringTable.GetText(5393585) & Environment.NewLine & StringTable.GetText(5393638) & Environment.NewLine & StringTable.GetText(5393727) & Environment.NewLine & StringTable.GetText(5393869) & Environment.NewLine & StringTable.GetText(5393950) & Environment.NewLine & StringTable.GetText(5394047) & Environment.NewLine & StringTable.GetText(5394146) & Environment.NewLine & StringTable.GetText(5394221)
                Case 108
                    xFileName = StringTable.GetText(5394302)
                    ' Entry 5394927 appears twice in this body, and the closing entry 5394146 is
                    ' the same as value 107's last line.
                    xFileContent = StringTable.GetText(5394333) & Environment.NewLine & StringTable.GetText(5394665) & Environment.NewLine & StringTable.GetText(5394728) & Environment.NewLine & StringTable.GetText(5394771) & Environment.NewLine & StringTable.GetText(5394927) & Environment.NewLine & StringTable.GetText(5395091) & Environment.NewLine & StringTable.GetText(5395249) & Environment.NewLine & StringTable.GetText(5394927) & Environment.NewLine & StringTable.GetText(5394146)
                Case 109
                    xFileName = StringTable.GetText(5395405)
                    xFileContent = StringTable.GetText(5395466) & Environment.NewLine & StringTable.GetText(5395561)

                Case 110
                    xFileName = StringTable.GetText(5395616)
                    xFileContent = StringTable.GetText(5395645)
                Case 111
                    xFileName = StringTable.GetText(5395724)
                    xFileContent = StringTable.GetText(5395759)
            End Select


            ' The working file is always written under ClientconfigurationPath, while the dialog
            ' below opens in _SetTemporaryFilePath. The two locations are set separately.
            xDestinationPath = ClientconfigurationPath & StringTable.GetText(63866) & xFileName

            ' Removes a working file left by an earlier click, including one left behind when the
            ' user cancelled the dialog.
            If File.Exists(xDestinationPath) Then File.Delete(xDestinationPath)
            ' Opening with append set to False starts the file empty. StreamWriter writes UTF-8 by
            ' default.
            Dim sw As New StreamWriter(xDestinationPath, False)
            ' WriteLine adds one line terminator after the whole body, so the file always ends
            ' with at least one.
            sw.WriteLine(xFileContent)
            ' The writer must be closed before the copy below, so that the data is flushed and the
            ' file is free to be read and deleted.
            sw.Close()

            ' Cmdlg belongs to frmMain and is shared with other code. Each property the handler
            ' depends on is therefore set here, rather than relying on whatever the previous use
            ' left behind.
            With frmMain.Cmdlg
                .Title = StringTable.GetText(3702277)
                ' The dialog starts in the temporary folder, not in the folder where the working
                ' file was written.
                .InitialDirectory = _SetTemporaryFilePath
                ' Suggests the table-derived name. The user may change both the name and the
                ' folder.
                .FileName = xFileName
                ' Turning off CheckFileExists lets the user name a file that does not exist yet.
                ' CheckPathExists still requires the chosen folder to exist.
                .CheckFileExists = False
                .CheckPathExists = True
                Dim result As System.Windows.Forms.DialogResult = .ShowDialog()
                ' Any result other than OK ends the handler. The working file then stays under
                ' ClientconfigurationPath until the next click deletes and rewrites it.
                If result <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            End With

            ' Ends the handler if the dialog returned no file name, even though the result was OK.
            If frmMain.Cmdlg.FileName = "" Then Exit Sub

            ' Captured after the dialog closes, so it reflects any folder or name change the user
            ' made.
            xFileName_Edit = frmMain.Cmdlg.FileName

            ' File.Copy with two arguments throws if the target exists. Deleting any existing file
            ' first lets the user overwrite an earlier copy they chose to replace in the dialog.
            If File.Exists(xFileName_Edit) Then File.Delete(xFileName_Edit)
            ' Copy followed by Delete acts as a move. It also works when the target is on a
            ' different drive from ClientconfigurationPath.
            File.Copy(xDestinationPath, xFileName_Edit)
            ' Done only after a successful copy; if the copy throws, the Catch runs and the
            ' working file stays in place.
            File.Delete(xDestinationPath)
            ' Passing a file path starts it with the program Windows associates with its
            ' extension. The handler does not wait for that program to exit.
            Dim prc As System.Diagnostics.Process = System.Diagnostics.Process.Start(xFileName_Edit)


        Catch ex As Exception
            ' Every exception from the steps above is handed to GlobalMsgError along with this
            ' form. No file created before the failure is removed here.
            GlobalMsgError(ex, Me)

        End Try
    End Sub



End Class
