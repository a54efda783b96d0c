Imports System.Windows.Forms
Imports Xunit

' The client verification screens (group A2-verify-transmit, its verify and unverify part) as frmMenu opens them for
' the seeded user after the HO login, against the local database (db/start.sh, db/140_verify_transmit.sql). Needs an
' X display.
Public Class VerifyTransmitTests

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Return CType(OtherMastersTests.Member(screen, name), T)
    End Function

    ''' <summary>Closes the screen and gives back the menu items its handler disabled (both items of the screen).</summary>
    Private Shared Sub Leave(opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem))
        Dim menu = opened.Screen.MdiParent
        OtherMastersTests.Leave(opened)
        For Each item In {"VerifyInfi", "clverifyforretransm", "mnuClientUnverify", "mnuClientUnverifyRetransmit"}
            CType(menu.GetType().GetProperty(item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem).Enabled = True
        Next
    End Sub

    ''' <summary>The menu item opens its screen through its handler's own checks, as an MDI child, and is disabled while it is open.</summary>
    <Theory>
    <InlineData("VerifyInfi", "frmClientVerify", "Verify Client Details")>
    <InlineData("clverifyforretransm", "frmClientVerify", "Modified Client Verify")>
    <InlineData("mnuClientUnverify", "frmClientUnverify", "")>
    <InlineData("mnuClientUnverifyRetransmit", "frmClientUnverify", "")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String, caption As String)
        Dim opened = OtherMastersTests.Opened(item, screen)
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
            If caption <> "" Then Assert.Equal(caption, opened.Screen.Text)
        Finally
            Leave(opened)
        End Try
    End Sub

End Class
