Imports System.Windows.Forms
Imports Xunit

' The scanning and document screens (group A2-verify-transmit, helper h31d's part): scan document, signature scanning,
' scan and import signature and the upload of documents open from their menu items for the seeded user after an HO
' login; the scanner is the imaging stand-in, whose device is a picture file picked from disk. Needs the local database
' and an X display.
Public Class ScanTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>Logs in as frmLogin does (HO) and gives frmMenu, the default instance the screens name.</summary>
    Private Shared Function LoggedInMenu() As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Assert.Empty(LoginTests.Answering(Sub()
                                                  ok = login.OnLoginLoad()
                                                  Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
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

    <Theory>
    <InlineData("mnuScandoc", "frmScanDocument")>
    <InlineData("mnuScan", "frmScanSignature")>
    <InlineData("mnuScanImportSign", "frmscansignatureNew")>
    <InlineData("mnuUploadDocuments", "frmUploadDocuments")>
    <InlineData("mnuModifyUploadDocuments", "frmUploadDocuments")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Try
            Dim shown = AdminUtilitiesTests.AnsweringYes(Sub()
                                                             button.PerformClick()
                                                             Application.DoEvents()
                                                         End Sub)
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen).ToList()
            Assert.True(opened.Count = 1, String.Join(" | ", shown))
            Assert.True(opened(0).Visible)
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
            ' Both upload items' handlers disable the Upload item.
            CType(Field(menu, "mnuUploadDocuments"), DevExpress.XtraBars.BarItem).Enabled = True
        End Try
    End Sub

End Class
