Imports System.Windows.Forms
Imports Xunit

' The client brokerage screens as frmMenu opens them for the seeded
' user after the HO login, against the local database (db/start.sh, db/124_client_brokerage.sql). Needs an X display.
Public Class ClientBrokerageTests
    ''' <summary>Logs in, clicks the menu item as the user does (frmMenu's own handler opens the screen) and gives the screen and the messages it showed.</summary>
    Private Shared Function OpenFromMenu(item As String, ByRef shown As List(Of String), Optional user As String = Nothing, Optional password As String = "Ccm12345") As Form
        OtherMastersTests.LogIn(item, user, password)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        shown = LoginTests.Answering(Sub()
                                         menu.Show()
                                         Dim barItem = CType(menu.GetType().GetField("_" & item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                                         barItem.PerformClick()
                                         Application.DoEvents()
                                         screen = menu.MdiChildren.Single()
                                     End Sub)
        Return screen
    End Function

    Private Shared Sub Close(screen As Form)
        Dim menu = screen.MdiParent
        LoginTests.Answering(Sub()
                                 screen.Dispose()
                                 menu.Dispose()
                             End Sub)
    End Sub

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Return CType(screen.GetType().GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), T)
    End Function

    <Theory>
    <InlineData("mnuBrokerageRedem", "FrmBrokerageRedem")>
    <InlineData("mnuBrokerageRedemconf", "FrmBrokRedemConf")>
    <InlineData("mnuBrokFileGen", "FrmBrokFileGen")>
    <InlineData("mnuBrokslabverify", "FrmBrokerageSlabverify")>
    <InlineData("mnuclverifyforbrokmodification", "frmLDBrokSlabClientverify")>
    <InlineData("mnucltransmitbrokmodification", "frmLDBrokSlabClientverify")>
    <InlineData("mnuClientBrokUpdation", "frmClientBrokUpdation")>
    <InlineData("mnuClientFeesMidification", "FrmClientFeesModification")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu(item, shown)
        Try
            Assert.Equal(screen, opened.GetType().Name)
            Assert.True(opened.Visible)
            Assert.DoesNotContain(shown, Function(caption) caption.Contains("Application Error"))
        Finally
            Close(opened)
        End Try
    End Sub

    ''' <summary>Runs the control's own handler of that event (OnValidated, OnValidating, ...) as leaving the box does.</summary>
    Private Shared Sub Raise(box As Control, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {e})
    End Sub

    ''' <summary>
    ''' Brokerage reduction opens with no message; a client's terminal id brings its current slabs; a proposed delivery slab with a remark is saved as
    ''' the client's request and mailed to its branch's area manager; without a remark the screen refuses the save.
    ''' </summary>
    <Fact>
    Public Sub BrokerageReductionSavesAClientsRequest()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokerageRedem", shown)
        Try
            Assert.Empty(shown)
            Dim ucc = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtUccCode")
            Dim deliveryPer = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lePropDelPer")
            Dim remark = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtRemark")
            Dim save = Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "CmdSave")
            LoginTests.Answering(Sub()
                                     ucc.Text = "UCC2401"
                                     Raise(ucc, "OnValidated", EventArgs.Empty)
                                 End Sub)
            Assert.Equal("MEERA KULKARNI", Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtClientName").Text)
            Assert.Equal("DEL025", Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtCurDelCode").Text)
            LoginTests.Answering(Sub()
                                     deliveryPer.EditValue = 0.15D
                                     Raise(deliveryPer, "OnValidating", New System.ComponentModel.CancelEventArgs())
                                 End Sub)
            Assert.Equal("DEL015", Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtPropDelCode").Text)
            Const requests = "select cdeliveryproposedbrokcode, ndeliveryproposedbrok, cremark from tblstockbrokcldetails where ncommonclientnumber = 2401"
            Assert.Equal({screen.Text}, LoginTests.Answering(Sub() save.PerformClick()).Select(Function(caption) caption.Split(":"c)(0)))
            Assert.Equal(0, OtherMastersTests.Rows(requests).Rows.Count)
            remark.Text = "LOYAL CLIENT"
            Dim outbox = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox")
            If IO.Directory.Exists(outbox) Then IO.Directory.Delete(outbox, True)
            LoginTests.Answering(Sub() save.PerformClick())
            Assert.Contains("To: areamanager@localhost", IO.File.ReadAllText(IO.Directory.GetFiles(outbox, "*.eml").Single()))
            Dim saved = OtherMastersTests.Rows(requests)
            Assert.Equal("DEL015", saved.Rows.Cast(Of DataRow)().Single()("cdeliveryproposedbrokcode"))
            Assert.Equal(0.15D, CDec(saved.Rows(0)("ndeliveryproposedbrok")))
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>Brokerage reduction passing lists the requests waiting to be passed; one selected and rejected leaves the list, marked rejected.</summary>
    <Fact>
    Public Sub BrokerageReductionPassingRejectsARequest()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokerageRedemconf", shown)
        Try
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwMain")
            Dim row = grid.LocateByValue("CTERMINALID", "UCC2403")
            Assert.True(row >= 0)
            LoginTests.Answering(Sub()
                                     grid.FocusedRowHandle = row
                                     grid.SelectRow(row)
                                     Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdReject").PerformClick()
                                 End Sub)
            Assert.Equal("Y", OtherMastersTests.Rows("select creject from tblstockbrokcldetails where ncommonclientnumber = 2403").Rows(0)(0))
            Assert.True(grid.LocateByValue("CTERMINALID", "UCC2403") < 0)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Brokerage reduction passing: a click on a request's check box focuses its row, so the cut-off check runs for the
    ''' request ticked, not for the one focused before (UCC2406, ten days old, was auto-rejected though never ticked).
    ''' Ticked, the overdue request is auto-rejected and painted so, the other requests not, though its row keeps the focus.
    ''' </summary>
    <Fact>
    Public Sub PassingChecksTheCutOffOfTheRequestTicked()
        Const request = "update tblstockbrokcldetails set drequestdate = :a, creject = null, cautoreject = null, cbruser = case when cautoreject = 'Y' then ' ' else cbruser end where ncommonclientnumber = :b"
        OtherMastersTests.LogIn()
        OtherMastersTests.Rows(request, Today.AddDays(-10), 2406)
        OtherMastersTests.Rows(request, Today.AddDays(-1), 2403)
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokerageRedemconf", shown)
        Try
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwMain")
            Dim overdue = grid.LocateByValue("CTERMINALID", "UCC2406"), ticked = grid.LocateByValue("CTERMINALID", "UCC2403")
            LoginTests.Answering(Sub()
                                     CddCkycTests.ClickRow(grid, overdue, 0)
                                     CddCkycTests.ClickRow(grid, ticked)
                                 End Sub)
            Assert.Equal("", OtherMastersTests.Rows("select coalesce(cautoreject, '') || coalesce(creject, '') from tblstockbrokcldetails where ncommonclientnumber = 2406").Rows(0)(0))
            Assert.Equal(ticked, grid.FocusedRowHandle)
            Assert.Equal({ticked}, grid.GetSelectedRows())
            Dim unstyled = Painted(grid, ticked)
            LoginTests.Answering(Sub() CddCkycTests.ClickRow(grid, overdue))
            Assert.Equal({"Y", overdue}, {grid.GetRowCellValue(overdue, "CAUTOREJECTED"), grid.FocusedRowHandle})
            Assert.NotEqual(unstyled, Painted(grid, overdue))
            Assert.Equal(unstyled, Painted(grid, ticked))
        Finally
            Close(screen)
            OtherMastersTests.Rows(request, Today.AddDays(-1), 2406)
        End Try
    End Sub

    ''' <summary>The fore colour that the grid's row style gives a row's terminal id cell as the grid formats it to paint it.</summary>
    Private Shared Function Painted(grid As DevExpress.XtraGrid.Views.Grid.GridView, row As Integer) As System.Drawing.Color
        Dim rows = grid.GridControl.Controls.OfType(Of DataGridView)().Single()
        Dim column = rows.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Tag Is grid.Columns("CTERMINALID")).Index
        Dim cell As New DataGridViewCellFormattingEventArgs(column, row, "", GetType(String), New DataGridViewCellStyle())
        GetType(DataGridView).GetMethod("OnCellFormatting", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(rows, {cell})
        Return cell.CellStyle.ForeColor
    End Function

    ''' <summary>
    ''' Brokerage reduction passing by a branch head (the seeded user CBBRHEAD, designation BR): the request selected is
    ''' passed with the branch head's remark typed in its column, mailed on to the branch, and leaves the branch head's list.
    ''' </summary>
    <Fact>
    Public Sub BranchHeadPassesARequest()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokerageRedemconf", shown, "CBBRHEAD", "Brhead24")
        Try
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwMain")
            Dim row = grid.LocateByValue("CTERMINALID", "UCC2406")
            Assert.True(row >= 0)
            grid.SetRowCellValue(row, "CBRREMARK", "REGULAR TRADER")
            Dim passed = OtherMastersTests.Doing(Sub()
                                                     grid.FocusedRowHandle = row
                                                     grid.SelectRow(row)
                                                     Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "CmdPass").PerformClick()
                                                 End Sub)
            Assert.Contains("Brokerare Passed Succefully", passed)
            Dim request = OtherMastersTests.Rows("select cbruser, cbrremark from tblstockbrokcldetails where ncommonclientnumber = 2406").Rows(0)
            Assert.Equal({"CBBRHEAD", "REGULAR TRADER"}, {request(0), request(1)})
            Assert.True(grid.LocateByValue("CTERMINALID", "UCC2406") < 0)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Brokerage file generation lists the requests not yet in a file (the passed one as Passed); Generate writes the passed
    ''' requests' proposed codes into the file the user names and marks them generated.
    ''' </summary>
    <Fact>
    Public Sub BrokerageFileGenerationWritesPassedRequests()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokFileGen", shown)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "brokerage-reduction.csv")
        Try
            IO.File.Delete(file)
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwMain")
            LoginTests.Answering(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "CmdGetData").PerformClick())
            Dim row = grid.LocateByValue("CTERMINALID", "UCC2402")
            Assert.True(row >= 0)
            Assert.Equal("Passed", grid.GetRowCellValue(row, "STATUS"))
            ' The client's next request, still pending, waits for its own file.
            ReportsTests.Execute("insert into tblstockbrokcldetails (drequestdate, ncommonclientnumber, cstatusflag, cjobbingproposedbrokcode) values (current_date, 2402, ' ', 'JOB001')")
            ' The passed request reduces only the jobbing brokerage: one file, saved under the name typed.
            OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdGenerate").PerformClick(), file:=file)
            Assert.Contains("UCC2402,JOB002,BSE,", IO.File.ReadAllText(file))
            Assert.Equal("Y", OtherMastersTests.Rows("select cfilegenerated from tblstockbrokcldetails where ncommonclientnumber = 2402 and cstatusflag = 'Y'").Rows(0)(0))
            Assert.True(IsDBNull(OtherMastersTests.Rows("select cfilegenerated from tblstockbrokcldetails where ncommonclientnumber = 2402 and cstatusflag = ' '").Rows(0)(0)))
        Finally
            ReportsTests.Execute("delete from tblstockbrokcldetails where ncommonclientnumber = 2402 and cstatusflag = ' '")
            IO.File.Delete(file)
            Close(screen)
        End Try
    End Sub

    ''' <summary>Client fees modification shows the client the quick search (F10) hands it: its NSDL and CDSL fee codes.</summary>
    <Fact>
    Public Sub ClientFeesModificationShowsAClientsFees()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuClientFeesMidification", shown)
        Try
            LoginTests.Answering(Sub() CType(screen, WindowsApplication1.FrmClientFeesModification).DisplayRecords("2401"))
            Dim nsdl = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwNSDLFeesDetails")
            Assert.Equal({"NSDLGEN"}, Enumerable.Range(0, nsdl.RowCount).Select(Function(i) CStr(nsdl.GetRowCellValue(i, "CFEESMAINCODE"))).ToList())
            Assert.Equal(1, Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCDSLFeesDetails").RowCount)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' On a Branch login the fees modification's quick search (F10) lists the clients of the user's branches (HO's
    ''' CB2401-CB2403, not CB2406, which has no branch), as the screen reads them, and the one picked is shown.
    ''' </summary>
    <Fact>
    Public Sub ClientFeesQuickSearchListsTheBranchsClientsOnABranchLogin()
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuClientFeesMidification", "FrmClientFeesModification", branch:=True)
                Dim screen = opened.Screen
                LoginTests.Answering(Sub() screen.GetType().GetMethod("OnKeyDown", flags).Invoke(screen, {New KeyEventArgs(Keys.F10)}))
                Dim search = Application.OpenForms.OfType(Of WindowsApplication1.frmQuickSearch)().Single()
                Dim grid = CType(search.GetType().GetProperty("grdClients", flags).GetValue(search), DataGridView)
                CType(search.GetType().GetProperty("ctxtSearch", flags).GetValue(search), Control).Text = "CB24"
                Assert.Equal({"CB2401", "CB2402", "CB2403"}, grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("cclientcode").Value)).ToArray())
                grid.CurrentCell = grid.Rows(0).Cells(0)
                Assert.Empty(LoginTests.Answering(Sub() search.GetType().GetMethod("PickClient", flags).Invoke(search, Nothing)))
                Assert.Equal("CB2401", Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtClientCode").Text)
                Assert.Equal(1, Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCDSLFeesDetails").RowCount)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                For Each search In Application.OpenForms.OfType(Of WindowsApplication1.frmQuickSearch)().ToList() : search.Close() : Next
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Modified brokerage client verification lists the clients whose brokerage master waits for verification, and the
    ''' transmission those verified, for the dates chosen (today), after Refresh.
    ''' </summary>
    <Theory>
    <InlineData("mnuclverifyforbrokmodification", "OWN2401", "OWN2402")>
    <InlineData("mnucltransmitbrokmodification", "OWN2402", "OWN2401")>
    Public Sub ModifiedBrokerageClientsAreListed(item As String, listed As String, notListed As String)
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(item, shown)
        Try
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwBrokVerifyClient")
            LoginTests.Answering(Sub()
                                     Raise(Field(Of DevExpress.XtraEditors.DateEdit)(screen, "ddptodt"), "OnValidated", EventArgs.Empty)
                                     Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                 End Sub)
            Assert.True(grid.LocateByValue("CLDOWNCODE", listed) >= 0)
            Assert.True(grid.LocateByValue("CLDOWNCODE", notListed) < 0)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Modified brokerage client verification (transmission) saves: the client ticked is written to the file, sent by FTP and
    ''' verified (transmitted) by SP_LDCLBROKERAGEVERIFY (SP_LDCLBROKERAGETRANSMIT); it then leaves the list.
    ''' </summary>
    <Theory>
    <InlineData("mnuclverifyforbrokmodification", "OWN2404", "V")>
    <InlineData("mnucltransmitbrokmodification", "OWN2405", "T")>
    Public Sub ModifiedBrokerageClientIsVerifiedAndTransmitted(item As String, client As String, status As String)
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(item, shown)
        Try
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwBrokVerifyClient")
                LoginTests.Answering(Sub()
                                         Raise(Field(Of DevExpress.XtraEditors.DateEdit)(screen, "ddptodt"), "OnValidated", EventArgs.Empty)
                                         Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                     End Sub)
                grid.SetRowCellValue(grid.LocateByValue("CLDOWNCODE", client), "NVERIFY", 1D)
                Dim saved = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Contains("Clientbrokerageverify.csv", ftp.Received)
                Assert.Contains(saved, Function(text) text.Contains("Successfully"))
                Assert.Equal(status, OtherMastersTests.Rows("select cstatus from tblldbrokclmast where cldowncode = '" & client & "'").Rows(0)(0))
                Assert.True(grid.RowCount = 0 OrElse grid.LocateByValue("CLDOWNCODE", client) < 0)
            End Using
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>Modified brokerage client verification: a grid with only Reject ticked is nothing to save; the screen says so and sends nothing.</summary>
    <Fact>
    Public Sub ClientVerificationWithOnlyARejectSavesNothing()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuclverifyforbrokmodification", shown)
        Try
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwBrokVerifyClient")
                LoginTests.Answering(Sub()
                                         Raise(Field(Of DevExpress.XtraEditors.DateEdit)(screen, "ddptodt"), "OnValidated", EventArgs.Empty)
                                         Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                     End Sub)
                grid.SetRowCellValue(grid.LocateByValue("CLDOWNCODE", "OWN2401"), "NREJECT", 1D)
                Assert.Contains("No Records to save", OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick()))
                Assert.Empty(ftp.Received)
                Assert.Equal("I", OtherMastersTests.Rows("select cstatus from tblldbrokclmast where cldowncode = 'OWN2401'").Rows(0)(0))
            End Using
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Brokerage slab verify saves: the code ticked Verify (Reject) goes by file and FTP to SP_BROKERAGEVERIFY, which
    ''' verifies (rejects) it, and it leaves the list.
    ''' </summary>
    <Theory>
    <InlineData("NB2402", "NVERIFY", "V")>
    <InlineData("NB2403", "NREJECT", "R")>
    Public Sub BrokerageSlabVerifyVerifiesOrRejectsACode(code As String, tick As String, status As String)
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokslabverify", shown)
        Try
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim type = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lecytevo")
                Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwVerifyBrokerage")
                LoginTests.Answering(Sub()
                                         type.EditValue = "Normal Brokerage"
                                         Raise(type, "OnValidated", EventArgs.Empty)
                                         Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                     End Sub)
                grid.SetRowCellValue(grid.LocateByValue("CBROKCODE", code), tick, 1D)
                Dim saved = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick())
                Assert.Contains("brokerageverify.csv", ftp.Received)
                Assert.Contains(saved, Function(text) text.Contains("Successfully"))
                Assert.Equal(status, OtherMastersTests.Rows("select cstatus from tblccmbrokmast where cbrokcode = '" & code & "'").Rows(0)(0))
                Assert.True(grid.RowCount = 0 OrElse grid.LocateByValue("CBROKCODE", code) < 0)
            End Using
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Client fees modification saves: after Edit the CDSL fee code is changed; Save writes both depositories' fees to
    ''' their files, sends them by FTP and sp_feesmodification keeps them, read back from the client's fee tables; the
    ''' screen leaves edit mode, so Exit is offered again.
    ''' </summary>
    <Fact>
    Public Sub ClientFeesModificationSavesTheFees()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuClientFeesMidification", shown)
        Try
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                LoginTests.Answering(Sub() CType(screen, WindowsApplication1.FrmClientFeesModification).DisplayRecords("2401"))
                OtherMastersTests.Click(screen, "Edit")
                Dim cdsl = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCDSLFeesDetails")
                cdsl.SetRowCellValue(0, "Fees Code", "CDSLSTAFF")
                Dim saved = OtherMastersTests.Click(screen, "Save")
                Assert.Contains(saved, Function(text) text.Contains("Fees Saved Successfully"))
                Assert.True(OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Exit").Enabled, "still in edit mode")
                Assert.Equal(2, ftp.Received.Count)
                Dim fees = OtherMastersTests.Rows("select cfeesmaincode, dfromdate from tblcdslclfess where ncommonclientnumber = 2401")
                Assert.Equal("CDSLSTAFF", fees.Rows.Cast(Of DataRow)().Single()(0))
                Assert.Equal(New Date(2026, 4, 1), CDate(fees.Rows(0)(1)))
                Assert.Equal("NSDLGEN", OtherMastersTests.Rows("select cfeesmaincode from tblnsdlclfess where ncommonclientnumber = 2401").Rows.Cast(Of DataRow)().Single()(0))
            End Using
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode a CDSL fee period added after the last one (as Enter on it does) takes, as the user moves on in it, the
    ''' day after the last period's end and the open end 31/12/2999; its delete box answered No is cleared and the period stays.
    ''' </summary>
    <Fact>
    Public Sub ClientFeesNewPeriodFollowsTheLastAndStaysOnNo()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuClientFeesMidification", shown)
        Try
            LoginTests.Answering(Sub() CType(screen, WindowsApplication1.FrmClientFeesModification).DisplayRecords("2401"))
            OtherMastersTests.Click(screen, "Edit")
            Dim cdsl = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCDSLFeesDetails")
            cdsl.AddNewRow()
            cdsl.SetRowCellValue(1, "Fees Code", "CDSLSTAFF")
            Assert.Empty(OtherMastersTests.Doing(Sub() OtherMastersTests.OnCell(cdsl, 1, "From Date", Nothing)))
            Assert.Equal({New Date(2027, 4, 1), New Date(2999, 12, 31)}, {CDate(cdsl.GetRowCellValue(1, "From Date")), CDate(cdsl.GetRowCellValue(1, "To Date"))})
            Assert.Equal({"Do you want to delete this fees Record"}, OtherMastersTests.Doing(Sub() OtherMastersTests.Tick(cdsl, 1, "Delete"), DialogResult.No))
            Assert.Equal(2, cdsl.RowCount)
            Assert.Equal(0D, CDec(cdsl.GetRowCellValue(1, "Delete")))
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>On a Branch login the modified brokerage client verification lists the waiting clients through the service's host.</summary>
    <Fact>
    Public Sub ClientVerificationListsThroughTheServiceOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuclverifyforbrokmodification", "frmLDBrokSlabClientverify", branch:=True)
                Dim screen = opened.Screen
                OtherMastersTests.Doing(Sub()
                                            Raise(Field(Of DevExpress.XtraEditors.DateEdit)(screen, "ddptodt"), "OnValidated", EventArgs.Empty)
                                            Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                        End Sub)
                Assert.True(Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwBrokVerifyClient").LocateByValue("CLDOWNCODE", "OWN2401") >= 0)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>On a Branch login the brokerage reduction finds a client of the operator's branch through the service's host.</summary>
    <Fact>
    Public Sub BrokerageReductionFindsAClientOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuBrokerageRedem", "FrmBrokerageRedem", branch:=True)
                Dim ucc = Field(Of DevExpress.XtraEditors.TextEdit)(opened.Screen, "cTxtUccCode")
                Dim shown = OtherMastersTests.Doing(Sub()
                                                        ucc.Text = "UCC2401"
                                                        Raise(ucc, "OnValidated", EventArgs.Empty)
                                                    End Sub)
                Assert.Equal("MEERA KULKARNI", Field(Of DevExpress.XtraEditors.TextEdit)(opened.Screen, "cTxtClientName").Text)
                Assert.DoesNotContain("Client Does not Exist", shown)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>Brokerage slab verify lists the codes of the chosen brokerage type that wait for verification.</summary>
    <Fact>
    Public Sub BrokerageSlabVerifyListsWaitingCodes()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokslabverify", shown)
        Try
            Dim type = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lecytevo")
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwVerifyBrokerage")
            LoginTests.Answering(Sub()
                                     type.EditValue = "Normal Brokerage"
                                     Raise(type, "OnValidated", EventArgs.Empty)
                                     Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                 End Sub)
            Assert.True(grid.LocateByValue("CBROKCODE", "NB2401") >= 0)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Brokerage slab transmit (another program's screen) opens from its menu item; its slab types come from TORVEDOR's
    ''' getBrokerageSlabTransmit, whose SQL names that program's tables, so it shows the program's error and lists none.
    ''' </summary>
    <Fact>
    Public Sub BrokerageSlabTransmitOpensFromItsMenuItem()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokslabtransmit", shown)
        Try
            Assert.Equal("FrmBrokerageSlabTransmit", screen.GetType().Name)
            Assert.True(screen.Visible)
            Assert.Equal(0, CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lecytevo").Properties.DataSource, DataView).Count)
        Finally
            Close(screen)
        End Try
    End Sub
    ''' <summary>
    ''' Brokerage variation (another program's screen) opens from its menu item with only its firm input open, and Exit
    ''' closes it after its question; its lists are TORVEDOR's getBrokerageVariation (the hidden string table) and its
    ''' save another program's web service.
    ''' </summary>
    <Fact>
    Public Sub BrokerageVariationOpensFromItsMenuItem()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuBrokVariation", shown)
        Dim menu = CType(screen.MdiParent, WindowsApplication1.frmMenu)
        Try
            Assert.Equal("frmBrokVariation", screen.GetType().Name)
            Assert.True(screen.Visible, String.Join("|", shown))
            Assert.Empty(shown)
            Assert.False(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leExchange").Enabled)
            ' Exit asks first, then closes the screen.
            Dim asked = OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdexit").PerformClick())
            Assert.Single(asked)
            Assert.False(screen.Visible)
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Client brokerage updation: Browse picks a client, whose L&D firm is chosen and whose grids show its codes per
    ''' exchange, book type and product: the jobbing grid its own code (JOB01 on the NSE normal book) and NIL for the
    ''' firm's other book group, with no error (its products are read too).
    ''' </summary>
    <Fact>
    Public Sub ClientBrokerageUpdationShowsAClientsBrokerage()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuClientBrokUpdation", shown)
        Try
            Dim found = OtherMastersTests.Click(screen, "Browse", pick:="CB2406")
            Assert.True("CB2406" = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtclientcode").Text, String.Join("|", found))
            Assert.DoesNotContain(found, Function(caption) caption.Contains("Application Error"))
            Assert.Equal("1", CStr(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFirm").EditValue))
            Dim jobbing = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwldjobbingbrokerage")
            Dim codes = Enumerable.Range(0, jobbing.RowCount).Select(Function(r) CStr(jobbing.GetRowCellValue(r, "CBOOKTYPE")).Trim() & ":" & CStr(jobbing.GetRowCellValue(r, "CJOBBINGBROKCODE")).Trim()).ToList()
            Assert.Equal({"NORMAL:JOB01", "TRADE FOR TRADE:NIL"}, codes)
            Assert.Equal(2, Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwlddeliverybrokerage").RowCount)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Client brokerage updation saves: after Browse to client 2406 and Edit, the delivery code of the NSE normal book
    ''' (NIL) becomes DEL01; Save sends the five files by FTP and sp_updatebrokdetails keeps the code beside the jobbing
    ''' one; the screen leaves edit mode.
    ''' </summary>
    <Fact>
    Public Sub ClientBrokerageUpdationSavesTheChangedCodes()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuClientBrokUpdation", shown)
        Try
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                OtherMastersTests.Click(screen, "Browse", pick:="CB2406")
                OtherMastersTests.Click(screen, "Edit")
                Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwlddeliverybrokerage").SetRowCellValue(0, "CDELIVERYBROKCODE", "DEL01")
                Dim saved = OtherMastersTests.Click(screen, "Save")
                Assert.Contains("Brokerage Details Updated Successfully", saved)
                Assert.True(OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Exit").Enabled, "still in edit mode")
                Assert.Equal(5, ftp.Received.Count)
                Assert.Equal("DEL01", OtherMastersTests.Rows("select cdeliverybrokcode from tblldcldeliverybrok where ncommonclientnumber = 2406 and cexchcode = 'NSE' and cbooktype = 'NORMAL'").Rows.Cast(Of DataRow)().Single()(0))
                Assert.Equal("JOB01", OtherMastersTests.Rows("select cjobbingbrokcode from tblldcljobbingbrok where ncommonclientnumber = 2406").Rows.Cast(Of DataRow)().Single()(0))
            End Using
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>
    ''' Client brokerage updation checks the dates before it writes the files: after Browse to client 2406 and Edit, the
    ''' jobbing row of the other book (TRADE FOR TRADE) given a valid-upto date short of 31/12/2999, with no open-ended
    ''' row of its own while the NSE normal row has one, is named in the default-date message.
    ''' </summary>
    <Fact>
    Public Sub ClientBrokerageUpdationNamesARowWithoutItsDefaultDate()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuClientBrokUpdation", shown)
        Try
            OtherMastersTests.Click(screen, "Browse", pick:="CB2406")
            OtherMastersTests.Click(screen, "Edit")
            Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwldjobbingbrokerage").SetRowCellValue(1, "DVALIDUPTO", New Date(2030, 3, 31))
            Dim saved = OtherMastersTests.Click(screen, "Save", answer:=DialogResult.No)
            Assert.Contains(saved, Function(caption) caption.StartsWith("Default Date is not set") AndAlso caption.Contains("TRADE FOR TRADE"))
        Finally
            Close(screen)
        End Try
    End Sub

End Class
