' Validates a chosen import file, stages a copy of it in the ssURL folder, and builds a load
' command that DBCenter.MakeSrinsertebcdic turns into strsql. Import type "1" swaps a .xls path
' for the .txt beside it, and option "01" also flattens that file's Rowxc XML rows into
' semicolon-separated lines. Type "2" with exchange code 1, 2, 3 or 5 takes a .csv as it is. The
' caller must set strImpType, strFileKey, myFilename and filearr first. A rejection leaves Upd
' False, and any exception goes to CallError. Option Compare Text makes every "=" and "<>" string
' test here case-insensitive, so ".XLSX" matches ".xlsx".
Option Compare Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports WindowsApplication1.LDconnection

Imports CCMService.Entity.EntityBase
Imports CCMService.Entity.IDEntity
Imports CCMService.Entity.ModuleEntity
Imports CCMService.Entity
Imports CCMService.Common
Imports System.IO
Imports System.Xml
Imports System.Security.Principal
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common.String
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Import type code: "1", "2" and "5" pick branches below, and any other value becomes the
    ''' insert target name.
    ''' </summary>
    Dim strImpType As String
    Dim strsql As String
    ''' <summary>
    ''' Holds the picked file's name, then the staged file name, and for option "01" the generated
    ''' Down file name.
    ''' </summary>
    Dim myFilename As String
    Dim dfilename As String
    Dim EnterFilename As String
    ''' <summary>
    ''' Key that must appear in the uppercased filearr for types "2" and "5".
    ''' </summary>
    Dim strFileKey As String
    ''' <summary>
    ''' Timestamp-based name shared by the converted file and dfilename.
    ''' </summary>
    Dim tmpnm As String


