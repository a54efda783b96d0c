Imports System.Windows.Forms
Imports Xunit

' CDSL POA Modification (frmPOAmodification) as frmMenu opens it for the seeded user after
' the HO login, driven through its own toolbar against the local database (db/start.sh,
' db/152_poa_modification.sql: client POA15201, a transmitted CDSL account with two holders, its first holder's
' master POA 2201000000000001 with that POA's signature). Needs an X display. The login, answering and toolbar
' helpers are OtherMastersTests', the FTP receiver AdminUtilitiesTests'.
Public Class PoaModificationTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase

    Private Shared Function Field(screen As Form, name As String) As Object
        Dim p = screen.GetType().GetProperty(name, Any)
        Return If(p IsNot Nothing, p.GetValue(screen), screen.GetType().GetField(name, Any).GetValue(screen))
    End Function

    Private Shared Function Grid(screen As Form, name As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Return Field(screen, name)
    End Function

    Private Shared Function Cells(view As DevExpress.XtraGrid.Views.Grid.GridView, column As String) As String()
        Return Enumerable.Range(0, view.RowCount).Select(Function(r) CStr(view.GetRowCellValue(r, column)).Trim()).ToArray()
    End Function

    ''' <summary>Moves the grid's focus from one column to another on the focused row, as the user tabs through it.</summary>
    Private Shared Sub Tab(view As DevExpress.XtraGrid.Views.Grid.GridView, fromColumn As String, toColumn As String)
        view.FocusedColumn = view.Columns(fromColumn)
        view.FocusedColumn = view.Columns(toColumn)
    End Sub

    ''' <summary>The client's master POAs in the database (holder, master POA, POA status, upload status, remarks), not deleted.</summary>
    Private Shared Function SavedPoas() As String()
        Return OtherMastersTests.Rows("SELECT nholder, cmasterpoaid, cpoastatus, ccdslstatus, cremarks FROM tblcdslbopoaholder WHERE ncommonclientnumber = :a AND cdeleteflag <> :b ORDER BY nholder", 15201, "Y").
            Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(If(IsDBNull(v), "", v)).Trim()))).ToArray()
    End Function

    ''' <summary>Gives the client's holder a master POA set up on 2024-04-01 (POA status N, uploaded).</summary>
    Private Shared Sub AddPoa(holder As Integer, masterPoa As String, remarks As String)
        OtherMastersTests.Rows("INSERT INTO zensatro.tblcdslbopoaholder (ncommonclientnumber, nholder, cmasterpoaid, cpoaid, cpoatooperateaccount, cgpabpaflag, dpoasetupdate, deffectivefromdate, cpoastatus, cremarks, ccdslstatus) VALUES (:a, :b, :c, :d, :e, :f, :g, :h, :i, :j, :k)",
                               15201, holder, masterPoa, "1234567800015201", "Y", "B", "2024-04-01", "2024-04-01", "N", remarks, "S")
    End Sub

    Private Shared Sub ResetClient()
        OtherMastersTests.Rows("DELETE FROM zensatro.tblcdslbopoaholder WHERE ncommonclientnumber = :a", 15201)
        AddPoa(1, "2201000000000001", "POA GIVEN")
        OtherMastersTests.Rows("UPDATE zensatro.tblcdslcldetails SET ccdslstatus = :a WHERE ncommonclientnumber = :b", "A", 15201)
    End Sub

    ''' <summary>The screen opened from its menu item, with client POA15201 picked in Browse.</summary>
    Private Shared Function OpenedWithClient(Optional setup As Action = Nothing) As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Dim opened = OtherMastersTests.Opened("mnuPOAmodification", "frmPOAmodification")
        If setup IsNot Nothing Then setup()
        Assert.Equal({"Browse : POA Modification"}, OtherMastersTests.Click(opened.Screen, "Browse", pick:="POA15201"))
        Return opened
    End Function

    ''' <summary>Browse lists the transmitted depository clients and shows the one picked: its details, its holders with
    ''' their master POAs, the POA fields of the first assignment and that master POA's signature.</summary>
    <Fact>
    Public Sub BrowseShowsTheClientsPoaDetails()
        Dim opened = OpenedWithClient()
        Dim screen = opened.Screen
        Try
            Assert.Equal({"POA15201", "KAVITA JOSHI", "1234567800015201", "1234567800015201"},
                         {Field(screen, "ctxtclientcode").Text, Field(screen, "ctxtClientName").Text, Field(screen, "ctxtCdslBoId").Text, Field(screen, "ctxtcdslpoaid").Text})
            Assert.Equal("CDSL Client", Field(screen, "leAcType").Text)
            Assert.Equal({"1 KAVITA JOSHI", "2 RAHUL M JOSHI"}, Enumerable.Zip(Cells(Grid(screen, "grvwcdslholder"), "NHOLDERNO"), Cells(Grid(screen, "grvwcdslholder"), "CCLIENTNAME"), Function(n, c) n & " " & c).OrderBy(Function(x) x))
            Dim poa = Grid(screen, "grvwcdslmasterpoa")
            Assert.Equal({"2201000000000001"}, Cells(poa, "CMASTERPOAID"))
            Assert.Equal({"Setup"}, Cells(poa, "CCDSLSTATUS"))
            Assert.Equal({"Y", "B", "01/04/2024", "POA GIVEN"},
                         {Field(screen, "ctxtcdslpoaoperatoracflag").Text, Field(screen, "ctxtcdslpoagpabpaflag").Text, Field(screen, "ddpcdslpoasetupdate").Text, Field(screen, "ctxtcdslpoaoremarks").Text})
            Dim sign = CType(Field(screen, "picCDSLPOASign"), DevExpress.XtraEditors.PictureEdit)
            Assert.Equal(Drawing.Color.Red.ToArgb(), New Drawing.Bitmap(sign.Image).GetPixel(0, 0).ToArgb())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>A third holder whose first name is a blank space is no holder: Browse shows the two holders only, and the holder
    ''' column offers those two.</summary>
    <Fact>
    Public Sub BrowseLeavesOutAHolderWhoseNameIsBlank()
        Dim opened = OpenedWithClient(Sub() OtherMastersTests.Rows("UPDATE zensatro.tblcdslclstholder SET cthfirstname = :a WHERE ncommonclientnumber = :b", " ", 15201))
        Try
            Assert.Equal({"1", "2"}, Cells(Grid(opened.Screen, "grvwcdslholder"), "NHOLDERNO").OrderBy(Function(x) x))
            Assert.Equal(2, CType(Field(opened.Screen, "repolecdslholder"), DevExpress.XtraEditors.Repository.RepositoryItemComboBox).Items.Count)
        Finally
            OtherMastersTests.Leave(opened)
            OtherMastersTests.Rows("UPDATE zensatro.tblcdslclstholder SET cthfirstname = NULL WHERE ncommonclientnumber = :a", 15201)
        End Try
    End Sub

    ''' <summary>Edit, then a master POA assigned to the second holder in a new grid row (its POA fields filled as the
    ''' master POA column is left), saved through the file sent by FTP and the save procedure, and read back.</summary>
    <Fact>
    Public Sub EditAssignsAMasterPoaToTheSecondHolderAndSaves()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OpenedWithClient()
            Dim screen = opened.Screen
            Try
                Assert.Empty(OtherMastersTests.Click(screen, "Edit"))
                ' The cursor is in the POA id, which the user leaves.
                Assert.Empty(OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("ctxtcdslpoaid_Validated", Any).Invoke(screen, {Field(screen, "ctxtcdslpoaid"), EventArgs.Empty})))
                Dim poa = Grid(screen, "grvwcdslmasterpoa")
                Assert.True(poa.OptionsBehavior.Editable)
                Tab(poa, "CCDSLSTATUS", "DEL")
                Assert.Equal(2, poa.RowCount)
                poa.SetRowCellValue(1, "NHOLDER", 2)
                poa.FocusedColumn = poa.Columns("CMASTERPOAID")
                poa.SetRowCellValue(1, "CMASTERPOAID", "2201000000000002")
                Assert.Empty(OtherMastersTests.Doing(Sub() poa.FocusedColumn = poa.Columns("CPOAID")))
                Assert.Equal({"1234567800015201", "Y", "B", "N"}, {"CPOAID", "CPOATOOPERATEACCOUNT", "CGPABPAFLAG", "CPOASTATUS"}.Select(Function(c) CStr(poa.GetRowCellValue(1, c))))
                poa.SetRowCellValue(1, "DEFFECTIVEFROMDATE", Today.ToString("dd/MM/yyyy"))
                poa.SetRowCellValue(1, "CREMARKS", "SECOND HOLDER POA")
                poa.SetRowCellValue(1, "CCDSLSTATUS", "Setup")
                Dim saved = OtherMastersTests.Click(screen, "Save")
                Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, saved)
                Assert.Single(ftp.Received, Function(f) f.StartsWith("Cdslbopoa"))
                Assert.Equal({"1|2201000000000001|N|S|POA GIVEN", "2|2201000000000002|N|S|SECOND HOLDER POA"}, SavedPoas())
                Assert.Equal({"2201000000000001", "2201000000000002"}, Cells(poa, "CMASTERPOAID").OrderBy(Function(x) x))
                Assert.False(poa.OptionsBehavior.Editable)
            Finally
                OtherMastersTests.Leave(opened)
                ResetClient()
            End Try
        End Using
    End Sub

    ''' <summary>A master POA whose DEL is ticked (POA status D) and saved stays until Transmit, which sends the client's POA changes to
    ''' CDSL after its question and deletes it.</summary>
    <Fact>
    Public Sub TransmitDeletesTheMasterPoaSavedAsDeleted()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OpenedWithClient(Sub() AddPoa(2, "2201000000000002", "SECOND HOLDER POA"))
            Dim screen = opened.Screen
            Try
                Dim transmit = CType(Field(screen, "btnTransmitInLD"), Control)
                Assert.False(transmit.Enabled)
                OtherMastersTests.Click(screen, "Edit")
                OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("ctxtcdslpoaid_Validated", Any).Invoke(screen, {Field(screen, "ctxtcdslpoaid"), EventArgs.Empty}))
                Dim poa = Grid(screen, "grvwcdslmasterpoa")
                Dim row = Array.IndexOf(Cells(poa, "CMASTERPOAID"), "2201000000000002")
                ' The user clicks the row's DEL box (the query's 0 or 1 under its editor's ValueChecked True): it shows its tick.
                ' The user is on the row's upload status, where adding a row leaves them, and the click's move to DEL adds a row.
                OtherMastersTests.Tick(poa, row, "CCDSLSTATUS")
                OtherMastersTests.Tick(poa, row, "DEL")
                Assert.Equal("D", CStr(poa.GetRowCellValue(row, "CPOASTATUS")))
                Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, OtherMastersTests.Click(screen, "Save"))
                Assert.Equal({"1|2201000000000001|N|S|POA GIVEN", "2|2201000000000002|D|S|SECOND HOLDER POA"}, SavedPoas())

                Assert.True(transmit.Enabled)
                Assert.Equal({"Do You Want To Transmit In CDSL", "Transmitted Sucessfully"}, OtherMastersTests.Doing(Sub() CType(transmit, Button).PerformClick()))
                Assert.Equal({"1|2201000000000001|N|S|POA GIVEN"}, SavedPoas())
                Assert.False(transmit.Enabled)
            Finally
                OtherMastersTests.Leave(opened)
                ResetClient()
            End Try
        End Using
    End Sub

    ''' <summary>The screen's refusals: Edit with no client shown; Save of a master POA without its remark (nothing sent or
    ''' saved); Escape, which clears the edit after its question; Transmit of a client whose CDSL account is closed.</summary>
    <Fact>
    Public Sub EditSaveAndTransmitRefuseWhatTheyCannotTake()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OtherMastersTests.Opened("mnuPOAmodification", "frmPOAmodification")
            Dim screen = opened.Screen
            Try
                Assert.Equal({"Nothing to Edit"}, OtherMastersTests.Click(screen, "Edit"))
                OtherMastersTests.Rows("UPDATE zensatro.tblcdslcldetails SET ccdslstatus = :a WHERE ncommonclientnumber = :b", "C", 15201)
                OtherMastersTests.Click(screen, "Browse", pick:="POA15201")
                OtherMastersTests.Click(screen, "Edit")
                OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("ctxtcdslpoaid_Validated", Any).Invoke(screen, {Field(screen, "ctxtcdslpoaid"), EventArgs.Empty}))
                Dim poa = Grid(screen, "grvwcdslmasterpoa")
                Tab(poa, "CCDSLSTATUS", "DEL")
                poa.SetRowCellValue(1, "NHOLDER", 2)
                poa.FocusedColumn = poa.Columns("CMASTERPOAID")
                poa.SetRowCellValue(1, "CMASTERPOAID", "2201000000000002")
                OtherMastersTests.Doing(Sub() poa.FocusedColumn = poa.Columns("CPOAID"))
                poa.SetRowCellValue(1, "DEFFECTIVEFROMDATE", Today.ToString("dd/MM/yyyy"))
                poa.SetRowCellValue(1, "CCDSLSTATUS", "Setup")
                Assert.Equal({"CDSL POA Remark cannot be left blank"}, OtherMastersTests.Click(screen, "Save"))
                Assert.Empty(ftp.Received)
                Assert.Equal({"1|2201000000000001|N|S|POA GIVEN"}, SavedPoas())

                Assert.Equal({"Clear Form Details"}, OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("frmPOAmodification_KeyDown", Any).Invoke(screen, {screen, New KeyEventArgs(Keys.Escape)})))
                Assert.False(poa.OptionsBehavior.Editable)
                Assert.Equal({"2201000000000001"}, Cells(poa, "CMASTERPOAID"))
                Dim transmit = CType(Field(screen, "btnTransmitInLD"), Button)
                Assert.Equal({"Can Not Transmit to CDSL , Status is Closed"}, OtherMastersTests.Doing(Sub() transmit.PerformClick()))
            Finally
                OtherMastersTests.Leave(opened)
                ResetClient()
            End Try
        End Using
    End Sub

    ''' <summary>Exit asks and, on Yes, closes the screen and gives its menu item back.</summary>
    <Fact>
    Public Sub ExitClosesTheScreenAfterItsQuestion()
        Dim opened = OtherMastersTests.Opened("mnuPOAmodification", "frmPOAmodification")
        Try
            Assert.False(opened.Button.Enabled)
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Click(opened.Screen, "Exit"))
            Assert.True(opened.Screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
