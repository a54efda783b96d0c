Imports System.Windows.Forms
Imports Xunit

' The login window as a user sees it: frmLogin shown, its layout done, each box of its login panel (docked Fill on a
' tab page, the boxes anchored Right, their labels Left) inside the panel and beside its label. Needs an X display.
Public Class LoginLayoutTests
    <Fact>
    Public Sub LoginBoxesStandBesideTheirLabels()
        Using login As New WindowsApplication1.frmLogin()
            LoginTests.Answering(Sub()
                                     login.Show()
                                     Application.DoEvents()
                                 End Sub)
            Dim find = Function(name As String) login.Controls.Find(name, True).Single()
            Dim panel = find("PnlLoginInfo")
            For Each pair In {({"lblUser", "ctxtUser"}), ({"lblPassword", "cTxtPassword"}), ({"lblLoginType", "CtrlUCLoginType"}), ({"lblFirm", "leldfirmname"})}
                Dim label = find(pair(0)), box = find(pair(1))
                Assert.Same(panel, box.Parent)
                Assert.True(box.Visible, pair(1))
                Assert.True(panel.ClientRectangle.Contains(box.Bounds), pair(1) & " " & box.Bounds.ToString() & " outside " & panel.ClientRectangle.ToString())
                Assert.True(panel.ClientRectangle.Contains(label.Bounds), pair(0) & " " & label.Bounds.ToString())
                ' Beside: right of its label, on the label's line.
                Dim middle = label.Top + label.Height \ 2
                Assert.True(box.Left > label.Right AndAlso middle >= box.Top AndAlso middle <= box.Bottom, pair(1) & " " & box.Bounds.ToString() & " not beside " & label.Bounds.ToString())
            Next
        End Using
    End Sub
End Class
