Imports System.Windows.Forms
Imports Xunit

' The client transmit screens as frmMenu opens them for the seeded user
' after the HO login, against the local database (db/start.sh, db/141_client_transmit.sql). Needs an X display.
Public Class TransmitTests
    Private Shared Function Member(Of T)(screen As Form, name As String) As T
        Return CType(OtherMastersTests.Member(screen, name), T)
    End Function

    ''' <summary>Picks the account type in the screen's lookup and leaves it, as the user does, which opens Refresh.</summary>
    Private Shared Sub ChooseAccountType(screen As Form, type As Integer)
        Dim lookup = Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcctType")
        lookup.EditValue = type
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lookup, {New System.ComponentModel.CancelEventArgs()})
    End Sub

    <Theory>
    <InlineData("Transmit", "frmClientTransmit")>
    <InlineData("mnuClientRetransmit", "frmClientReTransmit")>
    <InlineData("mnuInitBatch", "frmReInitBatch")>
    <InlineData("mnuEditClCode", "frmEditClientcode")>
    <InlineData("mnuSendFranking", "frmClientfranking")>
    <InlineData("mnuReceiveFranking", "frmClientfranking")>
    Public Sub ScreenOpensFromItsMenuItem(item As String, screenName As String)
        Dim opened = OtherMastersTests.Opened(item, screenName)
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Transmit: the verified client listed for its account type is ticked and saved; its line goes in a file sent to
    ''' the server, whose transmit procedure, the account type's (PK_TRANSMITLD, PK_TransmitLDCDSL), reads it back and
    ''' marks the client transmitted, a CDSL client in its CDSL details too.
    ''' </summary>
    <Theory>
    <InlineData(1, "TR1411", "select cclientstatus from tblclmast where cclientcode = 'TR1411'")>
    <InlineData(2, "CD1415", "select ccdslstatus from tblcdslcldetails where ncommonclientnumber = 1415")>
    Public Sub VerifiedClientIsTransmitted(type As Integer, code As String, transmitted As String)
        Dim opened = OtherMastersTests.Opened("Transmit", "frmClientTransmit")
        Dim screen = opened.Screen
        Try
            ChooseAccountType(screen, type)
            OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick())
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwTransmit")
            Dim row = grid.LocateByValue("CCLIENTCODE", code)
            Assert.True(row >= 0)
            grid.SetRowCellValue(row, "CCHK1", 1D)
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Contains(ftp.Received, Function(f) f.StartsWith("Transmit"))
                Assert.Contains(saved, Function(text) text.Contains("1 Record(s) Transmitted Successfully"))
            End Using
            Assert.Equal("T", OtherMastersTests.Rows("select cclientstatus from tblclmast where cclientcode = '" & code & "'").Rows(0)(0))
            Assert.Equal("T", OtherMastersTests.Rows(transmitted).Rows(0)(0))
        Finally
            ReportsTests.Execute("update tblclmast set cclientstatus = 'V' where cclientcode = '" & code & "'")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Transmit with no client ticked says so and sends nothing.</summary>
    <Fact>
    Public Sub TransmitWithNothingTickedSendsNothing()
        Dim opened = OtherMastersTests.Opened("Transmit", "frmClientTransmit")
        Dim screen = opened.Screen
        Try
            ChooseAccountType(screen, 1)
            OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick())
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Assert.Contains("There is no Data Selected to Transmit", OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick()))
                Assert.Empty(ftp.Received)
            End Using
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Retransmit: of the two re-verified clients listed, the one ticked by a click in its cell is counted, its file (every
    ''' listed client with its tick) sent and read back, and it alone is transmitted again.
    ''' </summary>
    <Fact>
    Public Sub TickedReverifiedClientIsRetransmitted()
        Dim opened = OtherMastersTests.Opened("mnuClientRetransmit", "frmClientReTransmit")
        Dim screen = opened.Screen
        Try
            ChooseAccountType(screen, 1)
            OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick())
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwReTransmit")
            Assert.True(grid.LocateByValue("CCLIENTCODE", "TR1417") >= 0)
            OtherMastersTests.Tick(grid, grid.LocateByValue("CCLIENTCODE", "TR1412"), "CCHK1")
            Assert.Equal("Records Transmitted   1", Member(Of Control)(screen, "lblRecordsTransmitted").Text)
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Contains(ftp.Received, Function(f) f.StartsWith("ReTransmit"))
                Assert.Contains(saved, Function(text) text.Contains("1 Record(s) Retransmitted Successfully"))
            End Using
            Assert.Equal({"T", "V"}, OtherMastersTests.Rows("select cclientstatus from tblclmast where cclientcode in ('TR1412', 'TR1417') order by cclientcode").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Finally
            ReportsTests.Execute("update tblclmast set cclientstatus = 'V' where cclientcode in ('TR1412', 'TR1417')")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Retransmit of an NSDL client: its NSDL files are made beside the file sent and fetched by FTP into the NSDL output
    ''' folder (the NsdlOutput variable the login reads), then PK_TransmitLDNSDL transmits it again, in its NSDL details too.
    ''' </summary>
    <Fact>
    Public Sub ReverifiedNsdlClientIsRetransmittedWithItsNsdlFiles()
        Dim folder = Environment.GetEnvironmentVariable("NsdlOutput")
        Environment.SetEnvironmentVariable("NsdlOutput", "/tmp/ccm/utl_file")
        IO.Directory.CreateDirectory("/tmp/ccm/utl_file/nsdloutput")
        Dim opened = OtherMastersTests.Opened("mnuClientRetransmit", "frmClientReTransmit")
        Dim screen = opened.Screen
        Try
            ChooseAccountType(screen, 4)
            OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick())
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwReTransmit")
            Dim row = grid.LocateByValue("CCLIENTCODE", "NS1416")
            Assert.True(row >= 0)
            grid.SetRowCellValue(row, "CCHK1", 1D)
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Assert.Contains(OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick()), Function(text) text.Contains("1 Record(s) Retransmitted Successfully"))
            End Using
            For Each file In {"NSDLPOA", "NSDLSMS", "NSDLREMI", "NSDLFees"}
                Assert.StartsWith("NS1416,KAVITA DESAI,IN300001,10001416", IO.File.ReadAllText("/tmp/ccm/utl_file/nsdloutput/" & file & "NS1416.csv"))
            Next
            Assert.Equal("T", OtherMastersTests.Rows("select cnsdlclstatus from tblnsdlcldetails where ncommonclientnumber = 1416").Rows(0)(0))
        Finally
            Environment.SetEnvironmentVariable("NsdlOutput", folder)
            ReportsTests.Execute("update tblclmast set cclientstatus = 'V' where cclientcode = 'NS1416'")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Retransmit's refresh for NSDL clients fills the NSDL tab too: its query names the NSDL look-ups by the aliases it
    ''' gives them over the link.
    ''' </summary>
    <Fact>
    Public Sub RetransmitRefreshOfNsdlClientsFillsTheNsdlTab()
        Dim opened = OtherMastersTests.Opened("mnuClientRetransmit", "frmClientReTransmit")
        Dim screen = opened.Screen
        Try
            ChooseAccountType(screen, 4)
            Dim shown = OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick())
            Assert.True(Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwReTransmit").LocateByValue("CCLIENTCODE", "NS1416") >= 0)
            Assert.True(Member(Of DevExpress.XtraGrid.GridControl)(screen, "GrConLDNSDL").DataSource IsNot Nothing, String.Join(" | ", shown))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Edit Client Code: an active client's code is changed to the new one typed; on a Branch login through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ActiveClientsCodeIsChanged(branch As Boolean)
        Dim host = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
        Try
            opened = OtherMastersTests.Opened("mnuEditClCode", "frmEditClientcode", branch)
            OtherMastersTests.Type(opened.Screen, "ctxtOldclcode", "EC1413")
            OtherMastersTests.Type(opened.Screen, "ctxtNewclcode", "EC1413N")
            Dim shown = OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdChange").PerformClick())
            Assert.Contains("Client Code Changed Successfully", shown)
            Assert.Equal("EC1413N", OtherMastersTests.Rows("select cclientcode from tblclmast where ncommonclientnumber = 1413").Rows(0)(0))
        Finally
            GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
            ReportsTests.Execute("update tblclmast set cclientcode = 'EC1413' where ncommonclientnumber = 1413")
            If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
            If host IsNot Nothing Then
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                host.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>Edit Client Code with the new code left empty says so and changes nothing.</summary>
    <Fact>
    Public Sub BlankNewClientCodeIsRefused()
        Dim opened = OtherMastersTests.Opened("mnuEditClCode", "frmEditClientcode")
        Try
            OtherMastersTests.Type(opened.Screen, "ctxtOldclcode", "EC1413")
            Assert.Contains("New Client Code cannot be left blank", OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(opened.Screen, "cmdChange").PerformClick()))
            Assert.Equal("EC1413", OtherMastersTests.Rows("select cclientcode from tblclmast where ncommonclientnumber = 1413").Rows(0)(0))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Send for Franking: an active client is given its send date and saved; the file sent is read back into the franking table.</summary>
    <Fact>
    Public Sub ActiveClientIsSentForFranking()
        Dim opened = OtherMastersTests.Opened("mnuSendFranking", "frmClientfranking")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Refresh")
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientFranking")
            Dim row = grid.LocateByValue("CCLIENTCODE", "EC1413")
            Assert.True(row >= 0)
            grid.SetRowCellValue(row, "DSENDDATE", Today)
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = OtherMastersTests.Click(screen, "Save")
                Assert.Contains("ClientFranking.csv", ftp.Received)
                Assert.Contains(saved, Function(text) text.Contains("1 Record(s) Sent for Franking"))
            End Using
            Assert.Equal(Today, CDate(OtherMastersTests.Rows("select dsenddate from tblfranking where ncommonclientnumber = 1413").Rows(0)(0)))
        Finally
            ReportsTests.Execute("delete from tblfranking where ncommonclientnumber = 1413")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Received from Franking: a client sent for franking is given its received and agreement dates and saved; the file sent is read back into its franking row.</summary>
    <Fact>
    Public Sub SentClientIsReceivedFromFranking()
        ReportsTests.Execute("insert into tblfranking (ncommonclientnumber, dsenddate) values (1413, current_date - 3)")
        Dim opened = OtherMastersTests.Opened("mnuReceiveFranking", "frmClientfranking")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Refresh")
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwClientFranking")
            Dim row = grid.LocateByValue("CCLIENTCODE", "EC1413")
            Assert.True(row >= 0)
            grid.SetRowCellValue(row, "DRECEIVEDDATE", Today)
            grid.SetRowCellValue(row, "DAGREMENTDATE", Today)
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Assert.Contains(OtherMastersTests.Click(screen, "Save"), Function(text) text.Contains("1 Record(s) Received from Franking"))
            End Using
            Assert.Equal(Today, CDate(OtherMastersTests.Rows("select dreceiveddate from tblfranking where ncommonclientnumber = 1413").Rows(0)(0)))
        Finally
            ReportsTests.Execute("delete from tblfranking where ncommonclientnumber = 1413")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Re-Initialize Batch: the DP and batch lists fill as the user clicks into them; a CDSL BO upload batch lists its client whose BO id never came back; saved, the client leaves the batch.</summary>
    <Fact>
    Public Sub CdslBatchIsReinitialized()
        Dim opened = OtherMastersTests.Opened("mnuInitBatch", "frmReInitBatch")
        Dim screen = opened.Screen
        Try
            Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "ccboAccountType").Text = "CDSL Bo Upload"
            Dim dp = Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leDPID")
            OtherMastersTests.ClickIn(dp.MaskBox)
            dp.ItemIndex = 0
            Dim batch = Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leBatchNo")
            OtherMastersTests.ClickIn(batch.MaskBox)
            batch.EditValue = 7D
            OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick())
            Assert.True(Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwAvailableForRein").LocateByValue("CCLIENTCODE", "RB1414") >= 0)
            ' Save answered No leaves the batch as it is and gives Refresh back.
            Assert.Equal({"Do You Want To Update"}, OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick(), DialogResult.No))
            Assert.True(Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").Enabled)
            Dim saved = OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
            Assert.Contains(saved, Function(text) text.Contains("1 Record(s) Re-Initialized Successfully"))
            Assert.Equal(0D, CDec(OtherMastersTests.Rows("select ncdslbatchno from tblclmast where ncommonclientnumber = 1414").Rows(0)(0)))
        Finally
            ReportsTests.Execute("update tblclmast set ncdslbatchno = 7 where ncommonclientnumber = 1414")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Re-Initialize Batch: the Batch No. box clicked into (a DP picked) and left empty gives its NullText again, so Refresh asks for the option.</summary>
    <Fact>
    Public Sub BatchLeftEmptyAsksForTheOption()
        Dim opened = OtherMastersTests.Opened("mnuInitBatch", "frmReInitBatch")
        Dim screen = opened.Screen
        Try
            Member(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "ccboAccountType").Text = "CDSL Bo Upload"
            Dim dp = Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leDPID")
            OtherMastersTests.ClickIn(dp.MaskBox)
            dp.ItemIndex = 0
            OtherMastersTests.ClickIn(Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leBatchNo").MaskBox)
            Assert.Equal({"Select the Option"}, OtherMastersTests.Doing(Sub() OtherMastersTests.ClickIn(Member(Of Control)(screen, "cmdRefresh"))))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
