Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Xunit

' The client's shared helpers as the screens call them, after the seeded user's HO login, against the local
' database (db/start.sh, db/115_shared_helpers.sql): FrmCommonBrowse over a seeded table, and a grid's layout
' saved through its menu (clsShortCutMenu, FrmLayout) and read back. The menu window the helpers disable and
' parent to is the program's MDI menu; here a form of that name stands in for it. Needs an X display.
Partial Public Class SharedHelpersTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared Sub LogIn()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub()
                                      ok = login.OnLoginLoad()
                                      ' The HO login, whichever login type an earlier test left (frmMenu's relogin sets it).
                                      Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                                      ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                  End Sub)
            Assert.True(ok)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseSearchesThePickedRowsValueBackToItsCaller()
        LogIn()
        Using menu As New Form With {.Name = "frmMenu", .IsMdiContainer = True}
            menu.Show()
            ' As the domain screen opens it (FrmDomainName's browse).
            Dim browse As New WindowsApplication1.FrmCommonBrowse
            With browse
                .pcColWidth = 620
                .pcBrowFormCap = "Browse : Domain Name"
                .pcBrowQuery = " select tbldomain.cdomainname as ""Domain Name"" from tbldomain "
                .pcBrowseInputString = "cdomainname"
            End With
            Dim menuDisabled As Boolean, rowsFound As Integer = -1
            Dim t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   If Not browse.Visible OrElse rowsFound >= 0 Then Return
                                   Dim grid = CType(browse.Controls.Find("grconBrowse", True).Single(), GridControl)
                                   Dim view = CType(grid.MainView, GridView)
                                   menuDisabled = Not menu.Enabled
                                   ' The user searches the list, then presses Enter on the row found.
                                   view.ActiveFilterString = "[Domain Name] LIKE 'bank%'"
                                   rowsFound = view.RowCount
                                   view.FocusedRowHandle = 0
                                   Dim shown = grid.Controls.OfType(Of DataGridView)().Single()
                                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(shown, {New KeyEventArgs(Keys.Enter)})
                               End Sub
            t.Start()
            browse.ShowDialog(menu)
            t.Stop()
            Assert.Equal(1, rowsFound)
            Assert.Equal("bank.example.net", browse.pcBrowRetString)
            Assert.True(menuDisabled)
            Assert.True(menu.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GridLayoutSavedFromTheGridMenuIsReadBack()
        LogIn()
        Dim folder = CStr(Program.GetType("WindowsApplication1.generalmodule").GetField("gcLocalOutPutFolder").GetValue(Nothing))
        IO.Directory.CreateDirectory(folder.Replace("\", "/"))
        Dim dt As New DataTable()
        dt.Columns.Add("CCLIENTCODE")
        dt.Columns.Add("CCLIENTNAME")
        dt.Rows.Add("C0001", "First Client")
        Using menu As New Form With {.Name = "FrmMenu", .IsMdiContainer = True}, report As New Form
            Dim grid As New GridControl With {.Dock = DockStyle.Fill}
            Dim view As New GridView(grid)
            grid.MainView = view
            report.Controls.Add(grid)
            grid.DataSource = dt
            menu.Show()
            report.Show()
            Application.DoEvents()
            view.Columns("CCLIENTCODE").Width = 150
            ' The report screen writes its grid's layout where the menu's Save Layout reads it.
            view.SaveLayoutToXml(folder & "\RptSharedHelpers.xml")
            Dim shortcuts As New WindowsApplication1.clsShortCutMenu
            shortcuts.sbSetMDIForm(menu)
            shortcuts.pnReportId = "9101"
            shortcuts.pcXmlFileName = "RptSharedHelpers.xml"
            shortcuts.pcReportName = "Shared helpers"
            shortcuts.pccurrentgrid = view
            ' Ctrl+F2 is the menu's first item, Save Layout: it opens FrmLayout.
            Dim gridMenu = shortcuts.fnCreateLayoutMenu(view, New DevExpress.XtraGrid.Menu.GridViewMenu(view))
            shortcuts.sbCallKeyPress(gridMenu, New KeyEventArgs(Keys.Control Or Keys.F2), "")
            Dim saver = Application.OpenForms.OfType(Of WindowsApplication1.FrmLayout)().Single()
            Dim save = CType(saver.Controls.Find("hleSave", True).Single(), DevExpress.XtraEditors.HyperLinkEdit)
            ' A layout needs a name.
            Assert.Equal({"Layout Master"}, LoginTests.Answering(Sub() save.ShowBrowser()))
            saver.Controls.Find("CboLayoutName", True).Single().Text = "wide"
            Assert.Equal({"LD CCM"}, LoginTests.Answering(Sub() save.ShowBrowser()))
            Assert.True(saver.IsDisposed)

            view.Columns("CCLIENTCODE").Width = 60
            ' The menu built again lists the saved layout under Restore Layout; choosing it restores the grid.
            gridMenu = shortcuts.fnCreateLayoutMenu(view, New DevExpress.XtraGrid.Menu.GridViewMenu(view))
            Dim restore = CType(gridMenu.Items(1), DevExpress.Utils.Menu.DXSubMenuItem)
            Assert.Equal({"Default", "WIDE"}, restore.Items.Select(Function(i) i.Caption).ToArray())
            restore.Items(1).GenerateClickEvent()
            Assert.Equal(150, view.Columns("CCLIENTCODE").Width)
            Assert.Equal("WIDE", shortcuts.LayoutName)
        End Using
    End Sub

    ''' <summary>CCMFormSerialise, as the client master saves its screen and its tabs read it back: a look-up left empty
    ''' (DBNull, so no EditValue is written) does not stop the restore of the controls after it.</summary>
    <Fact>
    Public Sub FormSerialiseRestoresPastAnEmptyLookUp()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "serialise-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Try
            Using f As New Form
                Dim look As New DevExpress.XtraEditors.LookUpEdit With {.Name = "leBranch"}
                Dim text As New DevExpress.XtraEditors.TextEdit With {.Name = "ctxtName"}
                f.Controls.Add(look)
                f.Controls.Add(text)
                look.EditValue = DBNull.Value
                text.Text = "First Client"
                WindowsApplication1.CCMFormSerialise.Serialise(f, folder, "1")
                text.Text = ""
                WindowsApplication1.CCMFormSerialise.DeSerialise(f, folder, "1")
                Assert.Equal("First Client", text.Text)
            End Using
        Finally
            ' Without MONO_IOMAP the class's "\Temp" folder is a name of its own beside the test's folder.
            If IO.Directory.Exists(folder & "\Temp") Then IO.Directory.Delete(folder & "\Temp", True)
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>CCMFormSerialise: a grid saved with rows and saved again empty under the same uid is left as it is on
    ''' restore, not given the rows of the earlier save.</summary>
    <Fact>
    Public Sub FormSerialiseDoesNotRestoreAnEarlierSavesRows()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "serialise-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Try
            Using f As New Form
                Dim grid As New GridControl With {.Name = "grdBank"}
                grid.MainView = New GridView(grid) With {.Name = "grvBank"}
                f.Controls.Add(grid)
                Dim rows As New DataTable("Bank")
                rows.Columns.Add("CBANKCODE")
                rows.Rows.Add("B001")
                grid.DataSource = rows
                WindowsApplication1.CCMFormSerialise.Serialise(f, folder, "1")
                Dim empty = rows.Clone()
                grid.DataSource = empty
                WindowsApplication1.CCMFormSerialise.Serialise(f, folder, "1")
                WindowsApplication1.CCMFormSerialise.DeSerialise(f, folder, "1")
                Assert.Same(empty, grid.DataSource)
            End Using
        Finally
            ' Without MONO_IOMAP the class's "\Temp" folder is a name of its own beside the test's folder.
            If IO.Directory.Exists(folder & "\Temp") Then IO.Directory.Delete(folder & "\Temp", True)
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>LD_ReadOnly with False, as the clmast modification's Punch stage calls it: the text editor is
    ''' left enabled and editable, not disabled.</summary>
    <Fact>
    Public Sub ReadOnlyFalseLeavesATextEditorEnabled()
        Dim edit As New DevExpress.XtraEditors.TextEdit()
        Program.GetType("WindowsApplication1.generalmodule").GetMethod("LD_ReadOnly").Invoke(Nothing, {edit, False})
        Assert.True(edit.Enabled)
        Assert.False(edit.Properties.ReadOnly)
    End Sub
End Class
