Imports System.Windows.Forms
Imports Xunit

' The global modification (frmLDGlobalmodification) as frmMenu opens it for the seeded user
' after the HO login, against the local database (db/start.sh, db/151_global_modification.sql). Needs an X display.
Public Class GlobalModificationTests
    Private Shared Function Opened() As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Return OtherMastersTests.Opened("mnuldglobalmodification", "frmLDGlobalmodification")
    End Function

    ''' <summary>The clients listed by Refresh for the option (and firm) chosen, by the code column given.</summary>
    Private Shared Function Listed(screen As Form, column As String) As List(Of String)
        Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwselect")
        Return Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, column))).ToList()
    End Function

    ''' <summary>Ticks the Select cell of the client listed with this code as the user does, with one click in the cell
    ''' beside its box.</summary>
    Private Shared Sub Tick(screen As Form, column As String, code As String)
        Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwselect")
        OtherMastersTests.Tick(grid, grid.LocateByValue(column, code), "Select")
    End Sub

    <Fact>
    Public Sub ScreenOpensFromItsMenuItem()
        Dim opened = GlobalModificationTests.Opened()
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
            Dim fields = CType(OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(opened.Screen, "leFieldList").Properties.DataSource, DataView)
            Assert.Contains(fields.Cast(Of DataRowView), Function(r) CStr(r("CFIELDNAME")) = "E Confirmation")
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' L&amp;D: the firm's clients are listed, one is ticked and E Confirmation is saved for it; the ticked clients' list is sent
    ''' to the server and the modification procedure sets the flag in that client's L&amp;D details only.
    ''' </summary>
    <Fact>
    Public Sub FlagIsSavedForTheTickedLdClient()
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leldfirmname", "1")
            OtherMastersTests.Press(screen, "cmdRefresh")
            Assert.Equal({"GM1511", "GM1512"}, Listed(screen, "LD Backoffice Code").Where(Function(c) c.StartsWith("GM")))
            Tick(screen, "LD Backoffice Code", "GM1511")
            OtherMastersTests.Choose(screen, "leFieldList", 1D)
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "ctrlCheckedit1").Checked = True
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = OtherMastersTests.Press(screen, "cmdsave")
                Assert.Contains(ftp.Received, Function(f) f.StartsWith("globalmod"))
                Assert.Contains("1 Record(s) Modified Successfully", saved)
            End Using
            Assert.Equal("Y", OtherMastersTests.Rows("select cecnflag from tblldcldetails where ncommonclientnumber = :a", 1511).Rows(0)(0))
            Assert.Equal(DBNull.Value, OtherMastersTests.Rows("select cecnflag from tblldcldetails where ncommonclientnumber = :a", 1512).Rows(0)(0))
        Finally
            OtherMastersTests.Rows("update tblldcldetails set cecnflag = null where ncommonclientnumber = :a", 1511)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Save with no field chosen says so; with a field but no client ticked, says that and changes nothing.</summary>
    <Fact>
    Public Sub SaveNeedsAFieldAndATickedClient()
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leldfirmname", "1")
            OtherMastersTests.Press(screen, "cmdRefresh")
            Assert.Contains("Please Select Field to update", OtherMastersTests.Press(screen, "cmdsave"))
            OtherMastersTests.Choose(screen, "leFieldList", 1D)
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "ctrlCheckedit1").Checked = True
            Assert.Contains("Please select record", OtherMastersTests.Press(screen, "cmdsave"))
            Assert.Equal(0, OtherMastersTests.Rows("select * from tblldcldetails where cecnflag is not null and ncommonclientnumber in (:a, :b)", 1511, 1512).Rows.Count)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' A file field (Introducer Code): the file chosen is sent to the server, whose procedure reads its lines
    ''' (back-office code|firm|value) and keeps each value; the line whose client is not there is listed, and Excel shows it.
    ''' </summary>
    <Fact>
    Public Sub FileFieldIsImportedLineByLine()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "gm_introducer.txt")
        IO.File.WriteAllText(file, "Backofficecode|Firm number|Introducer Code|" & vbCrLf & "GM1512|1|INT07|" & vbCrLf & "GM9999|1|INT08|" & vbCrLf)
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leFieldList", 62D)
            Assert.Equal("Introducer Code", OtherMastersTests.Member(Of Control)(screen, "lblImportFile").Text)
            OtherMastersTests.Member(Of DevExpress.XtraTab.XtraTabControl)(screen, "tbpage").SelectedTabPage = OtherMastersTests.Member(Of DevExpress.XtraTab.XtraTabPage)(screen, "tbpageSelectedfields")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                OtherMastersTests.Press(screen, "btnImportFile", file)
                Assert.Contains("gm_introducer.txt", ftp.Received)
                Assert.Equal({"Do You Want To Save"}, OtherMastersTests.Press(screen, "cmdsave"))
            End Using
            Assert.Equal("INT07", OtherMastersTests.Rows("select cintroducercode from tblldcldetails where ncommonclientnumber = :a", 1512).Rows(0)(0))
            Dim results = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwImportData")
            Assert.Equal({"GM9999"}, Enumerable.Range(0, results.RowCount).Select(Function(r) CStr(results.GetRowCellValue(r, "Client ID"))))
            Assert.Contains("INT08", OtherMastersTests.Press(screen, "cmdExcel"))
        Finally
            OtherMastersTests.Rows("update tblldcldetails set cintroducercode = null where ncommonclientnumber = :a", 1512)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Import Client List: each code of the text file chosen ticks its client; the codes not listed are named.</summary>
    <Fact>
    Public Sub ClientListFileTicksItsClients()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "gm_clients.txt")
        IO.File.WriteAllText(file, "GM1512" & vbCrLf & "ZZ404" & vbCrLf)
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leldfirmname", "1")
            OtherMastersTests.Press(screen, "cmdRefresh")
            Assert.Contains("Client code not found : ZZ404, ", OtherMastersTests.Press(screen, "cmdImportClientList", file))
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwselect")
            Assert.Equal(1, CInt(grid.GetRowCellValue(grid.LocateByValue("LD Backoffice Code", "GM1512"), "Select")))
            Assert.Equal(0, CInt(grid.GetRowCellValue(grid.LocateByValue("LD Backoffice Code", "GM1511"), "Select")))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>CDSL: the CDSL clients are listed (no firm), and a look-up field (Risk Category) is saved in the ticked one's CDSL details.</summary>
    <Fact>
    Public Sub LookupFieldIsSavedForTheTickedCdslClient()
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "cboOption", "CDSL")
            Assert.False(OtherMastersTests.Member(Of Control)(screen, "leldfirmname").Enabled)
            OtherMastersTests.Press(screen, "cmdRefresh")
            Tick(screen, "CDSL BOID", "1201090000001513")
            OtherMastersTests.Choose(screen, "leFieldList", 44D)
            OtherMastersTests.Choose(screen, "ctrlLookUpEdit1", "H")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Assert.Contains("1 Record(s) Modified Successfully", OtherMastersTests.Press(screen, "cmdsave"))
            End Using
            Assert.Equal("H", OtherMastersTests.Rows("select criskcategory from tblcdslcldetails where ncommonclientnumber = :a", 1513).Rows(0)(0))
        Finally
            OtherMastersTests.Rows("update tblcdslcldetails set criskcategory = null where ncommonclientnumber = :a", 1513)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>The field's sample file: its header line is written where the user saves it.</summary>
    <Fact>
    Public Sub SampleFileIsWrittenForTheField()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "gm_sample.txt")
        IO.File.Delete(file)
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leFieldList", 62D)
            OtherMastersTests.Doing(Sub() OtherMastersTests.Member(Of DevExpress.XtraEditors.HyperLinkEdit)(screen, "hylnkSampleFile").ShowLink(), file:=file)
            Assert.Equal("Backofficecode|Firm number|Introducer Code|", IO.File.ReadAllText(file).Trim())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The master list of a code field (commodity items of this database, sub categories through the back office's link) is shown in the spreadsheet window.</summary>
    <Theory>
    <InlineData(72, "Commodity Item", "GOLDM")>
    <InlineData(76, "Sub Category Code", "SC1")>
    Public Sub MasterListOfTheFieldIsShown(field As Integer, heading As String, code As String)
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leFieldList", CDec(field))
            Dim shown = OtherMastersTests.Doing(Sub() OtherMastersTests.Member(Of DevExpress.XtraEditors.HyperLinkEdit)(screen, "hylnkMaster").ShowLink())
            Assert.Contains(heading, shown)
            Assert.Contains(code, shown)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>
    ''' The value typed for a text field is checked as the user leaves it: the demat payout status is one of AF, AR, AH and CH,
    ''' the family code one of the firm's L&amp;D families (F2 lists them), the internet trading flag Y or N.
    ''' </summary>
    <Theory>
    <InlineData(2, "XX", "Invalid Demat Payout Status Please Select AR or AH")>
    <InlineData(3, "NOFAM", "Enter Correct Family Code , Press F2 For help")>
    <InlineData(3, "FAM15", Nothing)>
    <InlineData(6, "Q", "Invalid Value , Please Select Y or N")>
    Public Sub TypedValueIsCheckedForTheField(field As Integer, value As String, refused As String)
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leldfirmname", "1")
            Assert.Empty(OtherMastersTests.Choose(screen, "leFieldList", CDec(field)))
            Dim shown = OtherMastersTests.Choose(screen, "ctrlTextEdit1", value)
            If refused Is Nothing Then Assert.Empty(shown) Else Assert.Equal({refused}, shown)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Exit, once confirmed, closes the screen and frees its menu item again.</summary>
    <Fact>
    Public Sub ExitClosesTheScreen()
        Dim opened = GlobalModificationTests.Opened()
        Try
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Press(opened.Screen, "cmdexit"))
            Assert.True(opened.Screen.IsDisposed OrElse Not opened.Screen.Visible)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>A look-up field's choices are listed for the user to pick (the internet trading provider).</summary>
    <Theory>
    <InlineData(6, "NINTERNETSOFTWAREPROVIDER", "INTSWNAME", "14-Rupee Seed")>
    Public Sub LookupFieldListsItsChoices(field As Integer, valueMember As String, displayMember As String, choice As String)
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            Assert.Empty(OtherMastersTests.Choose(screen, "leFieldList", CDec(field)))
            Dim lookup = OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "ctrlLookUpEdit1").Properties
            Assert.Equal(valueMember, lookup.ValueMember)
            Assert.Contains(CType(lookup.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) CStr(r(displayMember)) = choice)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>Escape, once confirmed, clears the listed clients and the field chosen, leaving only Refresh to start again.</summary>
    <Fact>
    Public Sub EscapeClearsTheScreen()
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "leldfirmname", "1")
            OtherMastersTests.Press(screen, "cmdRefresh")
            OtherMastersTests.Choose(screen, "leFieldList", 1D)
            Dim escape = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Assert.Equal({"Clear Form Details"}, OtherMastersTests.Doing(Sub() escape.Invoke(screen, {New KeyEventArgs(Keys.Escape)})))
            Assert.Equal(0, OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwselect").RowCount)
            Assert.Null(OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFieldList").EditValue)
            Assert.False(OtherMastersTests.Member(Of Control)(screen, "cmdsave").Enabled)
            Assert.True(OtherMastersTests.Member(Of Control)(screen, "cmdRefresh").Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
    ''' <summary>NSDL: a text field (Group Code) is saved in the ticked NSDL client's NSDL details, the L&amp;D details left as they are.</summary>
    <Fact>
    Public Sub TextFieldIsSavedForTheTickedNsdlClient()
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Choose(screen, "cboOption", "NSDL")
            OtherMastersTests.Press(screen, "cmdRefresh")
            Tick(screen, "NSDL BOID", "IN30000110001514")
            OtherMastersTests.Choose(screen, "leFieldList", 45D)
            OtherMastersTests.Choose(screen, "ctrlTextEdit1", "GRP9")
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Assert.Equal("1 Record(s) Modified Successfully", OtherMastersTests.Press(screen, "cmdsave").Last())
            End Using
            Assert.Equal("GRP9", OtherMastersTests.Rows("select cgroupcode from tblnsdlcldetails where ncommonclientnumber = :a", 1514).Rows(0)(0))
        Finally
            OtherMastersTests.Rows("update tblnsdlcldetails set cgroupcode = null where ncommonclientnumber = :a", 1514)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
