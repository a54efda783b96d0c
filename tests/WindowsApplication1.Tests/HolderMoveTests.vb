Imports System.Windows.Forms
Imports Xunit

' Of the holder move screens only the NSDL corporate signatories (frmNsdlSignatory, its .2 version) builds; the
' CDSL holder move and its modification tabs stay out (README). Opened after the HO login as the client master's NSDL
' tab opens it (UsrNSDLDetails.11: the client's common number, then shown over the tab), against the local database
' (db/133_holder_move.sql: client 3301 with two signatories), and after a Branch login through the service's host
' (started as BranchLoginTests starts it), which runs the same queries. Needs an X display.
Public Class HolderMoveTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub NsdlSignatoryListsTheClientsSignatoriesAndShowsTheClickedOnesSignature(branch As Boolean)
        Dim loginType = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")
        Dim host = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim screen As New WindowsApplication1.frmNsdlSignatory With {.pncommonclientnumber = 3301}
        Try
            menu = OtherMastersTests.LoggedInMenu(branch)
            Dim shown = OtherMastersTests.Doing(Sub() screen.Show(menu))
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
            Assert.Equal("Corporate Signatures", screen.Text)
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grvwNsdlSignatory")
            Dim names = Enumerable.Range(0, view.RowCount).Select(Function(r) CStr(view.GetRowCellValue(r, "CSIGNATORYNAME"))).ToList()
            Assert.Equal({"ANIL MEHTA", "RITA DESAI"}, names.OrderBy(Function(n) n))
            Assert.Equal("Signatory Name", view.Columns("CSIGNATORYNAME").Caption)

            view.FocusedRowHandle = names.IndexOf("RITA DESAI")
            shown = OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("grvwNsdlSignatory_RowCellClick", Any).Invoke(screen, {view, Nothing}))
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
            Dim picture As DevExpress.XtraEditors.PictureEdit = OtherMastersTests.Member(screen, "PictureEdit1")
            ' her signature is the blue picture, his the black one
            Assert.Equal(Drawing.Color.FromArgb(0, 0, 255).ToArgb(), New Drawing.Bitmap(picture.Image).GetPixel(0, 0).ToArgb())
        Finally
            screen.Dispose()
            If menu IsNot Nothing Then
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
            End If
            loginType.SetValue(Nothing, 0)
            If host IsNot Nothing Then
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                host.Dispose()
            End If
        End Try
    End Sub
End Class
