Imports System.Windows.Forms
Imports Xunit

' The client verification screens (verify, unverify and verify-transmit) as frmMenu opens them for
' the seeded user after the HO login, against the local database (db/start.sh, db/140_verify_transmit.sql). Needs an
' X display.
Public Class VerifyTransmitTests

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Return CType(OtherMastersTests.Member(screen, name), T)
    End Function

    ''' <summary>Closes the screen and gives back the menu items its handler disabled (both items of the screen).</summary>
    Private Shared Sub Leave(opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem), Optional menu As Form = Nothing)
        menu = If(menu, opened.Screen.MdiParent)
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
    <InlineData("mnuVerifyTransmit", "frmClientVerifyTransmit", "Verify / Unverify Exported Clients")>
    <InlineData("mnuReVerifyReTransmit", "frmClientVerifyTransmit", "Verify / Unverify Exported Clients")>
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

    ''' <summary>Exit asks first, then closes the screen and gives back both of its menu items.</summary>
    <Theory>
    <InlineData("VerifyInfi", "frmClientVerify", "clverifyforretransm")>
    <InlineData("mnuClientUnverifyRetransmit", "frmClientUnverify", "mnuClientUnverify")>
    Public Sub ExitClosesTheScreenAndGivesItsItemsBack(item As String, screen As String, other As String)
        Dim opened = OtherMastersTests.Opened(item, screen)
        Dim menu = opened.Screen.MdiParent
        Try
            Dim asked = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdExit").PerformClick())
            Assert.Equal({"Do You Want To Exit"}, asked)
            Assert.False(opened.Screen.Visible)
            Assert.True(opened.Button.Enabled)
            Assert.True(CType(menu.GetType().GetProperty(other, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem).Enabled)
        Finally
            Leave(opened, menu)
        End Try
    End Sub

    ''' <summary>Picks the account type as the user does (leaving the look-up enables Refresh) and clicks Refresh.</summary>
    Private Shared Function Refreshed(screen As Form, accountType As Integer) As List(Of String)
        Dim type = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcctType")
        Return OtherMastersTests.Doing(Sub()
                                           type.EditValue = accountType
                                           GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(type, {New System.ComponentModel.CancelEventArgs()})
                                           Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                       End Sub)
    End Function

    Private Shared Function Status(client As String) As String
        Return CStr(OtherMastersTests.Rows("select cclientstatus from tblclmast where cclientcode = '" & client & "'").Rows(0)(0))
    End Function

    ''' <summary>
    ''' Client Verify lists the L&amp;D clients entered through the client master; a click on one shows its signature; the
    ''' one ticked is verified: its file goes by FTP to the import folder and SP_CLIENTVERIFY marks it V, so Refresh no
    ''' longer lists it and Client Transmit does.
    ''' </summary>
    <Fact>
    Public Sub ClientVerifyVerifiesTheTickedClient()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OtherMastersTests.Opened("VerifyInfi", "frmClientVerify")
            Dim screen = opened.Screen
            Try
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwVerifyClient")
                Dim listed = Refreshed(screen, 1)
                Dim row = grid.LocateByValue("CCLIENTCODE", "VT14001")
                Assert.True(row >= 0, String.Join("|", listed))
                Assert.True(listed.Count = 0, String.Join(" ||| ", listed.Select(Function(m) m.Substring(0, Math.Min(m.Length, 300)))))
                Dim none = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Equal({"No Records found to save"}, none)
                Dim rows = Field(Of Control)(screen, "grConVerifyClient").Controls.OfType(Of DataGridView)().Single()
                rows.CurrentCell = rows.Rows(row).Cells(1)
                Dim click As New DataGridViewCellMouseEventArgs(1, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                Assert.Empty(OtherMastersTests.Doing(Sub() GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(rows, {click})))
                grid.SetRowCellValue(row, "NVERIFY", 1D)
                Dim saved = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Contains("clientverify.csv", ftp.Received)
                Assert.Contains(saved, Function(m) m.Contains("1 Record(s) Verified"))
                Assert.Equal("V", Status("VT14001"))
                Assert.True(grid.LocateByValue("CCLIENTCODE", "VT14001") < 0)
            Finally
                Leave(opened)
            End Try
            opened = OtherMastersTests.Opened("Transmit", "frmClientTransmit")
            Try
                Refreshed(opened.Screen, 1)
                Assert.True(Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(opened.Screen, "grVwTransmit").LocateByValue("CCLIENTCODE", "VT14001") >= 0)
            Finally
                OtherMastersTests.Leave(opened)
            End Try
        End Using
    End Sub

    ''' <summary>A client rejected with a reason stays entered and is listed again with its reason.</summary>
    <Fact>
    Public Sub ClientVerifyRejectKeepsTheClientWithItsReason()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OtherMastersTests.Opened("VerifyInfi", "frmClientVerify")
            Try
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(opened.Screen, "grVwVerifyClient")
                Refreshed(opened.Screen, 1)
                Dim row = grid.LocateByValue("CCLIENTCODE", "VT14002")
                grid.SetRowCellValue(row, "NREJECT", 1D)
                grid.SetRowCellValue(row, "NREASONCODE", "92")
                grid.SetRowCellValue(row, "CREASON", "SIGNATURE MISSING")
                Dim saved = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdSave").PerformClick())
                Assert.Contains(saved, Function(m) m.Contains("0 Record(s) Verified, 1 Rejected"))
                Assert.Equal("A", Status("VT14002"))
                row = grid.LocateByValue("CCLIENTCODE", "VT14002")
                Assert.Equal("SIGNATURE MISSING", CStr(grid.GetRowCellValue(row, "CREASON")))
            Finally
                Leave(opened)
            End Try
        End Using
    End Sub

    ''' <summary>A reject ticked and cleared again by the user leaves the client verified and counted, not rejected.</summary>
    <Fact>
    Public Sub ClientVerifyRejectClearedAgainVerifiesTheClient()
        Dim opened = OtherMastersTests.Opened("VerifyInfi", "frmClientVerify")
        Try
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(opened.Screen, "grVwVerifyClient")
            Refreshed(opened.Screen, 1)
            Dim row = grid.LocateByValue("CCLIENTCODE", "VT14002")
            OtherMastersTests.Tick(grid, row, "NREJECT")
            OtherMastersTests.Tick(grid, row, "NREJECT")
            Assert.Equal(0, CInt(grid.GetRowCellValue(row, "NREJECT")))
            Assert.Equal(1, CInt(grid.GetRowCellValue(row, "NVERIFY")))
            Assert.Equal("1", Field(Of Control)(opened.Screen, "lblRecordsVerified").Text)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' A client modified after its transmission: Client Verify for Retransmit lists it among the modifications of the
    ''' day (not the entered clients) and verifies it; Client Unverify for Retransmission lists only such verified
    ''' modifications and gives it back its transmitted status (T).
    ''' </summary>
    <Fact>
    Public Sub ModifiedClientIsVerifiedForRetransmitAndUnverifiedBack()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OtherMastersTests.Opened("clverifyforretransm", "frmClientVerify")
            Try
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(opened.Screen, "grVwVerifyClient")
                Dim listed = Refreshed(opened.Screen, 1)
                Dim row = grid.LocateByValue("CCLIENTCODE", "VT14004")
                Assert.True(row >= 0, String.Join("|", listed))
                Assert.True(grid.LocateByValue("CCLIENTCODE", "VT14002") < 0)
                Assert.Equal("UCC14004", CStr(grid.GetRowCellValue(row, "CTERMINALID")))
                grid.SetRowCellValue(row, "NVERIFY", 1D)
                OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdSave").PerformClick())
                Assert.Equal("V", Status("VT14004"))
            Finally
                Leave(opened)
            End Try
            opened = OtherMastersTests.Opened("mnuClientUnverifyRetransmit", "frmClientUnverify")
            Try
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(opened.Screen, "grVwUnVerifyClient")
                Refreshed(opened.Screen, 1)
                Dim row = grid.LocateByValue("CCLIENTCODE", "VT14004")
                Assert.True(row >= 0)
                Assert.True(grid.LocateByValue("CCLIENTCODE", "VT14002") < 0)
                grid.SetRowCellValue(row, "NUNVERIFY", 1D)
                grid.SetRowCellValue(row, "NSTATUS", 1D)
                OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdSave").PerformClick())
                Assert.Equal("T", Status("VT14004"))
            Finally
                Leave(opened)
            End Try
        End Using
    End Sub

    ''' <summary>On a Branch login Client Verify lists the entered clients through the service's host.</summary>
    <Fact>
    Public Sub ClientVerifyListsThroughTheServiceOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("VerifyInfi", "frmClientVerify", branch:=True)
                Dim listed = Refreshed(opened.Screen, 1)
                Assert.True(Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(opened.Screen, "grVwVerifyClient").LocateByValue("CCLIENTCODE", "VT14002") >= 0, String.Join("|", listed))
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>Client Unverify lists the verified clients; the one ticked goes back to entered (A) through SP_CLIENTUNVERIFY.</summary>
    <Fact>
    Public Sub ClientUnverifyGivesTheTickedClientBack()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OtherMastersTests.Opened("mnuClientUnverify", "frmClientUnverify")
            Dim screen = opened.Screen
            Try
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwUnVerifyClient")
                Dim listed = Refreshed(screen, 1)
                Dim row = grid.LocateByValue("CCLIENTCODE", "VT14003")
                Assert.True(row >= 0, String.Join("|", listed))
                Assert.True(listed.Count = 0, String.Join(" ||| ", listed.Select(Function(m) m.Substring(0, Math.Min(m.Length, 300)))))
                grid.SetRowCellValue(row, "NUNVERIFY", 1D)
                grid.SetRowCellValue(row, "NSTATUS", 1D)
                Dim saved = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Contains("clientunverify.csv", ftp.Received)
                Assert.Contains(saved, Function(m) m.Contains("1 Record(s) Unverified"))
                Assert.Equal("A", Status("VT14003"))
            Finally
                Leave(opened)
            End Try
        End Using
    End Sub

End Class
