Imports System.Windows.Forms
Imports Xunit

' The client imports whose procedures are in db/147_client_import.sql, through the screens'
' own buttons as frmMenu opens them for the seeded user after the HO login. Needs an X display.
Partial Public Class FileImportTests

    ''' <summary>
    ''' Client Import: the XML file picked goes by FTP, Import reads it (PK_EKYCIMPORTFRONT), makes the complete entries
    ''' clients of the default firm, rejects the others with their reasons, lists the log and writes the response file.
    ''' </summary>
    <Fact>
    Public Sub ClientImportMakesTheFilesClientsAndLogsTheRest()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuImpDalvezoXml", "FrmDalvezoImporting", shown)
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ekyc1475.xml")
        Try
            IO.File.WriteAllText(file, "<CLIENTS><CLIENT><CLIENTCODE>EK1475</CLIENTCODE><CLIENTNAME>Leela Menon</CLIENTNAME>" &
                "<PANNUMBER>ABCPM1475Q</PANNUMBER><OWNCODE>BO1475</OWNCODE><TERMINALID>T1475</TERMINALID></CLIENT>" &
                "<CLIENT><CLIENTCODE>EK1476</CLIENTCODE></CLIENT></CLIENTS>")
            Dim pick = Field(Of DevExpress.XtraEditors.ButtonEdit)(screen, "butedit_ImportFile")
            OtherMastersTests.Doing(Sub() pick.PerformClick(pick.Properties.Buttons(0)), file:=file)
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                ' After the import's message the program's own reads fail, shown as its errors: the chart reads columns
                ' (ddate, CFILENAME, CMESSAGE_TYPE) that the statistics query doesn't select, and the counts (Statuscount)
                ' order a count by columns it doesn't group, which Oracle refuses too; the click ends in that error.
                shown = OtherMastersTests.Doing(Sub() Record.Exception(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Import").PerformClick()))
                Assert.Contains("ekyc1475.xml", ftp.Received)
            End Using
            Assert.Equal("1 Client(s) Imported", shown.First())
            Dim kept = OtherMastersTests.Rows("select m.cclientname, d.cpannumber, l.cfirmnumber, l.cowncode from tblclmast m join tblcldetails d on d.ncommonclientnumber = m.ncommonclientnumber join tblldcldetails l on l.ncommonclientnumber = m.ncommonclientnumber where m.cclientcode like 'EK147%'")
            Assert.Equal({"LEELA MENON:ABCPM1475Q:1:BO1475"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
            Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grconImportStats").DataSource, DataTable)
            Assert.Equal({"EK1475:Success:BO1475:", "EK1476:Rejected::Client Name is blank"}, log.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r("ClientCode"), r("Status"), r("cowncode"), r("Info"))).OrderBy(Function(s) s).ToArray())
            Assert.Equal({"EK1475|Success", "EK1476|Rejected|Client Name is blank"}, IO.File.ReadAllLines("/tmp/ccm/utl_file/Response.txt"))
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Client Import from View (Modified): Refresh lists the front office's untaken modification requests; Save, asked,
    ''' keeps the ticked ones' details for the client of their terminal id (PK_CLIENTMODIFYVIEWIMPORT), logs the one
    ''' whose client is unknown as rejected and lists the taken one no more.
    ''' </summary>
    <Fact>
    Public Sub ClientViewImportModifiedKeepsTheRequestsDetails()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuClientImportView", "frmClientViewImport", shown)
        Dim screen = opened.Screen
        Try
            Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmboption").Text = "Modified"
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientViewImport")
            Dim listed = Function() Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, "REQUEST_NO"))).ToList()
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()))
            Assert.Equal({"1471", "1472"}, listed().OrderBy(Function(c) c).ToArray())
            For Each request In {"1471", "1472"}
                grid.SetRowCellValue(listed().IndexOf(request), "Select", "1")
            Next
            shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
            Assert.Equal({"Do You Want To Import", "1 Client(s) Modified"}, shown)
            Dim kept = OtherMastersTests.Rows("select cmobilenumber, cemailaddress from tblcldetails where ncommonclientnumber = 14771")
            Assert.Equal({"9800001471:asha1471@localhost"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
            Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grconImportStats").DataSource, DataTable)
            Assert.Equal({"1471:Success", "1472:Rejected"}, log.Rows.Cast(Of DataRow)().Select(Function(r) r("ClientCode") & ":" & r("Status")).OrderBy(Function(s) s).ToArray())
            Assert.Equal({"1472"}, listed().ToArray())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Dalvezo Bulk Import (Email ID): File checks the file picked (sp_cmreadlines counts its records) and sends it by
    ''' FTP; Import keeps each known back-office code's e-mail (PK_RELBULKIMPORT) and lists each line's outcome.
    ''' </summary>
    <Fact>
    Public Sub BulkImportKeepsTheEmailsAFileGives()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuDalvezoBulkImp", "frmRgrBulkimpdata", shown)
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "bulk1474.txt")
        Try
            IO.File.WriteAllLines(file, {"Back Office Code,Email ID", "BO1474,gopal1474@localhost", "BO1464,priya1464@localhost", "BO1479,nobody@localhost"})
            Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbBulkOption").Text = "Email ID"
            Dim importButton = OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Import")
            Dim waitFor = Sub(done As Func(Of Boolean))
                            Dim deadline = Now.AddSeconds(30)
                            While Not done() AndAlso Now < deadline
                                Application.DoEvents()
                                Threading.Thread.Sleep(20)
                            End While
                        End Sub
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                OtherMastersTests.Doing(Sub()
                                            OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "File").PerformClick()
                                            waitFor(Function() importButton.Enabled)
                                        End Sub, file:=file)
                Assert.Contains("bulk1474.txt", ftp.Received)
            End Using
            Assert.True(importButton.Enabled)
            Dim succeeded = Field(Of DevExpress.XtraEditors.LabelControl)(screen, "lblTSRecno")
            shown = OtherMastersTests.Doing(Sub()
                                                importButton.PerformClick()
                                                waitFor(Function() succeeded.Text <> "")
                                            End Sub)
            Assert.Equal({"Data Imported"}, shown)
            Assert.Equal("2", succeeded.Text)
            Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grConMain").DataSource, DataTable)
            Assert.Equal({"Success:BO1474", "Success:BO1464", "Failure:BO1479"}, log.Rows.Cast(Of DataRow)().Select(Function(r) r("Status") & ":" & r("Back Office Code")).ToArray())
            Dim kept = OtherMastersTests.Rows("select ncommonclientnumber, cemailaddress from tblcldetails where ncommonclientnumber in (14774, 1464) order by 1")
            Assert.Equal({"1464:priya1464@localhost", "14774:gopal1474@localhost"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

End Class