#Disable Warning BC42105 ' คำสั่ง Function 'ImportFileToDb3' ไม่ได้ส่งค่ากลับ

    ''' <summary>
    ''' Every path ends without assigning a result, so callers get False. The outcome is read from
    ''' Upd and strsql instead.
    ''' </summary>
    Private Function ImportFileToDb3() As Boolean
        Dim intFildat As Integer
        Dim listTemp_aADD As ArrayList
        Dim obj As New LDconnection
        Dim filesize As Double = 1
        ' Reset on every call, so only a failed name check below leaves it False.
        Upd = True
        Try

            If strImpType = "2" Or strImpType = "5" Then
                ' For types "2" and "5", a name ending in KJ2 is rejected and strsql carries the
                ' message instead of SQL.
                If UCase(Mid(Dir(myFilename, FileAttribute.Normal), Len(myFilename) - 2, 3)) = "KJ2" Then
                    strsql = "Upload ไม่ได้เนื่องจากชื่อไฟล์ไม่ถูกต้อง KJ2กรุณาอัพเดทโปรแกรมเพื่อใช้งาน"
                    Upd = False
                Else
                    ' InStr returns 0 when strFileKey is absent from the path, which is treated
                    ' the same as a bad name.
                    intFildat = InStr(1, UCase(filearr), strFileKey, CompareMethod.Text)
                    If intFildat = 0 Then
                        strsql = "Upload ไม่ได้เนื่องจากชื่อไฟล์ไม่ถูกต้อง KJ2กรุณาอัพเดทโปรแกรมเพื่อใช้งาน"
                        Upd = False
                    End If
                End If
            End If
            If Upd = False Then
                ' Invoke is used only when running off the UI thread. A rejection on the UI thread
                ' returns without resetting the cursor.
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf ResetCursor))
                End If
                Exit Function
            End If
            ' A missing file throws here, and the exception is handled by the Catch at the end.
            Dim file_info As FileInfo = New FileInfo(filearr)
            filesize = file_info.Length

            If strImpType = "1" Then
                Dim myfinfo As String = System.IO.Path.GetDirectoryName(filearr)

                If System.IO.Path.GetExtension(filearr) = ".xlsx" Then
                    XtraMessageBox.Show("กรุณาแปลงไฟล์ Excel, Lotus 123 เป็น .xls ก่อน Import และต้องเปิดไฟล์ไว้ตลอด", Me.Text)
                    Exit Function
                End If

                ' Cuts the last four characters and appends ".txt". For example, C:\in\data.xls
                ' becomes C:\in\data.txt, which must already exist or the reader below throws.
                Dim filex As String = myfinfo + "\" + System.IO.Path.GetFileName(filearr.ToString.Substring(0, filearr.ToString.Length - 4)) + ".txt"
                filearr = filex

                Dim oReader As IO.StreamReader = New IO.StreamReader(filearr.ToString)
                ' An empty text file stops the import: the user is told, the loading label is
                ' hidden and the loading picture is updated.
                If (oReader.EndOfStream) Then
                    Dim xresult As MsgBoxResult
                    xresult = MsgBox("ไม่พบ Record ที่ต้อง Import", MsgBoxStyle.Information, "ไม่พบ Record ที่ต้อง Import")
                    lblLoading.Visible = False

                    Dim r2 = picedit.Invoke(New ShowPicLoadingCallback(AddressOf showpicloading))
                    oReader.Close()
                    Exit Function
                End If
                oReader.Close()

                destFile = ssURL & "\" & System.IO.Path.GetFileName(filex)
                myFilename = System.IO.Path.GetFileName(filex)
                ' The name length is always above zero, so type "1" always reaches the staging
                ' step.
                filesize = myFilename.Length

            ElseIf strImpType = "2" And (leexchange.Text = "1" Or leexchange.Text = "2" Or leexchange.Text = "3" Or leexchange.Text = "5") Then
                Dim myfinfo As String = System.IO.Path.GetDirectoryName(filearr)
                If System.IO.Path.GetExtension(filearr) = ".xlsx" Or System.IO.Path.GetExtension(filearr) = ".xls" Then
                    Dim xresult As DialogResult
                    xresult = XtraMessageBox.Show("กรุณาแปลงไฟล์ Excel, Lotus 123 เป็น .csv ก่อน Import และต้องเปิดไฟล์ไว้ตลอด", Me.Text)
                    Exit Function
                End If

                ' Substring over the full length keeps the whole name, so the .csv path is
                ' unchanged.
                Dim filex As String = myfinfo + "\" + System.IO.Path.GetFileName(filearr.ToString.Substring(0, filearr.ToString.Length))
                filearr = filex


                Dim oReader As IO.StreamReader = New IO.StreamReader(filearr.ToString)
                If (oReader.EndOfStream) Then
                    MsgBox("ไม่พบ Record ที่ต้อง Import", MsgBoxStyle.Information, "ไม่พบ Record ที่ต้อง Import")
                    lblLoading.Visible = False

                    Dim r2 = picedit.Invoke(New ShowPicLoadingCallback(AddressOf showpicloading2))
                    oReader.Close()
                    Exit Function
                End If
                oReader.Close()

                destFile = ssURL & "\" & System.IO.Path.GetFileName(filex)
                myFilename = System.IO.Path.GetFileName(filex)
                filesize = myFilename.Length
            End If
            If filesize > 0 Then
                ' The copy is skipped when source and destination match, ignoring case, since a
                ' file cannot be copied onto itself.
                If UCase(filearr) <> UCase(destFile) Then FileCopy(filearr, destFile)
                If strImpType = "1" And cbokraoption.Text.Trim = "01" Then
                    Dim ActionFilename As String = ""
                    ' Fourteen digits, year through second, keep each generated Down file name
                    ' distinct between runs that are a second apart.
                    tmpnm = Format(Now, "yyyyMMddHHmmss") & ".txt"
                    dfilename = "Down" & tmpnm
                    ActionFilename = "\Down" & tmpnm


                    ' Removes any file left from an earlier run with the same name before it is
                    ' rewritten.
                    If System.IO.File.Exists(ssURL & ActionFilename) Then Kill(ssURL & ActionFilename)
                    Dim objwrite As IO.StreamWriter = New IO.StreamWriter(ssURL & ActionFilename, False, System.Text.Encoding.Default)
                    Dim xmlDoc As New System.Xml.XmlDataDocument()
                    Dim xmlnode As System.Xml.XmlNodeList
                    Dim xmlreader As System.IO.FileStream = Nothing
                    Dim nt As NameTable
                    Dim nsmgr As XmlNamespaceManager
                    Dim TextLine As String
                    Dim i, n As Integer
                    Try

                    xmlreader = New System.IO.FileStream(destFile, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim readr As System.Xml.XmlReader

                    Dim context As XmlParserContext
                    nt = New Xml.NameTable()
                    Dim xmlsetting As New Xml.XmlReaderSettings()
                    nsmgr = New XmlNamespaceManager(nt)
                    ' Registers the dns prefix in the parser context so documents that use it can
                    ' be read.
                    nsmgr.AddNamespace("dns", "http://microsoft.com/wsdl/mime/textMatching/")
                    context = New XmlParserContext(Nothing, nsmgr, "", Xml.XmlSpace.Default)
                    readr = System.Xml.XmlReader.Create(xmlreader, xmlsetting, context)

                    xmlDoc.Load(readr)
                    readr.Close()
                    xmlnode = xmlDoc.GetElementsByTagName("Rowxc")
                    ' With no Rowxc elements the loop is skipped and the output holds only the
                    ' closing tag line.
                    n = xmlnode.Count - 1
                    For i = 0 To n
                        ' Takes the first 15 child nodes of each row, trimmed and each followed by
                        ' ";". A row with fewer children throws, and the Finally still closes both
                        ' streams.
                        TextLine = xmlnode(i).ChildNodes.Item(0).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(1).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(2).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(3).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(4).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(5).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(6).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(7).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(8).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(9).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(10).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(11).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(12).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(13).InnerText.Trim & ";"
                        TextLine += xmlnode(i).ChildNodes.Item(14).InnerText.Trim & ";"
                        objwrite.WriteLine(TextLine)
                    Next
                    ' A literal closing tag is written as the last line, after the data rows.
                    objwrite.WriteLine("</Table>")
                    Finally
                    objwrite.Close()
                    If xmlreader IsNot Nothing Then xmlreader.Close()
                    End Try
                    ' The True branch is empty. A failed copy to the server ends the import with
                    ' strsql unchanged.
                    If CopytoServer(ssURL, ActionFilename) Then
                    Else
                        Exit Function
                    End If

                    ' Later insert commands point at the converted Down file rather than the
                    ' staged original.
                    myFilename = dfilename
                End If
                listTemp_aADD = New ArrayList
                ' And binds tighter than Or, so option "11" takes this branch whatever strImpType
                ' is.
                If strImpType = "1" And (Me.cbokraoption.Text.Trim = "01" Or Me.cbokraoption.Text.Trim = "02" Or Me.cbokraoption.Text.Trim = "03") Or Me.cbokraoption.Text.Trim = "11" Then
                    ' The delimiter and quote used in the command below are the values Cdel and
                    ' Qout hold after this check.
                    If CheckFieldNo(filearr, RelateFieldNo, Nothing, Nothing, Cdel, Qout) <> True Then
                        CallErrorWrongvalue("รูปแบบไฟล์ไม่ถูกต้อง ลองกรณีอื่น", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                        Exit Function
                    End If
                    With listTemp_aADD
                        .Add("Insert ")
                        .Add("into " + myFilename)
                        .Add("  Delimited By '" + Cdel + "' [Optionally enclosed by '" + Qout + "']")
                        .Add("  Fields " + Me.cbokraoption.Text.Trim)
                    End With

                    strsql = DBCenter.MakeSrinsertebcdic("APPLY_DATE,ID_Card1", listTemp_aADD, tmpC, Odb, arrConnection(0), 1)
                Else
                    ' This branch requires the staged file to reach the server before any command
                    ' is built.
                    Dim IsFileExist As Boolean = CopytoServer(ssURL, myFilename)
                    If Not IsFileExist Then Exit Function
                    With listTemp_aADD
                        .Add("Insert ")
                        If strImpType = "5" Then
                            ' Type "5" always loads into a fixed list and appends rather than
                            ' naming strImpType.
                            .Add("Into Kram1Banklist.lst")
                            .Add("  From 'usertmp\" + myFilename)
                            .Add("Append")
                            .Add("Fields " + strFieldFormat)
                        Else
                            .Add("into " + strImpType)
                            .Add("  From 'usertmp\" + myFilename)
                            .Add("  From '" + EnterFilename)
                            .Add("Fields " + strFieldFormat)
                        End If
                    End With
                    strsql = DBCenter.MakeSrinsertebcdic(System.IO.Path.GetFileName(myFilename), listTemp_aADD, tmpC, Odb, arrConnection(0), 1)
                End If

                ' The cursor is reset only after a command was built and only when running off the
                ' UI thread.
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf ResetCursor))
                End If
            End If

        Catch ex As Exception
            CallError(ex, Me)

        End Try


    End Function

#Enable Warning BC42105 ' คำสั่ง Function 'ImportFileToDb3' ไม่ได้ส่งค่ากลับ
End Class
