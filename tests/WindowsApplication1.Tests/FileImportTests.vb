Imports System.Windows.Forms
Imports Xunit

' The import and export screens as frmMenu opens them for the seeded user after the HO login,
' against the local database (db/start.sh, db/146_import_export.sql). Needs an X display.
Public Class FileImportTests

    <Theory>
    <InlineData("mnuImportKRADetails", "frmImportKRADetails")>
    <InlineData("mnuClientImportView", "frmClientViewImport")>
    <InlineData("mnuimpckycdata", "frmImportCkycData")>
    <InlineData("mnuExpUtiNorkom", "frmutiExportNorkom")>
    <InlineData("mnudpclientimport", "frmDPClientImport")>
    <InlineData("MnuDebarredFileImport", "FrmDalvezoImpDebarred")>
    <InlineData("mnuLdClientImport", "frmLDClientImport")>
    <InlineData("mnuFATCAdetailsExp", "frmFatcaDetailsExport")>
    <InlineData("mnuImpDalvezoXml", "FrmDalvezoImporting")>
    <InlineData("mnuDalvezoBulkImp", "frmRgrBulkimpdata")>
    <InlineData("mnuImpDalvezoSign", "FrmDalvezoSignImport")>
    <InlineData("mnuJVfileExport", "frmJVFileExport")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu(item, screen, shown)
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Opens the screen from its menu item as the user does; gives it with the messages it showed, none an error.</summary>
    Private Shared Function OpenFromMenu(item As String, screenName As String, ByRef shown As List(Of String)) As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Dim menu = OtherMastersTests.LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(menu)
        shown = OtherMastersTests.Doing(Sub() button.PerformClick())
        Assert.DoesNotContain(shown, Function(text) text.Contains("rror"))
        Return (menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed), button)
    End Function

    ''' <summary>
    ''' DP Client Import lists the depository's back-office clients that the client tables don't hold; the ticked ones
    ''' become clients (SP_DPClientImport) and are listed no more; Import with none ticked is refused.
    ''' </summary>
    <Fact>
    Public Sub DpClientImportMakesTheTickedBackOfficeClientsClients()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnudpclientimport", "frmDPClientImport", shown)
        Dim screen = opened.Screen
        Try
            Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbDPOption").Text = "CDSL"
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientImport")
            Dim listed = Function() Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, "Client BO ID"))).ToList()
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "btnrefresh").PerformClick()))
            Assert.Contains("1234567800001461", listed())
            Assert.Contains("1234567800001462", listed())
            shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "btnimport").PerformClick())
            Assert.Equal({"Do You Want To Import", "No Records Selected"}, shown)
            For Each boid In {"1234567800001461", "1234567800001462"}
                grid.SetRowCellValue(listed().IndexOf(boid), "Select", 1)
            Next
            shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "btnimport").PerformClick())
            Assert.Equal({"Do You Want To Import", "2 Client(s) Imported"}, shown)
            Dim kept = OtherMastersTests.Rows("select m.cclientcode, m.cclientname, m.naccounttype, d.cclientboid from tblclmast m join tblcdslcldetails d on d.ncommonclientnumber = m.ncommonclientnumber where m.cclientcode like '12345678000014%' order by 1")
            Assert.Equal({"1234567800001461:MEERA IYER:2:1234567800001461", "1234567800001462:ROHIT SEN:2:1234567800001462"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
            OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "btnrefresh").PerformClick())
            Assert.DoesNotContain("1234567800001461", listed())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' LD Client Import lists the firm's back-office clients that its client details don't hold; Import ticks the codes
    ''' a file lists (one a line) and names those it doesn't find; Save makes the ticked ones the firm's clients
    ''' (sp_LDClientImport), shows its log and lists them no more.
    ''' </summary>
    <Fact>
    Public Sub LdClientImportMakesTheClientsAFileNamesClients()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuLdClientImport", "frmLDClientImport", shown)
        Dim screen = opened.Screen
        Dim list = IO.Path.GetTempFileName()
        Try
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFirmNumber").EditValue = "1"
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientList")
            ' The codes as its code column shows them.
            Dim listed = Function() Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, grid.VisibleColumns(1)))).ToList()
            OtherMastersTests.Click(screen, "Refresh")
            Assert.Contains("LC1461", listed())
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkSelectAll").Checked = False
            IO.File.WriteAllLines(list, {"LC1461", "LC1463", "ZZ1469"})
            shown = OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Import").PerformClick(), file:=list)
            Assert.Contains("Client code not found : ZZ1469, ", shown)
            Dim ticked = Enumerable.Range(0, grid.RowCount).Where(Function(r) CInt(grid.GetRowCellValue(r, "NSEL")) = 1).Select(Function(r) CStr(grid.GetRowCellValue(r, "Client Code"))).ToArray()
            Assert.Equal({"LC1461", "LC1463"}, ticked)
            shown = OtherMastersTests.Click(screen, "Save")
            Assert.Equal({"Data Imported Successfully"}, shown)
            Dim kept = OtherMastersTests.Rows("select m.cclientname, d.cfirmnumber, d.cowncode from tblclmast m join tblldcldetails d on d.ncommonclientnumber = m.ncommonclientnumber where d.cowncode like 'LC146%' order by 3")
            Assert.Equal({"LATA CHAWLA:1:LC1461", "NEHA BOSE:1:LC1463"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
            Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grErrorList").DataSource, DataTable)
            Assert.Equal({"LC1461:Imported", "LC1463:Imported"}, log.Rows.Cast(Of DataRow)().Select(Function(r) r("Client Code") & ":" & r("Status")).ToArray())
            Assert.DoesNotContain("LC1461", listed())
            Assert.Contains("LC1462", listed())
        Finally
            IO.File.Delete(list)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Import CKYC Data: File sends the CSV file (header, then back-office code and CKYC number a line) by FTP, Import
    ''' keeps each known client's number for the holder chosen (SP_BULKCKYCIMPORT) and lists each line's outcome with
    ''' the counts.
    ''' </summary>
    <Fact>
    Public Sub CkycImportKeepsTheNumbersAFileGivesForTheHolder()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuimpckycdata", "frmImportCkycData", shown)
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ckyc1464.csv")
        Try
            Assert.Equal("CKYC Data", Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbOption").Text)
            Assert.Equal("Back Office Code", Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbRecordIDField").Text)
            Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbHolder").Text = "1"
            IO.File.WriteAllLines(file, {"Back Office Code,CKYC Number", "BO1464,30012345678901", "BO1465,30012345678902", "BO1469,30012345678903"})
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdFile").PerformClick(), file:=file)
                Assert.Contains("ckyc1464.csv", ftp.Received)
            End Using
            shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdImport").PerformClick())
            Assert.Equal({"Do You Want To Import", "CKYC Data Imported"}, shown)
            Assert.Equal("3", Field(Of DevExpress.XtraEditors.LabelControl)(screen, "lblTrecno").Text)
            Assert.Equal("2", Field(Of DevExpress.XtraEditors.LabelControl)(screen, "lblTSRecno").Text)
            Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grConMain").DataSource, DataTable)
            Assert.Equal({"Success:BO1464", "Success:BO1465", "Failure:BO1469"}, log.Rows.Cast(Of DataRow)().Select(Function(r) r("Status") & ":" & r("Back Office Code")).ToArray())
            Dim kept = OtherMastersTests.Rows("select ncommonclientnumber, nholder, cckycno from tblccmkracldetails where ncommonclientnumber in (1464, 1465) order by 1")
            Assert.Equal({"1464:1:30012345678901", "1465:1:30012345678902"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' On a Branch login Import CKYC Data keeps the numbers through the service as on an HO login: the service's data
    ''' access commits the procedure's success (99) and hands back its import log, with the counts.
    ''' </summary>
    <Fact>
    Public Sub CkycImportKeepsTheNumbersOnABranchLogin()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ckycbranch1465.csv")
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuimpckycdata", "frmImportCkycData", branch:=True)
                Dim screen = opened.Screen
                Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbHolder").Text = "1"
                IO.File.WriteAllLines(file, {"Back Office Code,CKYC Number", "BO1465,52000000014652", "BO1499,52000000014990"})
                OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdFile").PerformClick(), file:=file)
                Dim shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdImport").PerformClick())
                Assert.Equal({"Do You Want To Import", "CKYC Data Imported"}, shown)
                Assert.Equal("1", Field(Of DevExpress.XtraEditors.LabelControl)(screen, "lblTSRecno").Text)
                Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grConMain").DataSource, DataTable)
                Assert.Equal({"Success:BO1465", "Failure:BO1499"}, log.Rows.Cast(Of DataRow)().Select(Function(r) r("Status") & ":" & r("Back Office Code")).ToArray())
                Assert.Equal("52000000014652", OtherMastersTests.Rows("select cckycno from tblccmkracldetails where ncommonclientnumber = 1465 and nholder = 1").Rows(0)(0))
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                IO.File.Delete(file)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Import UN sanctioned list: the file picked (the UN consolidated list's XML) goes by FTP, Import reads it
    ''' (PK_DebarredXmlImport.SP_ReadXML) and lists the firm's clients whose name it lists; the Details tab logs the file.
    ''' </summary>
    <Fact>
    Public Sub DebarredImportListsTheClientsTheSanctionsListNames()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("MnuDebarredFileImport", "FrmDalvezoImpDebarred", shown)
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "unlist1466.xml")
        Try
            IO.File.WriteAllText(file, "<CONSOLIDATED_LIST><INDIVIDUALS>" &
                "<INDIVIDUAL><DATAID>6908001</DATAID><FIRST_NAME>RAVI</FIRST_NAME><SECOND_NAME>KUMAR</SECOND_NAME><THIRD_NAME>SHARMA</THIRD_NAME></INDIVIDUAL>" &
                "<INDIVIDUAL><DATAID>6908002</DATAID><FIRST_NAME>JOHN</FIRST_NAME><SECOND_NAME>DOE</SECOND_NAME></INDIVIDUAL>" &
                "</INDIVIDUALS></CONSOLIDATED_LIST>")
            Dim pick = Field(Of DevExpress.XtraEditors.ButtonEdit)(screen, "butedit_ImportFile")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                OtherMastersTests.Doing(Sub() pick.PerformClick(pick.Properties.Buttons(0)), file:=file)
                Assert.Equal(file, pick.Text)
                shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Import").PerformClick())
                Assert.Contains("unlist1466.xml", ftp.Received)
            End Using
            Assert.Equal({"2 listed individual(s) read"}, shown)
            Dim found = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "GrConDalvezoImport").DataSource, DataTable)
            Assert.Equal({"6908001:UN1466:RAVI KUMAR SHARMA:ABCPS1466K"}, found.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r("DATAID"), r("Client Code"), r("Client Name"), r("Pan Number"))).ToArray())
            Dim log = OtherMastersTests.Rows("select user_name, dt_consolited from tblccmdbudet where file_name = 'unlist1466.xml'")
            ' Company 0022's user, whose menu shows the item.
            Assert.Equal({"CCM0022:2"}, log.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Import KRA Details: Exit asks first; No leaves it open, Yes closes it and gives its menu item back.</summary>
    <Fact>
    Public Sub KraDetailsExitClosesAndGivesItsMenuItemBack()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuImportKRADetails", "frmImportKRADetails", shown)
        Try
            Dim [exit] = Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdExit")
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Doing(Sub() [exit].PerformClick(), DialogResult.No))
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Doing(Sub() [exit].PerformClick()))
            Assert.False(opened.Screen.Visible)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Import KRA Details: Refresh reads the client's KRA details and the KRA download for the PAN typed
    ''' (db/183) without an error; the screen shows neither (README).</summary>
    <Fact>
    Public Sub KraDetailsRefreshReadsTheClientsAndTheDownloadsDetails()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuImportKRADetails", "frmImportKRADetails", shown)
        Try
            Field(Of DevExpress.XtraEditors.TextEdit)(opened.Screen, "ctxtPAN").Text = "ABCPJ8301K"
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdRefresh").PerformClick()))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Client Signature Import: Refresh lists today's accounts a holder a row (a merged one under the code it went into);
    ''' Import with none ticked is refused, then fetches each ticked holder's signature (code_holder.TIFF) from the sign
    ''' parameters' FTP server, keeps it (sp_DalvezoSignImport, db/183) and shows it in its row.
    ''' </summary>
    <Fact>
    Public Sub SignatureImportKeepsTheTickedHoldersSignatures()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuImpDalvezoSign", "FrmDalvezoSignImport", shown)
        Dim screen = opened.Screen
        Dim files = {"/tmp/ccm/utl_file/SIGN01_01.TIFF", "/tmp/ccm/utl_file/SIGN92_01.TIFF"}
        Try
            For Each f In files
                Using sign As New Drawing.Bitmap(40, 20)
                    sign.Save(f, Drawing.Imaging.ImageFormat.Tiff)
                End Using
            Next
            IO.Directory.CreateDirectory(CStr(GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcLocalOutPutFolder").GetValue(Nothing)))
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Refresh").PerformClick()))
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwSignImport")
            Dim code = Function(r As Integer) CStr(grid.GetRowCellValue(r, "ClientCode"))
            Dim rows = Enumerable.Range(0, grid.RowCount).ToList()
            Assert.Contains("SIGN92", rows.Select(code))
            ' Today's accounts come ticked: the user clears them all, then ticks the two.
            For Each r In rows.Where(Function(x) CStr(grid.GetRowCellValue(x, "Select")) = "1")
                OtherMastersTests.Tick(grid, r, "Select")
            Next
            Dim import = Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Import")
            Assert.Equal({"No Client selected for signature importing. "}, OtherMastersTests.Doing(Sub() import.PerformClick()))
            For Each r In rows.Where(Function(x) code(x) = "SIGN01" OrElse code(x) = "SIGN92")
                OtherMastersTests.Tick(grid, r, "Select")
            Next
            Dim info = Function(c As String) CStr(grid.GetRowCellValue(rows.First(Function(r) code(r) = c), "Info") & "")
            shown = OtherMastersTests.Doing(Sub()
                                                import.PerformClick()
                                                Dim till = Now.AddSeconds(60)
                                                While Now < till AndAlso {"SIGN01", "SIGN92"}.Any(Function(c) info(c) = "" OrElse info(c).StartsWith("Processing"))
                                                    Application.DoEvents()
                                                    Threading.Thread.Sleep(100)
                                                End While
                                            End Sub)
            Assert.Empty(shown)
            Assert.Equal({"Success.", "Success."}, {info("SIGN01"), info("SIGN92")})
            ' Each row shows its signature as a picture in its Sign cell, which keeps the picture's bytes.
            Dim cells = grid.GridControl.Controls.OfType(Of DataGridView)().Single()
            Dim picture = Function(c As String) cells.Rows(rows.First(Function(r) code(r) = c)).Cells.Cast(Of DataGridViewCell)().Single(Function(x) x.OwningColumn.DataPropertyName = "Sign").FormattedValue
            Assert.All({picture("SIGN01"), picture("SIGN92")}, Sub(p) Assert.Equal(New Drawing.Size(40, 20), Assert.IsAssignableFrom(Of Drawing.Image)(p).Size))
            Dim kept = OtherMastersTests.Rows("select m.cclientcode, s.csignatureimported, m.cldsignscanned, length(s.pscannedimage) > 0 from tblldclsignature s join tblclmast m on m.ncommonclientnumber = s.ncommonclientnumber where m.cclientcode like 'SIGN0%' order by 1")
            Assert.Equal({"SIGN01:Y:Y:True", "SIGN02:Y:Y:True"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
        Finally
            For Each f In files
                IO.File.Delete(f)
            Next
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Client Import from View (New): Refresh lists the firm's pending forms of the KYC front office's views; Save sends
    ''' the ticked form codes' file by FTP and, asked, makes them clients (pk_clientviewimport), shows the import log and
    ''' lists them no more.
    ''' </summary>
    <Fact>
    Public Sub ClientViewImportMakesTheTickedFormsClients()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuClientImportView", "frmClientViewImport", shown)
        Dim screen = opened.Screen
        Try
            Assert.Equal("New", Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmboption").Text)
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFirmNumber").EditValue = "1"
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientViewImport")
            Dim listed = Function() Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, "FORM CODE"))).ToList()
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()))
            Assert.Equal({"KF1468", "KF1469"}, listed().OrderBy(Function(c) c).ToArray())
            grid.SetRowCellValue(listed().IndexOf("KF1468"), "Select", "1")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Single(ftp.Received)
            End Using
            Assert.Equal({"Do You Want To Import", "1 Client(s) Imported"}, shown)
            ' Its own code is the form's, which the firm's other imports compare (LD Client Import lists the codes not held).
            Dim kept = OtherMastersTests.Rows("select m.cclientname, d.cfirmnumber, d.cowncode from tblclmast m join tblldcldetails d on d.ncommonclientnumber = m.ncommonclientnumber where m.cclientcode = 'KF1468'")
            Assert.Equal({"SEEMA JAIN:1:KF1468"}, kept.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
            Dim log = CType(Field(Of DevExpress.XtraGrid.GridControl)(screen, "grconImportStats").DataSource, DataTable)
            Assert.Equal({"KF1468:Success"}, log.Rows.Cast(Of DataRow)().Select(Function(r) r("ClientCode") & ":" & r("Status")).ToArray())
            Assert.Equal({"KF1469"}, listed().ToArray())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Client Import from View (New): Refresh for a firm with no pending forms empties the list.</summary>
    <Fact>
    Public Sub ClientViewImportRefreshOfAFirmWithNoFormsEmptiesTheList()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuClientImportView", "frmClientViewImport", shown)
        Dim screen = opened.Screen
        Try
            Dim firm = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFirmNumber")
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientViewImport")
            Dim refresh = Sub() Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()))
            firm.EditValue = "1"
            refresh()
            Assert.NotEqual(0, grid.RowCount)
            firm.EditValue = "2"
            refresh()
            Assert.Equal(0, grid.RowCount)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' UTI files export: Export runs the option's procedure, which writes its file from the clients into the database's
    ''' file folder (SP_CCMNORKOMEXPDATA for Norkom over the dates given; SP_TAWCBMFILEGEN, SP_TAWCDPFILEGEN,
    ''' SP_TAWCLTFILEGEN and SP_TAWMLCFILEGEN for Taw, the default firm's clients of the entire period, named by the batch
    ''' number; SP_ACCCLOSUREFILE its closed accounts; SP_CLIENTSUSPENSION its inactive clients), and fetches each file
    ''' by FTP into the folder the user picks.
    ''' </summary>
    <Theory>
    <InlineData("Norkom", "IN_SCSI_CUSTOMER_GNS_{1}.dat", "NK1470|DEEPA KULKARNI|ABCPK1470M||9800001470|deepa@example.com|{2}")>
    <InlineData("Taw", "CBM{0}_03.Dat", "NK1470|DEEPA KULKARNI|ABCPK1470M|Trading Client|{2}|", "CDP{0}_03.Dat", "NK1470|12345678|1234567800001470|N",
                "Clt{0}_03.Dat", "NK1470|12 MG ROAD|||PUNE||411001|", "MLC{0}_03.Dat", "NK1470|9800001470|deepa@example.com")>
    <InlineData("Closure", "AccountClosure.csv", "CL1473,GOPAL VERMA,ABCPV1473R,{2}")>
    <InlineData("Suspension", "CSS{0}_3.Dat", "SU1474|NISHA REDDY|ABCPR1474S")>
    Public Sub UtiExportWritesTheOptionsFilesFromTheClients([option] As String, ParamArray fileAndLine As String())
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuExpUtiNorkom", "frmutiExportNorkom", shown)
        Dim screen = opened.Screen
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "utiexport1470")).FullName
        Dim named = Function(f As String) String.Format(f, Date.Today.ToString("yyyyMMdd"), Date.Today.AddDays(-1).ToString("yyyyMMdd"), Date.Today.ToString("dd-MM-yyyy"))
        Try
            Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cmbOption").EditValue = [option]
            If [option] = "Norkom" Then Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEditEntireDt").Checked = False
            Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ntxtbatchno").Text = "3"
            Using New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdExport").PerformClick(), file:=IO.Path.Combine(folder, named(fileAndLine(0))))
            End Using
            Assert.Equal("Do You Want To Export", shown(0))
            For i = 0 To fileAndLine.Length - 1 Step 2
                Dim fetched = IO.Path.Combine(folder, named(fileAndLine(i)))
                Assert.Contains(shown, Function(text) text.EndsWith("Saved in " & fetched))
                Assert.Contains(named(fileAndLine(i + 1)), IO.File.ReadAllLines(fetched))
            Next
        Finally
            IO.Directory.Delete(folder, True)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>UTI files export: Cancel in the window that asks where to save the file fetches no file.</summary>
    <Fact>
    Public Sub UtiExportCancelledInTheSaveWindowFetchesNoFile()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuExpUtiNorkom", "frmutiExportNorkom", shown)
        Dim cancel = Function(f As Form)
                         If Not f.GetType().FullName.EndsWith("CommonDialog+DialogForm") Then Return False
                         f.Close()
                         Return True
                     End Function
        Try
            Field(Of DevExpress.XtraEditors.ComboBoxEdit)(opened.Screen, "cmbOption").EditValue = "Closure"
            Using New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdExport").PerformClick(), first:=cancel)
            End Using
            Assert.Equal({"Do You Want To Export"}, shown)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' FATCA details export: Refresh lists the firm's unexported clients with FATCA details; Export sends the ticked
    ''' clients' list by FTP, Sp_Fatcafileldccm writes their FATCA declaration into the export file and marks them
    ''' exported, and the file is fetched into the folder the user picks; with both exported, Refresh finds no data.
    ''' </summary>
    <Fact>
    Public Sub FatcaExportWritesTheTickedClientsDeclaration()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuFATCAdetailsExp", "frmFatcaDetailsExport", shown)
        Dim screen = opened.Screen
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "fatcaexport1471")).FullName
        Try
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lefirm").EditValue = "1"
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEditEntireDt").Checked = True
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkonlyunexpclient").Checked = True
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwFatcaExport")
            Dim listed = Function() Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, "Client Code"))).ToList()
            Assert.Empty(OtherMastersTests.Click(screen, "Refresh"))
            Assert.Contains("FT1472", listed())
            grid.SetRowCellValue(listed().IndexOf("FT1471"), "Select", 1D)
            grid.SetRowCellValue(listed().IndexOf("FT1472"), "Select", 1D)
            ' The export file is named by the time of the click (day, year, hour, second): click early in a second.
            Do While Now.Millisecond > 300 : Threading.Thread.Sleep(50) : Loop
            Dim fetched = IO.Path.Combine(folder, "FATCA_ExportClientList" & Now.ToString("ddyyyyhhss") & ".csv")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Export").PerformClick(), file:=fetched)
                Assert.Single(ftp.Received)
            End Using
            Assert.Equal({"Do You Want To Export", "2 Records Exported"}, shown.Take(2))
            Assert.EndsWith("Saved in " & fetched, shown.Last())
            Assert.Equal({"FT1471|SANJAY GUPTA|ABCPG1471N|IN|DELHI|IN|ABCPG1471N|C|I|01", "FT1472|ALKA MISHRA|ABCPM1472P|IN|AGRA|IN|ABCPM1472P|C|I|02"}, IO.File.ReadAllLines(fetched))
            ' Nothing is left to export: the screen says so and closes its wait window.
            Assert.Equal({"No Data Found"}, OtherMastersTests.Click(screen, "Refresh"))
            Assert.DoesNotContain("Loading...", Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Where(Function(f) f.Visible).Select(Function(f) f.Caption))
        Finally
            IO.Directory.Delete(folder, True)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' FATCA details export, XML option: Refresh lists the account holders of the report and entity types chosen (the
    ''' client and its attorney); Export sends the ticked holders by FTP, sp_exportfatcadetails writes them into its XML
    ''' report and names it, and the report is fetched into the folder the user picks.
    ''' </summary>
    <Fact>
    Public Sub FatcaXmlExportWritesTheTickedHoldersReport()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuFATCAdetailsExp", "frmFatcaDetailsExport", shown)
        Dim screen = opened.Screen
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "fatcaxml1471")).FullName
        Try
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lefirm").EditValue = "1"
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEditEntireDt").Checked = True
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkFATCAxmlExport").Checked = True
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leReportType").EditValue = "02"
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leEntityType").EditValue = "I"
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwFatcaExport")
            Assert.Empty(OtherMastersTests.Click(screen, "Refresh"))
            Dim rows = Enumerable.Range(0, grid.RowCount).Where(Function(r) CStr(grid.GetRowCellValue(r, "Client Code")) = "FT1471").ToList()
            Assert.Equal({"1Holder", "3poa"}, rows.Select(Function(r) CStr(grid.GetRowCellValue(r, "CTYPE"))).ToArray())
            rows.ForEach(Sub(r) grid.SetRowCellValue(r, "Select", 1D))
            ' The report is named by the time of the click (day, year, hour, second): click early in a second.
            Do While Now.Millisecond > 300 : Threading.Thread.Sleep(50) : Loop
            Dim fetched = IO.Path.Combine(folder, "FATCAReport" & Now.ToString("ddyyyyhhss") & ".xml")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                shown = OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Export").PerformClick(), file:=fetched)
                Assert.Single(ftp.Received)
            End Using
            Assert.Equal({"Do You Want To Export", "2 Records Exported$" & IO.Path.GetFileName(fetched), "2 Records Exported"}, shown.Take(3))
            Assert.EndsWith("Saved in " & fetched, shown.Last())
            Dim report = XDocument.Load(fetched).Root
            Assert.Equal("02", report.@ReportType)
            Assert.Equal({"FT1471:1Holder:SANJAY GUPTA:ABCPG1471N", "FT1471:3poa:RAJESH GUPTA:ABCPG1473Q"}, report.<Account>.Select(Function(a) String.Join(":", a.<ClientCode>.Value, a.<HolderType>.Value, a.<Name>.Value, a.<PAN>.Value)).ToArray())
        Finally
            IO.Directory.Delete(folder, True)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Return CType(screen.GetType().GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), T)
    End Function

End Class
