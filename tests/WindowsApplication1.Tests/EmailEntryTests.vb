Imports System.Windows.Forms
Imports Xunit

' Email Report (FrmEmail_Entry) as frmMenu opens it for the seeded user after the HO login, driven through its
' own buttons against the sent e-mails of tblsendemail (db/158_email_entry.sql). Needs an X display.
Public Class EmailEntryTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase
    Private Shared ReadOnly Pdf As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4 1 0 obj << /Type /Page >> endobj %%EOF")

    Private Shared Function Listed(screen As Form) As List(Of String)
        Dim view = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwEmailRecords")
        Return Enumerable.Range(0, view.RowCount).Select(Function(r) Convert.ToString(view.GetRowCellValue(r, "Client Code"))).OrderBy(Function(c) c).ToList()
    End Function

    ''' <summary>Three letters sent as WELCOME (10, 3 and 0 days ago) and one CLOSING, made before the screen opens and loads its types.</summary>
    Private Shared Sub Sent()
        OtherMastersTests.LoggedInMenu()
        OtherMastersTests.Rows("delete from tblsendemail where cclientcode like :a", "EML%")
        For Each row In {({"EML1", "WELCOME", 10}), ({"EML2", "WELCOME", 3}), ({"EML3", "WELCOME", 0}), ({"EML4", "CLOSING", 0})}
            OtherMastersTests.Rows("insert into tblsendemail (ncommonclientnumber, cclientcode, ntrannumber, cemailaddress, cfilename, cxmlfile, ctype, cusername, dsenddate) " &
                                   "values (:a, :b, :c, :d, :e, :f, :g, :h, :i)",
                                   3200 + CInt(row(0).ToString().Substring(3)), row(0), 1, LCase(row(0)) & "@example.com", row(0) & "_letter", Pdf, row(1), "CCMADMIN", Now.AddDays(-CInt(row(2))))
        Next
    End Sub

    ''' <summary>
    ''' Refresh refuses a missing type, a missing or future start date, a start after the end; for the type and a date
    ''' range it lists the type's mails sent in those whole days, with Entire Date all of them; a range without mails
    ''' says so; Excel shows the listed mails without their PDF; Exit gives the menu item back.
    ''' </summary>
    <Fact>
    Public Sub RefreshListsTheTypesMailsOfTheDates()
        Sent()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuEmailReport", "FrmEmail_Entry", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            Assert.False(opened.Button.Enabled)
            Assert.Equal({"No Email Type Selected"}, OtherMastersTests.Press(screen, "cmdRefresh"))
            OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lectype").EditValue = "WELCOME"
            Assert.Equal({"Select Start Opening Date "}, OtherMastersTests.Press(screen, "cmdRefresh"))
            OtherMastersTests.Type(screen, "dteditStartOpening", Today.AddDays(1).ToString("dd/MM/yyyy"))
            Assert.Equal({"Select Start Opening Date "}, OtherMastersTests.Press(screen, "cmdRefresh"))
            OtherMastersTests.Type(screen, "dteditStartOpening", Today.AddDays(-3).ToString("dd/MM/yyyy"))
            Assert.Equal({"Select End Opening Date "}, OtherMastersTests.Press(screen, "cmdRefresh"))
            OtherMastersTests.Type(screen, "dteditEndOpening", Today.AddDays(-4).ToString("dd/MM/yyyy"))
            Assert.Equal({"From Date cannot be greater than To Date"}, OtherMastersTests.Press(screen, "cmdRefresh"))
            OtherMastersTests.Type(screen, "dteditEndOpening", Today.ToString("dd/MM/yyyy"))
            Assert.Empty(OtherMastersTests.Press(screen, "cmdRefresh"))
            Assert.Equal({"EML2", "EML3"}, Listed(screen))

            OtherMastersTests.Type(screen, "dteditStartOpening", Today.AddDays(-9).ToString("dd/MM/yyyy"))
            OtherMastersTests.Type(screen, "dteditEndOpening", Today.AddDays(-5).ToString("dd/MM/yyyy"))
            Assert.Equal({"No Records Found"}, OtherMastersTests.Press(screen, "cmdRefresh"))
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEditEntireDt").Checked = True
            Assert.Empty(OtherMastersTests.Press(screen, "cmdRefresh"))
            Assert.Equal({"EML1", "EML2", "EML3"}, Listed(screen))

            Dim sheet = OtherMastersTests.Press(screen, "cmdExcel")
            Assert.Contains("eml1@example.com", sheet)
            Assert.Contains("EML3_letter", sheet)
            Assert.DoesNotContain(sheet, Function(s) s.Contains("%PDF"))

            Assert.Equal({"Do You Want To Close"}, OtherMastersTests.Press(screen, "cmdExit"))
            Assert.False(screen.Visible)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a listed mail writes its stored PDF to the email folder, making the folder and the file where they
    ''' are missing, and over the file where it is there.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickWritesTheMailsStoredPdf()
        Sent()
        Dim opened = OtherMastersTests.Opened("mnuEmailReport", "FrmEmail_Entry")
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(Application.StartupPath, "email", "EML4_letter.pdf")
        Try
            OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lectype").EditValue = "CLOSING"
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEditEntireDt").Checked = True
            Assert.Empty(OtherMastersTests.Press(screen, "cmdRefresh"))
            Assert.Equal({"EML4"}, Listed(screen))
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "grConEmailRecord")
            ' The user double-clicks the list (the grid's view), which the grid control raises as its own DoubleClick.
            Dim list = grid.Controls.OfType(Of DataGridView)().First()
            Dim doubleClick = Function() OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnDoubleClick", Any).Invoke(list, {EventArgs.Empty}))
            Dim folder = IO.Path.GetDirectoryName(file)
            If IO.File.Exists(file) Then IO.File.Delete(file)
            If IO.Directory.Exists(folder) AndAlso Not IO.Directory.EnumerateFileSystemEntries(folder).Any() Then IO.Directory.Delete(folder)
            Assert.Empty(doubleClick())
            Assert.Equal(Pdf, IO.File.ReadAllBytes(file))

            IO.File.WriteAllText(file, "")
            Assert.Empty(doubleClick())
            Assert.Equal(Pdf, IO.File.ReadAllBytes(file))
        Finally
            If IO.File.Exists(file) Then IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
