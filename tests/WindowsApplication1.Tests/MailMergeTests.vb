Imports System.Windows.Forms
Imports Xunit

' Mail merge master and rich-edit mail merge (group C-reports-letters, issue 32) as frmMenu opens them for the seeded
' user after an HO login, against the local database (db/start.sh). Needs an X display.
Public Class MailMergeTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase

    Private Shared Function Member(target As Object, name As String) As Object
        Dim p = target.GetType().GetProperty(name, Any)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, Any).GetValue(target)
    End Function

    ''' <summary>Mail Merge Letter opens the rich-edit mail merge with its ribbon; its load reads the letter names by
    ''' the other program's query (ccmsbackuplicdetail, its literal left open), which stops with the program's error,
    ''' so the letter list keeps the designer's two names.</summary>
    <Fact>
    Public Sub MailMergeLetterOpensFromItsMenuItem()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim button As DevExpress.XtraBars.BarItem = Member(menu, "mnuMailmerge")
            Dim texts = LoginTests.Answering(Sub() button.PerformClick())
            Dim screen = menu.MdiChildren.Last(Function(f) f.GetType().Name = "FrmMailMergeNewRichedit" AndAlso Not f.IsDisposed)
            Assert.True(screen.Visible)
            Assert.Equal("Mail Merge", screen.Text)
            Assert.Contains(texts, Function(t) t.EndsWith("Application Error"))
            Dim ribbon = CType(Member(screen, "RibbonControl1"), DevExpress.XtraBars.Ribbon.RibbonControl)
            Assert.Equal(3, ribbon.Pages.Count)
            Assert.Equal({"Blank", "Risk Profile"}, CType(Member(screen, "CboLetterName"), DevExpress.XtraEditors.ComboBoxEdit).Properties.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
        End Try
    End Sub
End Class
