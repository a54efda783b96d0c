Imports System.Windows.Forms
Imports Xunit

' The UCC registration: frmMenu's item opens FrmRalsaRioRegistration
' for the seeded user after an HO login, through the handler's own role check; its Refresh checks the criteria with
' the screen's own tips. Needs the local database and an X display.
Partial Public Class ClientModificationTests

    ''' <summary>The menu item opens the screen once, as an MDI child with its toolbar; Refresh with no firm shows its tip, Export with no client its message, Escape clears the criteria and Close gives the item back.</summary>
    <Fact>
    Public Sub UccRegistrationOpensFromItsMenuItem()
        Dim menu = InstLoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnulduccregistration", InstAny).GetValue(menu)
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 button.PerformClick()
                                                 Application.DoEvents()
                                             End Sub)
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = "FrmRalsaRioRegistration").ToList()
            Assert.True(opened.Count = 1, String.Join(" | ", shown))
            Assert.True(opened(0).Visible)
            Assert.Empty(shown)
            Assert.False(button.Enabled)
            Dim bar As DevExpress.XtraBars.BarManager = UccField(opened(0), "barMgrUcc")
            Assert.Contains("BtnRefresh", bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Select(Function(i) i.Name))
            ' Refresh with no firm chosen: the screen's own tip, and no query.
            Dim tips As New List(Of String)
            Dim tooltip As DevExpress.Utils.ToolTipController = opened(0).GetType().GetField("moCcmTooltip", InstAny).GetValue(opened(0))
            AddHandler tooltip.BeforeShow, Sub(s, e) tips.Add(e.ToolTip.Trim())
            Assert.Empty(LoginTests.Answering(Sub() UccClick(bar, "BtnRefresh")))
            Assert.Equal({"Please Select Firm Name"}, tips)
            ' Export with no client listed: the screen's own message, and nothing is written.
            Assert.Equal({"No record(s) for export"}, UccPicking(Nothing, Sub() UccClick(bar, "BtnExportcsv")))
            ' Escape asks first; Yes clears the criteria the user gave.
            CType(UccField(opened(0), "ntxtBatchno"), Control).Text = "B0001"
            CType(UccField(opened(0), "chkexportPAN"), DevExpress.XtraEditors.CheckEdit).Checked = True
            Assert.Single(UccPicking(Nothing, Sub() opened(0).GetType().GetMethod("OnKeyDown", InstAny).Invoke(opened(0), {New KeyEventArgs(Keys.Escape)})))
            Assert.Equal("", CType(UccField(opened(0), "ntxtBatchno"), Control).Text)
            Assert.False(CType(UccField(opened(0), "chkexportPAN"), DevExpress.XtraEditors.CheckEdit).Checked)
            ' Close asks first; Yes closes the screen and gives the menu item back.
            Assert.Single(UccPicking(Nothing, Sub() UccClick(bar, "BtnClose")))
            Assert.DoesNotContain(menu.MdiChildren, Function(f) f.GetType().Name = "FrmRalsaRioRegistration" AndAlso Not f.IsDisposed)
            Assert.True(button.Enabled)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub

    ''' <summary>Import: the UCC file the exchange sent back, picked in the screen's file window, goes into the server's
    ''' UCC dump folder and is recorded (P_INS_INFULEARCHDTL, db/137) with the user and the file's name; on a Branch
    ''' login the procedure runs through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub UccRegistrationImportsTheExchangesFile(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu = InstLoggedInMenu(branch)
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnulduccregistration", InstAny).GetValue(menu)
        Dim name = "UCC_RESPONSE_" & Now.Ticks & ".txt"
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "ccm-ucc-" & Guid.NewGuid().ToString("N"))
        Dim picked = IO.Path.Combine(folder, name)
        Dim dumped = IO.Path.Combine(IO.Path.GetTempPath(), "UccDump", name)
        Try
            IO.Directory.CreateDirectory(folder)
            IO.File.WriteAllText(picked, "UCC01|NSE|A" & vbLf)
            LoginTests.Answering(Sub() button.PerformClick())
            Dim f = menu.MdiChildren.Single(Function(x) x.GetType().Name = "FrmRalsaRioRegistration")
            Dim bar As DevExpress.XtraBars.BarManager = UccField(f, "barMgrUcc")
            ' The file window opens in the test's own folder, as a user goes to the folder of the exchange's file.
            CType(f.GetType().GetField("FileDialog", InstAny).GetValue(f), OpenFileDialog).InitialDirectory = folder
            Dim shown = UccPicking(picked, Sub() UccClick(bar, "BtnImport"))
            Assert.Equal({"UCC file transferred"}, shown)
            Assert.Equal("UCC01|NSE|A" & vbLf, IO.File.ReadAllText(dumped))
            Dim g = InstProgram.GetType("WindowsApplication1.generalmodule")
            Dim table = CType(InstProgram.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", InstAny).Invoke(Nothing,
                {"SELECT cloginname FROM zensatro.tblinfulearchdtl WHERE cfilename = 'UCC file name: " & name & "'", g.GetField("gcUserId").GetValue(Nothing),
                 g.GetField("gcUserPass").GetValue(Nothing), g.GetField("gcDataString").GetValue(Nothing)(0), ""}), DataTable)
            Assert.Equal("CCMADMIN", CStr(table.Rows.Cast(Of DataRow).Single()(0)).ToUpper())
        Finally
            For Each x In menu.MdiChildren
                x.Dispose()
            Next
            button.Enabled = True
            IO.Directory.Delete(folder, True)
            If IO.File.Exists(dumped) Then IO.File.Delete(dumped)
            InstProgram.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
            If host IsNot Nothing Then
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                host.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>Runs the action, picking the file in the file window it opens (typed into its name box, then Open,
    ''' clicked after the tick) and answering Yes to each message box (closing one that asks nothing); gives their texts.</summary>
    Private Shared Function UccPicking(file As String, action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not LoginTests.StoppingThumbnails(x)).ToList()
                                   Dim all = UccControls(f).ToList()
                                   Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                   If name IsNot Nothing Then
                                       name.Text = file
                                       Dim open = all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open")
                                       f.BeginInvoke(New MethodInvoker(AddressOf open.PerformClick))
                                       Continue For
                                   End If
                                   shown.Add(CStr(f.GetType().GetField("msgbox_text", InstAny)?.GetValue(f)))
                                   Dim yes = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                   If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    Private Shared Iterator Function UccControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each x In UccControls(child)
                Yield x
            Next
        Next
    End Function

    Private Shared Sub UccClick(bar As DevExpress.XtraBars.BarManager, name As String)
        bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = name).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function UccField(f As Form, name As String) As Object
        Return f.GetType().GetField("_" & name, InstAny)?.GetValue(f)
    End Function
End Class
