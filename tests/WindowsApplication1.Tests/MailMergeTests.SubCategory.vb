Imports System.Windows.Forms
Imports Xunit

' The mail merge master, as frmMenu opens the screen (see MailMergeTests).
Partial Public Class MailMergeTests
    ''' <summary>Mail Merge Master: a sub category typed in lower case is kept in upper case, as its look-up compares
    ''' it, so saving it twice changes the one row rather than adding a second.</summary>
    <Fact>
    Public Sub MailMergeMasterKeepsALowerCaseSubCategoryOnce()
        Dim opened = OtherMastersTests.Opened("mnuMailMergeMaster", "FrmMailMergeMaster")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Rows("delete from mailmergeletters where lettername = :a", "DOCUMENT TYPE 4")
            OtherMastersTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "CboLetterName").EditValue = "DOCUMENT TYPE 4"
            Dim subLetter = OtherMastersTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "cbosublettername")
            Dim desc = OtherMastersTests.Member(Of Control)(screen, "cTxtLetterDesc")
            For Each description In {"Reminder letter", "Reminder letter, second"}
                subLetter.EditValue = "reminder"
                desc.Text = description
                Assert.Equal("Document type details successfully created.", OtherMastersTests.Press(screen, "CmdSave").Last())
            Next
            Dim saved = OtherMastersTests.Rows("select subletter, letterdesc from mailmergeletters where lettername = :a", "DOCUMENT TYPE 4").Rows
            Assert.Equal(1, saved.Count)
            Assert.Equal("REMINDER", CStr(saved(0)("subletter")))
            Assert.Equal("Reminder letter, second", CStr(saved(0)("letterdesc")))
        Finally
            OtherMastersTests.Rows("delete from mailmergeletters where lettername = :a", "DOCUMENT TYPE 4")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
