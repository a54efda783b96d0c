Imports System.Windows.Forms
Imports Xunit

' Mail merge master and rich-edit mail merge as frmMenu opens them for the seeded
' user after an HO login, against the local database (db/start.sh, db/157_mail_merge.sql). Needs an X display.
Public Class MailMergeTests
    ''' <summary>Mail Merge Master: a document type with its sub category, description, letter and e-mail body is saved
    ''' on Yes, listed and its sub category offered; saved again it changes that row, which the screen opened again lists;
    ''' an empty description stops the save with the screen's message before any row is written.</summary>
    <Fact>
    Public Sub MailMergeMasterSavesADocumentTypeAndChangesIt()
        Dim opening As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuMailMergeMaster", "FrmMailMergeMaster", shown:=opening)
        Dim screen = opened.Screen
        Try
            Assert.Empty(opening)
            OtherMastersTests.Rows("delete from mailmergeletters where lettername = :a", "DOCUMENT TYPE 3")
            Dim letter = OtherMastersTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "CboLetterName")
            Dim subLetter = OtherMastersTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cbosublettername")
            Dim desc = OtherMastersTests.Member(Of Control)(screen, "cTxtLetterDesc")
            Assert.Contains("DOCUMENT TYPE 3", letter.Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))

            letter.EditValue = "DOCUMENT TYPE 3"
            subLetter.EditValue = "WELCOME"
            OtherMastersTests.Member(Of Control)(screen, "templateRichEditControl").Text = "Dear client, welcome."
            OtherMastersTests.Member(Of Control)(screen, "rchtxtEmailBody").Text = "Please find your letter."
            Dim shown = OtherMastersTests.Press(screen, "CmdSave")
            Assert.Equal("Document Type description is empty. Please enter document type description before saving this document.", shown.Last())
            Assert.Equal(0, OtherMastersTests.Rows("select * from mailmergeletters where lettername = :a", "DOCUMENT TYPE 3").Rows.Count)

            desc.Text = "Welcome letter"
            Assert.Equal("Document type details successfully created.", OtherMastersTests.Press(screen, "CmdSave").Last())
            Dim saved = OtherMastersTests.Rows("select letterdesc, subletter, convert_from(templatetext, 'UTF8') t, convert_from(emailtemplate, 'UTF8') m from mailmergeletters where lettername = :a", "DOCUMENT TYPE 3").Rows
            Assert.Equal(1, saved.Count)
            Assert.Equal("Welcome letter", CStr(saved(0)("letterdesc")))
            Assert.Equal("WELCOME", CStr(saved(0)("subletter")))
            Assert.Contains("welcome.", CStr(saved(0)("t")))
            Assert.Contains("Please find your letter.", CStr(saved(0)("m")))
            Assert.Equal("", desc.Text)
            Assert.Contains("WELCOME", subLetter.Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))
            Dim list = CType(OtherMastersTests.Member(Of DevExpress.XtraGrid.GridControl)(screen, "grConMailingList").DataSource, DataTable)
            Assert.Contains(list.Rows.Cast(Of DataRow), Function(r) CStr(r("subletter")) = "WELCOME")

            ' The sub category's one item, clicked in its list, is the one changed.
            subLetter.ShowPopup()
            Dim drop = CType(GetType(DevExpress.XtraEditors.PopupBaseEdit).GetField("_drop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(subLetter), ToolStripDropDown)
            OtherMastersTests.ClickIn(CType(drop.Items.Cast(Of ToolStripControlHost).Single().Control, ListBox))
            Application.DoEvents()
            Assert.Equal("WELCOME", subLetter.Text)
            desc.Text = "Welcome letter, second"
            OtherMastersTests.Press(screen, "CmdSave")
            saved = OtherMastersTests.Rows("select letterdesc from mailmergeletters where lettername = :a", "DOCUMENT TYPE 3").Rows
            Assert.Equal(1, saved.Count)
            Assert.Equal("Welcome letter, second", CStr(saved(0)("letterdesc")))

            ' Opened again from its menu item, the screen lists the changed type as its load reads it.
            Dim menu = screen.MdiParent
            OtherMastersTests.Leave(opened)
            Assert.Empty(OtherMastersTests.Doing(Sub() opened.Button.PerformClick()))
            opened.Screen = menu.MdiChildren.Single(Function(f) TypeOf f Is WindowsApplication1.FrmMailMergeMaster AndAlso Not f.IsDisposed)
            list = CType(OtherMastersTests.Member(Of DevExpress.XtraGrid.GridControl)(opened.Screen, "grConMailingList").DataSource, DataTable)
            Assert.Contains(list.Rows.Cast(Of DataRow), Function(r) CStr(r("letterdesc")) = "Welcome letter, second")
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Mail Merge Master: its Exit, on Yes, closes it, so it no longer stops the menu's own exit.</summary>
    <Fact>
    Public Sub MailMergeMasterClosesByItsExit()
        Dim opened = OtherMastersTests.Opened("mnuMailMergeMaster", "FrmMailMergeMaster")
        Dim menu = opened.Screen.MdiParent
        Try
            Assert.Equal({"Are you sure [Close] this form?"}, OtherMastersTests.Press(opened.Screen, "CmdExit"))
            Assert.True(opened.Screen.IsDisposed)
            Assert.DoesNotContain(menu.MdiChildren, Function(f) TypeOf f Is WindowsApplication1.FrmMailMergeMaster)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Mail Merge Letter opens the rich-edit mail merge from its menu item, its letter list with the
    ''' designer's two names.</summary>
    <Fact>
    Public Sub MailMergeLetterOpensFromItsMenuItem()
        Dim opened = OtherMastersTests.Opened("mnuMailmerge", "FrmMailMergeNewRichedit")
        Dim screen = opened.Screen
        Try
            Assert.True(screen.Visible)
            Assert.Equal("Mail Merge", screen.Text)
            Assert.Equal({"Blank", "Risk Profile"}, OtherMastersTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "CboLetterName").Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
