Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The stock holding tab's joint-holder PAN boxes (UsrStockHolding.designer).
Partial Public Class ClientMasterTests
    ''' <summary>An ordinary PAN typed into the second or third holder's PAN box and left with Tab is taken: the box keeps
    ''' it and the focus moves on.</summary>
    <Theory>
    <InlineData("ctxtmfclientpan2")>
    <InlineData("ctxtmfclientpan3")>
    Public Sub JointHolderPanBoxTakesAnOrdinaryPan(name As String)
        Using screen As New Form()
            Dim holding As New WindowsApplication1.UsrStockHolding() With {.Dock = DockStyle.Fill}
            screen.Controls.Add(holding)
            screen.Show()
            Dim box = CType(holding.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(holding), DevExpress.XtraEditors.TextEdit)
            OtherMastersTests.ClickIn(box.MaskBox)
            Assert.True(box.ContainsFocus)
            OtherMastersTests.TypeAndTab(box.MaskBox, "ABCPN1234F")
            Application.DoEvents()
            Assert.Equal("ABCPN1234F", box.Text)
            Assert.False(box.ContainsFocus)
        End Using
    End Sub
End Class
