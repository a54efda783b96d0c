Imports System.Windows.Forms
Imports Xunit

' Email Report (FrmEmail_Entry.2): the stored PDF and the date range of its query.
Partial Public Class EmailEntryTests
    ''' <summary>Double-clicking a mail whose file in the email folder is longer than its stored PDF leaves that file holding
    ''' the stored PDF alone, with none of the old file's bytes after it.</summary>
    <Fact>
    Public Sub DoubleClickOverALongerFileLeavesTheStoredPdfAlone()
        Sent()
        Dim opened = OtherMastersTests.Opened("mnuEmailReport", "FrmEmail_Entry")
        Dim screen = opened.Screen
        Dim file = IO.Path.Combine(Application.StartupPath, "email", "EML4_letter.pdf")
        Try
            OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lectype").EditValue = "CLOSING"
            OtherMastersTests.Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEditEntireDt").Checked = True
            Assert.Empty(OtherMastersTests.Press(screen, "cmdRefresh"))
            Dim grid = OtherMastersTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "grConEmailRecord")
            Dim list = grid.Controls.OfType(Of DataGridView)().First()
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, New String("x"c, Pdf.Length + 40))
            Assert.Empty(OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnDoubleClick", Any).Invoke(list, {EventArgs.Empty})))
            Assert.Equal(Pdf, IO.File.ReadAllBytes(file))
        Finally
            If IO.File.Exists(file) Then IO.File.Delete(file)
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>On a machine whose dates read month first (en-US), Refresh for a date range lists the type's mails
    ''' sent in those days.</summary>
    <Fact>
    Public Sub RefreshListsTheMailsOfTheDatesWhereDatesReadMonthFirst()
        Sent()
        Dim opened = OtherMastersTests.Opened("mnuEmailReport", "FrmEmail_Entry")
        Dim screen = opened.Screen
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lectype").EditValue = "WELCOME"
            OtherMastersTests.Member(Of DevExpress.XtraEditors.DateEdit)(screen, "dteditStartOpening").EditValue = Today.AddDays(-3)
            OtherMastersTests.Member(Of DevExpress.XtraEditors.DateEdit)(screen, "dteditEndOpening").EditValue = Today
            Assert.Empty(OtherMastersTests.Press(screen, "cmdRefresh"))
            Assert.Equal({"EML2", "EML3"}, Listed(screen))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
