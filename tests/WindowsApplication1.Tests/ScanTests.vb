Imports System.Windows.Forms
Imports Xunit

' The scanning and document screens: scan document, signature scanning,
' scan and import signature and the upload of documents open from their menu items for the seeded user after an HO
' login; the scanner is the imaging stand-in, whose device is a picture file picked from disk. Needs the local database
' and an X display.
Public Class ScanTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>Logs in as frmLogin does (HO) and gives frmMenu, the default instance the screens name.</summary>
    Private Shared Function LoggedInMenu(Optional branch As Boolean = False) As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Assert.Empty(LoginTests.Answering(Sub()
                                                  ok = login.OnLoginLoad()
                                                  Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, If(branch, 1, 0))
                                                  ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                              End Sub))
            Assert.True(ok)
        End Using
        Dim forms = Program.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Any).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", Any).GetValue(forms)
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function

    Private Shared Function Field(f As Object, name As String) As Object
        Dim p = f.GetType().GetProperty(name, Any)
        Return If(p IsNot Nothing, p.GetValue(f), f.GetType().GetField(name, Any).GetValue(f))
    End Function

    ''' <summary>Each menu item opens its screen once for the seeded user, through the handler's own role and connection
    ''' checks; the two upload items set the screen's caption for their kind of document.</summary>
    <Theory>
    <InlineData("mnuScandoc", "frmScanDocument", Nothing)>
    <InlineData("mnuScan", "frmScanSignature", Nothing)>
    <InlineData("mnuScanImportSign", "frmscansignatureNew", Nothing)>
    <InlineData("mnuUploadDocuments", "frmUploadDocuments", "Upload & View Documents")>
    <InlineData("mnuModifyUploadDocuments", "frmUploadDocuments", "Modify Upload & View Documents")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String, caption As String)
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Try
            Quiet(Picking(Nothing, Sub()
                                       button.PerformClick()
                                       Application.DoEvents()
                                   End Sub))
            Dim opened = menu.MdiChildren.Single(Function(f) f.GetType().Name = screen)
            Assert.True(opened.Visible)
            If caption IsNot Nothing Then Assert.Equal(caption, opened.Text)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
            ' Both upload items' handlers disable the Upload item.
            CType(Field(menu, "mnuUploadDocuments"), DevExpress.XtraBars.BarItem).Enabled = True
        End Try
    End Sub

    ''' <summary>Asserts that the action showed no message, naming those it showed.</summary>
    Private Shared Sub Quiet(shown As List(Of String))
        Assert.True(shown.Count = 0, String.Join(" | ", shown))
    End Sub

    ''' <summary>Runs the action answering Yes to each message box (closing one that asks nothing) and picking the file
    ''' in a file window it opens (typed into its name box, then Open); gives the messages' texts.</summary>
    Private Shared Function Picking(file As String, action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not LoginTests.StoppingThumbnails(x)).ToList()
                                   Dim all = Controls(f).ToList()
                                   Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                   If name IsNot Nothing Then
                                       name.Text = file
                                       Dim open = all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open")
                                       f.BeginInvoke(New MethodInvoker(AddressOf open.PerformClick))
                                       Continue For
                                   End If
                                   shown.Add(CStr(f.GetType().GetField("msgbox_text", Any)?.GetValue(f)))
                                   Dim yes = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                   If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    Private Shared Iterator Function Controls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each x In Controls(child)
                Yield x
            Next
        Next
    End Function

    ''' <summary>The one row the SQL gives, read through the program's LD_DataTable.</summary>
    Private Shared Function Stored(sql As String) As DataRow
        Dim g = Program.GetType("WindowsApplication1.generalmodule")
        Return CType(Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", Any).Invoke(Nothing,
            {sql, g.GetField("gcUserId").GetValue(Nothing), g.GetField("gcUserPass").GetValue(Nothing), g.GetField("gcDataString").GetValue(Nothing)(0), ""}), DataTable).Rows.Cast(Of DataRow).Single()
    End Function

    Private Shared Function Global_(name As String) As Object
        Return Program.GetType("WindowsApplication1.generalmodule").GetField(name).GetValue(Nothing)
    End Function

    ''' <summary>A small picture file, as a scanner would give a page, in a folder of its own.</summary>
    Private Shared Function Picture(name As String) As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "ccm-scan-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file = IO.Path.Combine(folder, name)
        Using b As New Drawing.Bitmap(60, 40), g = Drawing.Graphics.FromImage(b)
            g.Clear(Drawing.Color.White)
            g.DrawLine(Drawing.Pens.Black, 5, 30, 55, 10)
            b.Save(file, If(name.EndsWith(".jpg"), Drawing.Imaging.ImageFormat.Jpeg, Drawing.Imaging.ImageFormat.Png))
        End Using
        Return file
    End Function

    ''' <summary>Scan document: the account type lists its clients, a ticked client's page is scanned (the picture picked
    ''' in the scanner's window) and saved: zipped, sent by FTP and kept by SP_SCANDOCUMENT (db/143); listed again, the
    ''' client is ticked as scanned and a click on its code brings its page back from the database (under Mono its
    ''' thumbnails stay empty: the screen looks for "*.TIF", which finds no ".tif" file by that case); Delete removes them.</summary>
    <Fact>
    Public Sub ScanDocumentScansSavesAndReadsBackAClientsPage()
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuScandoc", Any).GetValue(menu)
        Dim page = Picture("page.png")
        Dim docs = CStr(Global_("gcLocalOutPutFolder")) & "\DOCUMENT"
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Try
                IO.Directory.CreateDirectory(docs)
                LoginTests.Answering(Sub() button.PerformClick())
                Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "frmScanDocument")
                Dim grid = CType(Field(f, "grViewClient"), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim refresh = Sub()
                                  Field(f, "leActype").EditValue = 1
                                  f.GetType().GetMethod("leActype_Validating", Any).Invoke(f, {Nothing, New System.ComponentModel.CancelEventArgs()})
                                  Quiet(Picking(Nothing, Sub() CType(Field(f, "btnRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
                                  grid.FocusedRowHandle = grid.LocateByValue("CCLIENTCODE", "SCAN01")
                              End Sub
                refresh()
                Assert.True(grid.FocusedRowHandle >= 0)
                Assert.Equal(0, CInt(grid.GetRowCellValue(grid.FocusedRowHandle, "SCAN")))
                grid.SetRowCellValue(grid.FocusedRowHandle, "SCAN", 1)
                Quiet(Picking(page, Sub() CType(Field(f, "btnStartScan"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
                Dim shown As Object = Field(f, "AxImgMain")
                Assert.Equal(1, CInt(CallByName(shown, "PageCount", CallType.Get)))
                Quiet(Picking(Nothing, Sub() f.GetType().GetMethod("btnSave_Click", Any).Invoke(f, {Nothing, EventArgs.Empty})))
                Assert.Contains("SCAN01.zip", ftp.Received)

                ' Listed again, the client is ticked; its page comes back from the database, not from the local file.
                IO.File.Delete(docs & "\SCAN01.tif")
                refresh()
                Assert.True(CInt(grid.GetRowCellValue(grid.FocusedRowHandle, "SCAN")) = 1, "ticked as scanned")
                grid.FocusedColumn = grid.Columns("CCLIENTCODE")
                Quiet(Picking(Nothing, Sub() f.GetType().GetMethod("grViewClient_Click", Any).Invoke(f, {grid, EventArgs.Empty})))
                Using back = Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(docs & "\SCAN01.tif")))
                    Assert.Equal(New Drawing.Size(60, 40), back.Size)
                End Using

                ' Delete, on Yes, removes the client's documents and unticks it.
                Assert.Equal({"Do You Want To Delete All Images of This Record", "Documents Deleted Successfully"}, Picking(Nothing, Sub() f.GetType().GetMethod("btnDelete_Click", Any).Invoke(f, {Nothing, EventArgs.Empty})))
                Assert.Equal(0, CInt(grid.GetRowCellValue(grid.FocusedRowHandle, "SCAN")))
                refresh()
                Assert.Equal(0, CInt(grid.GetRowCellValue(grid.FocusedRowHandle, "SCAN")))

                ' Rescan of the ticked client deletes its own pages only, not those of a client whose code it begins.
                IO.File.WriteAllText(docs & "\SCAN012.TIF", "SCAN012")
                grid.SetRowCellValue(grid.FocusedRowHandle, "SCAN", 1)
                Picking(page, Sub() f.GetType().GetMethod("btnReset_Click", Any).Invoke(f, {Nothing, EventArgs.Empty}))
                Assert.True(IO.File.Exists(docs & "\SCAN012.TIF"), "the other client's page kept")
            Finally
                IO.File.Delete(docs & "\SCAN012.TIF")
                ReportsTests.Execute("DELETE FROM zensatro.tblcmcldocimages WHERE ncommonclientnumber = 14301")
                For Each x In menu.MdiChildren
                    x.Dispose()
                Next
                button.Enabled = True
                IO.Directory.Delete(IO.Path.GetDirectoryName(page), True)
            End Try
        End Using
    End Sub

    ''' <summary>Upload documents: a client code brings the client and its KRA category's CKYC documents; the file picked
    ''' for a document is sent by FTP and, on Yes, kept by SP_SCANDOCUMENT (db/143) and listed back from the database
    ''' with its bytes; on a Branch login through the service's host. Modify upload documents keeps it under the
    ''' modification number typed (sp_modifyscandocument), which brings its client (db/164), and lists that
    ''' modification's documents.</summary>
    <Theory>
    <InlineData("mnuUploadDocuments", False)>
    <InlineData("mnuUploadDocuments", True)>
    <InlineData("mnuModifyUploadDocuments", False)>
    Public Sub UploadDocumentsUploadsAClientsFileAndListsItBack(item As String, branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu = LoggedInMenu(branch)
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Dim file = Picture("pancard.jpg")
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Try
                LoginTests.Answering(Sub() button.PerformClick())
                Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "frmUploadDocuments")
                Dim handler = Sub(name As String, e As Object) f.GetType().GetMethod(name, Any).Invoke(f, {Nothing, e})
                Field(f, "ctxtClientCode").Text = "SCAN01"
                Quiet(Picking(Nothing, Sub() handler("ctxtClientCode_Validated", EventArgs.Empty)))
                Assert.Equal("SUNIL KAMAT", CStr(Field(f, "ctxtClientName").Text).Trim())
                ' Without C-KYC and before a document is chosen, Load asks for one.
                Field(f, "chkCKYCDocument").Checked = False
                Assert.Equal({"Please select a document"}, Picking(Nothing, Sub() handler("btnLoadDoc_ButtonClick", Nothing)))
                Field(f, "chkCKYCDocument").Checked = True
                If item = "mnuModifyUploadDocuments" Then
                    Field(f, "ctxtTranNumber").Text = "7"
                    Quiet(Picking(Nothing, Sub() handler("ctxtTranNumber_Validated", EventArgs.Empty)))
                    Assert.Equal("SCAN01", CStr(Field(f, "ctxtClientCode").Text).Trim())
                End If
                Field(f, "leDocId").EditValue = "1"
                Assert.Equal("PAN CARD", CStr(Field(f, "leDocId").Text))
                Quiet(Picking(file, Sub() handler("btnLoadDoc_ButtonClick", Nothing)))
                Assert.Equal(file, CStr(Field(f, "btnLoadDoc").Text))
                Assert.Equal({"Do You Want To Save", "Document Saved Successfully"}, Picking(Nothing, Sub() handler("cmdSave_Click", EventArgs.Empty)))
                Assert.Contains("pancard.jpg", ftp.Received)
                Dim rows = CType(CType(Field(f, "grConClientList"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow)()
                Dim saved = rows.Single(Function(r) CStr(r("CCLIENTCODE")) = "SCAN01")
                Assert.Equal({"PAN CARD", "pancard.jpg"}, {CStr(saved("CDOCUMENTDESCRIPTION")), CStr(saved("CFILENAME"))})
                Assert.Equal(IO.File.ReadAllBytes(file), CType(saved("PSCANNEDDOCUMENT"), Byte()))
            Finally
                ReportsTests.Execute("DELETE FROM zensatro.tblcmcldocimages WHERE ncommonclientnumber = 14301")
                ReportsTests.Execute("DELETE FROM zensatro.tblcmclmodifydocimages WHERE ncommonclientnumber = 14301")
                For Each x In menu.MdiChildren
                    x.Dispose()
                Next
                button.Enabled = True
                CType(Field(menu, "mnuUploadDocuments"), DevExpress.XtraBars.BarItem).Enabled = True
                IO.Directory.Delete(IO.Path.GetDirectoryName(file), True)
                Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If host IsNot Nothing Then
                    If Not host.HasExited Then host.Kill() : host.WaitForExit()
                    host.Dispose()
                End If
            End Try
        End Using
    End Sub

    ''' <summary>Signature scanning (L&amp;D): an account type's clients are listed, the LD tick picks a client, and its
    ''' signature, scanned from the picture picked in the scanner's window, is sent by FTP and stored (sp_clientcdslsign,
    ''' sp_storeldclsign, db/143); a click on the client's row shows it again from the database.</summary>
    <Fact>
    Public Sub SignatureScanningStoresAClientsLdSignatureAndShowsItBack()
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuScan", Any).GetValue(menu)
        Dim sign = Picture("sign.png")
        Dim output = CStr(Global_("gcLocalOutPutFolder"))
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Try
                IO.Directory.CreateDirectory(output & "\Sign\LD")
                IO.File.Delete(output & "\Sign\LD\14301.bmp")
                LoginTests.Answering(Sub() button.PerformClick())
                Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "frmScanSignature")
                Dim handler = Sub(name As String, e As Object) f.GetType().GetMethod(name, Any).Invoke(f, {Nothing, e})
                Dim grid = CType(Field(f, "grViewClient"), DevExpress.XtraGrid.Views.Grid.GridView)
                CType(Field(f, "rdgrptypeofrecord"), DevExpress.XtraEditors.RadioGroup).SelectedIndex = 1
                Field(f, "leActype").EditValue = 1
                handler("leActype_Validating", New System.ComponentModel.CancelEventArgs())
                Quiet(Picking(Nothing, Sub() handler("btnRefresh_Click", EventArgs.Empty)))
                Dim ticked = grid.LocateByValue("CCLIENTCODE", "SCAN01")
                Assert.True(ticked >= 0)
                Dim rows = CType(Field(f, "grConClient"), Control).Controls.OfType(Of DataGridView)().Single()
                Dim cell = rows.Rows(ticked).Cells.Cast(Of DataGridViewCell)().Single(Function(c) c.OwningColumn.HeaderText = "LD")
                rows.CurrentCell = cell
                GetType(DataGridView).GetMethod("OnCellContentClick", Any).Invoke(rows, {New DataGridViewCellEventArgs(cell.ColumnIndex, ticked)})
                Assert.Equal({"Signature Record Created", "Signature Stored Successfully"}, Picking(sign, Sub() handler("btnScanSignature_Click", EventArgs.Empty)))
                Assert.Contains("14301.bmp", ftp.Received)

                IO.File.Delete(output & "\Sign\LD\14301.bmp")
                Dim row = grid.FocusedRowHandle
                Quiet(Picking(Nothing, Sub() handler("grViewClient_RowCellClick", New DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), row, grid.Columns("CCLIENTCODE"), "SCAN01"))))
                Dim shown As Object = Field(f, "AxImgMain")
                Assert.EndsWith("image.bmp", CStr(CallByName(shown, "Image", CallType.Get)))
                Assert.Equal(1, CInt(CallByName(shown, "PageCount", CallType.Get)))
            Finally
                ReportsTests.Execute("DELETE FROM zensatro.tblldclsignature WHERE ncommonclientnumber = 14301")
                ReportsTests.Execute("UPDATE zensatro.tblclmast SET cldsignscanned = 'N' WHERE ncommonclientnumber = 14301")
                For Each x In menu.MdiChildren
                    x.Dispose()
                Next
                button.Enabled = True
                IO.Directory.Delete(IO.Path.GetDirectoryName(sign), True)
            End Try
        End Using
    End Sub

    ''' <summary>Signature scanning (CDSL and NSDL): the CDSL tick of a CDSL client (type 2) scans its signature (a BMP under
    ''' its "b" name), sends it by FTP and stores it for its DP id (sp_clientcdslsign, sp_storecdslclsign); the NSDL tick of
    ''' an NSDL client (type 4) refuses a scan that is no CCITT Group 4 TIFF (CompressionInfo 26, CompressionType 5) with
    ''' the screen's message and stores one that is, with its signatories (sp_createclsign, sp_scansignature). A click
    ''' on the client's row shows the stored signature again from the database.</summary>
    <Theory>
    <InlineData("CCDSL", 2, "SCAN02")>
    <InlineData("CNSDL", 4, "SCAN03")>
    Public Sub SignatureScanningStoresAClientsDepositorySignatureAndShowsItBack(column As String, actype As Integer, code As String)
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuScan", Any).GetValue(menu)
        Dim sign = Picture("sign.png")
        Dim output = CStr(Global_("gcLocalOutPutFolder"))
        Dim scanned = If(column = "CCDSL", output & "\Sign\CDSL\BO\b143021.tif", output & "\Sign\NSDL\bo\SCAN03.tif")
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Try
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(scanned.Replace("\", "/")))
                IO.File.Delete(scanned)
                LoginTests.Answering(Sub() button.PerformClick())
                Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "frmScanSignature")
                Dim handler = Sub(name As String, e As Object) f.GetType().GetMethod(name, Any).Invoke(f, {Nothing, e})
                Dim grid = CType(Field(f, "grViewClient"), DevExpress.XtraGrid.Views.Grid.GridView)
                CType(Field(f, "rdgrptypeofrecord"), DevExpress.XtraEditors.RadioGroup).SelectedIndex = 1
                Field(f, "leActype").EditValue = actype
                handler("leActype_Validating", New System.ComponentModel.CancelEventArgs())
                Quiet(Picking(Nothing, Sub() handler("btnRefresh_Click", EventArgs.Empty)))
                grid.FocusedRowHandle = grid.LocateByValue("CCLIENTCODE", code)
                Assert.True(grid.FocusedRowHandle >= 0)
                grid.FocusedColumn = grid.Columns(column)
                handler("repCheckSelection_CheckStateChanged", EventArgs.Empty)
                If column = "CNSDL" Then
                    Assert.StartsWith("Error Description : Invalid option select for scanning", Picking(sign, Sub() handler("btnScanSignature_Click", EventArgs.Empty)).Single())
                    sign = IO.Path.Combine(IO.Path.GetDirectoryName(sign), "sign.tif")
                    IO.File.WriteAllBytes(sign, BlankGroup4Tiff())
                End If
                Dim shown = Picking(sign, Sub() handler("btnScanSignature_Click", EventArgs.Empty))
                Assert.Equal({"Signature Record Created", "Signature Stored Successfully"}, shown.Skip(shown.Count - 2))
                Assert.Contains(IO.Path.GetFileName(scanned.Replace("\", "/")), ftp.Received)
                If column = "CNSDL" Then
                    Dim signatory = Stored("SELECT csigncategory || ',' || nreferenceno || ',' || csignatoryname FROM zensatro.tblnsdlauthsigndet WHERE ncommonclientnumber = 14303")
                    Assert.Equal("First Holder,1,RAVI DESAI", CStr(signatory(0)))
                    ' Scanning the client again and answering No to the overwrite question stops there.
                    Assert.Equal({"Signature already scanned, Overwrite ? "}, OtherMastersTests.Doing(Sub() handler("btnScanSignature_Click", EventArgs.Empty), DialogResult.No))
                End If

                Dim row = grid.FocusedRowHandle
                IO.File.Delete(output & "\image.bmp")
                Quiet(Picking(Nothing, Sub() handler("grViewClient_RowCellClick", New DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), row, grid.Columns("CCLIENTCODE"), code))))
                Assert.Equal(IO.File.ReadAllBytes(scanned), IO.File.ReadAllBytes(output & "\image.bmp"))
                Dim view As Object = Field(f, "AxImgMain")
                Assert.EndsWith("image.bmp", CStr(CallByName(view, "Image", CallType.Get)))
                Assert.Equal(1, CInt(CallByName(view, "PageCount", CallType.Get)))
            Finally
                ReportsTests.Execute("DELETE FROM zensatro.tblcdslclsignature WHERE ncommonclientnumber = 14302")
                ReportsTests.Execute("DELETE FROM zensatro.tblnsdlclsignature WHERE ncommonclientnumber = 14303")
                ReportsTests.Execute("DELETE FROM zensatro.tblnsdlauthsigndet WHERE ncommonclientnumber = 14303")
                ReportsTests.Execute("UPDATE zensatro.tblclmast SET ccdslsignscanned = 'N', cnsdlsignscanned = 'N' WHERE ncommonclientnumber IN (14302, 14303)")
                For Each x In menu.MdiChildren
                    x.Dispose()
                Next
                button.Enabled = True
                IO.Directory.Delete(IO.Path.GetDirectoryName(sign), True)
            End Try
        End Using
    End Sub

    ''' <summary>A blank 8 by 8 page in a CCITT Group 4 TIFF, as a scanner gives a black and white page: each row is
    ''' one vertical-0 code (bit 1), then the end of the facsimile block.</summary>
    Private Shared Function BlankGroup4Tiff() As Byte()
        Dim tags = {({256, 3, 8}), ({257, 3, 8}), ({258, 3, 1}), ({259, 3, 4}), ({262, 3, 0}), ({266, 3, 1}), ({273, 4, 134}),
                    ({277, 3, 1}), ({278, 3, 8}), ({279, 4, 4})}
        Using m As New IO.MemoryStream(), w As New IO.BinaryWriter(m)
            w.Write({CByte(&H49), CByte(&H49), CByte(42), CByte(0)})
            w.Write(8UI)
            w.Write(CUShort(tags.Length))
            For Each t In tags
                w.Write(CUShort(t(0))) : w.Write(CUShort(t(1))) : w.Write(1UI) : w.Write(CUInt(t(2)))
            Next
            w.Write(0UI)
            w.Write({CByte(&HFF), CByte(0), CByte(&H10), CByte(1)})
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>Opens Scan and import signature from its menu item, lists the L&amp;D accounts and ticks the LD box of the
    ''' listed client SCAN01; gives the runner of the screen's handlers.</summary>
    Private Shared Function OpenedOnScan01sLdTick(menu As WindowsApplication1.frmMenu, button As DevExpress.XtraBars.BarItem) As Action(Of String, Object)
        LoginTests.Answering(Sub() button.PerformClick())
        Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "frmscansignatureNew")
        Dim handler = Sub(name As String, e As Object) f.GetType().GetMethod(name, Any).Invoke(f, {Nothing, e})
        Dim grid = CType(Field(f, "grViewClient"), DevExpress.XtraGrid.Views.Grid.GridView)
        CType(Field(f, "rdgrptypeofrecord"), DevExpress.XtraEditors.RadioGroup).SelectedIndex = 1
        handler("rdgrptypeofrecord_Validated", EventArgs.Empty)
        Field(f, "leActype").EditValue = 1
        Quiet(Picking(Nothing, Sub() handler("btnRefresh_Click", EventArgs.Empty)))
        grid.FocusedRowHandle = grid.LocateByValue("CCLIENTCODE", "SCAN01")
        Assert.True(grid.FocusedRowHandle >= 0)
        grid.FocusedColumn = grid.Columns("CLD")
        Quiet(Picking(Nothing, Sub() handler("repCheckSelection_CheckStateChanged", EventArgs.Empty)))
        Return handler
    End Function

    ''' <summary>Drops SCAN01's stored signature, closes the screens, gives the menu item back and deletes the picture's
    ''' folder.</summary>
    Private Shared Sub LeaveScan01sSignature(menu As WindowsApplication1.frmMenu, button As DevExpress.XtraBars.BarItem, sign As String)
        ReportsTests.Execute("DELETE FROM zensatro.tblldclsignature WHERE ncommonclientnumber = 14301")
        ReportsTests.Execute("UPDATE zensatro.tblclmast SET cldsignscanned = 'N' WHERE ncommonclientnumber = 14301")
        For Each x In menu.MdiChildren
            x.Dispose()
        Next
        button.Enabled = True
        IO.Directory.Delete(IO.Path.GetDirectoryName(sign), True)
    End Sub

    ''' <summary>Scan and import signature (L&amp;D): the LD tick picks a listed client and Import takes its signature from
    ''' the picture picked in the menu's file window, sends it by FTP and stores it (sp_clientcdslsign,
    ''' sp_storeldclsign), so the client's signature is marked scanned with the picture's bytes.</summary>
    <Fact>
    Public Sub ScanAndImportSignatureImportsAClientsLdSignature()
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuScanImportSign", Any).GetValue(menu)
        Dim sign = Picture("imported.png")
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Try
                IO.Directory.CreateDirectory(CStr(Global_("gcLocalOutPutFolder")) & "\Sign\LD")
                IO.File.Delete(CStr(Global_("gcLocalOutPutFolder")) & "\Sign\LD\14301.bmp")
                Dim handler = OpenedOnScan01sLdTick(menu, button)
                Dim shown = Picking(sign, Sub() handler("btnImportSign_Click", EventArgs.Empty))
                ' Then the screen shows the stored file through Image.FromFile, which under Mono does not take the program's
                ' backslash path (a GDI+ error); the signature is stored by then.
                Assert.Equal({"Signature Record Created", "Signature Stored Successfully"}, shown.Take(2))
                Assert.Contains("14301.bmp", ftp.Received)
                Dim kept = Stored("SELECT pscannedimage, cldsignscanned FROM zensatro.tblldclsignature s, zensatro.tblclmast m WHERE s.ncommonclientnumber = 14301 AND m.ncommonclientnumber = 14301")
                Assert.Equal(IO.File.ReadAllBytes(sign), CType(kept(0), Byte()))
                Assert.Equal("Y", CStr(kept(1)))
            Finally
                LeaveScan01sSignature(menu, button, sign)
            End Try
        End Using
    End Sub

    ''' <summary>Scan and import signature (L&amp;D), a client whose signature is kept on disk: answering No to the overwrite
    ''' question keeps it, in the import (no copy over it) and in the scan (no scanner window); cancelling the scanner
    ''' ends the scan without an error.</summary>
    <Fact>
    Public Sub ScanAndImportSignatureKeepsTheSignatureOnNoAndStopsOnCancel()
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuScanImportSign", Any).GetValue(menu)
        Dim sign = Picture("imported.png")
        Dim kept = CStr(Global_("gcLocalOutPutFolder")) & "\Sign\LD\14301.bmp"
        Try
            IO.Directory.CreateDirectory(CStr(Global_("gcLocalOutPutFolder")) & "\Sign\LD")
            IO.File.WriteAllText(kept, "kept")
            Dim handler = OpenedOnScan01sLdTick(menu, button)
            OtherMastersTests.Doing(Sub() handler("btnImportSign_Click", EventArgs.Empty), DialogResult.No, file:=sign)
            Assert.Equal("kept", IO.File.ReadAllText(kept))
            Assert.Equal({"Signature already scanned, Overwrite ? "}, OtherMastersTests.Doing(Sub() handler("btnScanSignature_Click", EventArgs.Empty), DialogResult.No, file:=sign))
            Assert.Equal("kept", IO.File.ReadAllText(kept))
            IO.File.Delete(kept)
            Assert.Equal({"Acquire image"}, OtherMastersTests.Doing(Sub() handler("btnScanSignature_Click", EventArgs.Empty)))
        Finally
            IO.File.Delete(kept)
            LeaveScan01sSignature(menu, button, sign)
        End Try
    End Sub

    ''' <summary>Picture edit (the upload screen's image editing) of a picture in a folder whose name has a dot: Apply
    ''' writes the resized picture beside it; a size that is no number, or zero, is refused with a message.</summary>
    <Fact>
    Public Sub PictureEditResizesBesideTheSourceAndRefusesASizeThatIsNoNumber()
        Dim photo = Picture("photo.jpg")
        Dim folder = IO.Path.GetDirectoryName(photo) & ".v2"
        IO.Directory.Move(IO.Path.GetDirectoryName(photo), folder)
        Using f As New WindowsApplication1.frmpicedit()
            Try
                f.mcsourcefile = IO.Path.Combine(folder, "photo.jpg")
                f.Show()
                Application.DoEvents()
                Dim apply = Sub() f.GetType().GetMethod("btnApply_Click", Any).Invoke(f, {Nothing, EventArgs.Empty})
                CType(Field(f, "txtWidth"), Control).Text = "30"
                Quiet(Picking(Nothing, apply))
                Using resized = Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(IO.Path.Combine(folder, "photo_resize.jpg"))))
                    Assert.Equal(New Drawing.Size(30, 40), resized.Size)
                End Using
                For Each size In {"abc", "0"}
                    CType(Field(f, "txtWidth"), Control).Text = size
                    Assert.Equal({"Enter a number above zero for the width and the height."}, Picking(Nothing, apply))
                Next
            Finally
                IO.Directory.Delete(folder, True)
            End Try
        End Using
    End Sub

End Class
