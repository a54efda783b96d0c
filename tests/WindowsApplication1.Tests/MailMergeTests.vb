Imports System.Windows.Forms
Imports Xunit

' Mail merge master and rich-edit mail merge (group C-reports-letters, issue 32) as frmMenu opens them for the seeded
' user after an HO login, against the local database (db/start.sh, db/157_mail_merge.sql). Needs an X display.
Public Class MailMergeTests
    Private Shared Function Member(target As Form, name As String) As Object
        Return OtherMastersTests.Member(target, name)
    End Function

    ''' <summary>Clicks the screen's button, answering Yes to its question and OK to its messages; gives their texts.</summary>
    Private Shared Function Clicking(screen As Form, name As String) As List(Of String)
        Return OtherMastersTests.Doing(Sub() CType(Member(screen, name), DevExpress.XtraEditors.SimpleButton).PerformClick())
    End Function

    ''' <summary>Mail Merge Master: a document type with its sub category, description, letter and e-mail body is saved
    ''' on Yes, listed and its sub category offered; saved again it changes that row; an empty description stops the
    ''' save with the screen's message before any row is written.</summary>
    <Fact>
    Public Sub MailMergeMasterSavesADocumentTypeAndChangesIt()
        ReportsTests.Execute("delete from mailmergeletters where lettername = 'DOCUMENT TYPE 3'")
        Dim opened = OtherMastersTests.Opened("mnuMailMergeMaster", "FrmMailMergeMaster")
        Dim screen = opened.Screen
        Try
            Dim letter = CType(Member(screen, "CboLetterName"), DevExpress.XtraEditors.ComboBoxEdit)
            Dim subLetter = CType(Member(screen, "cbosublettername"), DevExpress.XtraEditors.ComboBoxEdit)
            Dim desc = CType(Member(screen, "cTxtLetterDesc"), Control)
            Assert.Contains("DOCUMENT TYPE 3", letter.Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))

            letter.EditValue = "DOCUMENT TYPE 3"
            subLetter.EditValue = "WELCOME"
            CType(Member(screen, "templateRichEditControl"), Control).Text = "Dear client, welcome."
            CType(Member(screen, "rchtxtEmailBody"), Control).Text = "Please find your letter."
            Dim shown = Clicking(screen, "CmdSave")
            Assert.Equal("Document Type description is empty. Please enter document type description before saving this document.", shown.Last())
            Assert.Equal(0, OtherMastersTests.Rows("select * from mailmergeletters where lettername = 'DOCUMENT TYPE 3'").Rows.Count)

            desc.Text = "Welcome letter"
            Assert.Equal("Document type details successfully created.", Clicking(screen, "CmdSave").Last())
            Dim saved = OtherMastersTests.Rows("select letterdesc, subletter, convert_from(templatetext, 'UTF8') t, convert_from(emailtemplate, 'UTF8') m from mailmergeletters where lettername = 'DOCUMENT TYPE 3'").Rows
            Assert.Equal(1, saved.Count)
            Assert.Equal("Welcome letter", CStr(saved(0)("letterdesc")))
            Assert.Equal("WELCOME", CStr(saved(0)("subletter")))
            Assert.Contains("welcome.", CStr(saved(0)("t")))
            Assert.Contains("Please find your letter.", CStr(saved(0)("m")))
            Assert.Equal("", desc.Text)
            Assert.Contains("WELCOME", subLetter.Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))
            Dim list = CType(CType(Member(screen, "grConMailingList"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            Assert.Contains(list.Rows.Cast(Of DataRow), Function(r) CStr(r("subletter")) = "WELCOME")

            subLetter.EditValue = "WELCOME"
            desc.Text = "Welcome letter, second"
            Clicking(screen, "CmdSave")
            saved = OtherMastersTests.Rows("select letterdesc from mailmergeletters where lettername = 'DOCUMENT TYPE 3'").Rows
            Assert.Equal(1, saved.Count)
            Assert.Equal("Welcome letter, second", CStr(saved(0)("letterdesc")))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Mail Merge Letter opens the rich-edit mail merge with its ribbon; its load reads the letter names by
    ''' the other program's query (ccmsbackuplicdetail, its literal left open), which stops with the program's error,
    ''' so the letter list keeps the designer's two names.</summary>
    <Fact>
    Public Sub MailMergeLetterOpensFromItsMenuItem()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuMailmerge", "FrmMailMergeNewRichedit", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.True(screen.Visible)
            Assert.Equal("Mail Merge", screen.Text)
            Assert.NotEmpty(shown)
            Dim ribbon = CType(Member(screen, "RibbonControl1"), DevExpress.XtraBars.Ribbon.RibbonControl)
            Assert.Equal(3, ribbon.Pages.Count)
            Assert.Equal({"Blank", "Risk Profile"}, CType(Member(screen, "CboLetterName"), DevExpress.XtraEditors.ComboBoxEdit).Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
