Imports System.Windows.Forms
Imports Xunit

' The branch and terminal screens as frmMenu opens them for the seeded user after
' the HO login, against the local database (db/start.sh, db/119_branch_terminal.sql). Needs an X display.
Public Class BranchTerminalTests
    Private Shared Sub LogIn(Optional item As String = Nothing)
        OtherMastersTests.LogIn(item)
    End Sub

    ''' <summary>Clicks the menu item as the user does: frmMenu's own handler opens the screen.</summary>
    Private Shared Function OpenFromMenu(menu As WindowsApplication1.frmMenu, item As String) As Form
        Dim barItem = CType(menu.GetType().GetField("_" & item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
        barItem.PerformClick()
        Application.DoEvents()
        Return menu.MdiChildren.SingleOrDefault()
    End Function

    <Theory>
    <InlineData("mnubractivation", "frmBranchActivation")>
    <InlineData("mnuCIPScoreBranchMaster", "frmcipscorebranchmaster")>
    <InlineData("mnecommbrmaster", "frmCommonBranchmaster")>
    <InlineData("mnuLdBackOfficeTerminal", "FrmLdBackOfficeTerminal")>
    <InlineData("mnubranchctclmaster", "FrmldBranchCtclLimit")>
    <InlineData("mnuldbranchmaster", "frmLDBranchmaster")>
    <InlineData("mnuctclbranchcode", "FrmLdCtclBranch")>
    <InlineData("mnuLdCTCLTerminal", "FrmLDCTCLTerminal")>
    <InlineData("mnuCTCLTermMast", "FrmLDGCTCLTerminalMast")>
    <InlineData("mnuIpMaster", "FrmLdIPMaster")>
    <InlineData("mnuldrelation", "frmLDRelationshipMaster")>
    <InlineData("mnuNeatTerminalRegistration", "FrmNeatTerminalRegistration")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        LogIn(item)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, wasShown As Boolean
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     opened = OpenFromMenu(menu, item)
                                     wasShown = opened IsNot Nothing AndAlso opened.Visible
                                     If opened IsNot Nothing Then opened.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(wasShown, String.Join(" | ", shown))
        Assert.Equal(screen, opened.GetType().Name)
    End Sub

    ''' <summary>The relationship master's list of all records selects the ROWID of db/182's table.</summary>
    <Fact>
    Public Sub RelationshipMasterListsItsRecordsByRowid()
        LogIn("mnuldrelation")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     opened = OpenFromMenu(menu, "mnuldrelation")
                                 End Sub)
        Try
            Assert.DoesNotContain(shown, Function(m) m.Contains("rowid"))
            Assert.IsType(Of DataTable)(CType(opened.Controls.Find("grConAllData", True).Single(), DevExpress.XtraGrid.GridControl).DataSource)
        Finally
            LoginTests.Answering(Sub()
                                     opened.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>Runs the action, answering Yes to the questions the screen asks and OK to its messages; gives their captions.
    ''' The first question that holds cancelFirst is answered Cancel.</summary>
    Private Shared Function AnsweringYes(action As Action, Optional cancelFirst As String = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Modal Then Continue For
                                   shown.Add(f.Text & "::" & Texts(f))
                                   Dim answer = "Yes"
                                   If cancelFirst IsNot Nothing AndAlso Texts(f).Contains(cancelFirst) Then answer = "Cancel" : cancelFirst = Nothing
                                   Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer)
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

    ''' <summary>Clicks the screen's toolbar button of that caption (LD_ToolBar names each button by it).</summary>
    Private Shared Sub Toolbar(screen As Form, name As String)
        ' The screen's own bar manager, or for the framework screens (FrmCore) the one of their menu bar control.
        Dim holder As Object = If(screen.Controls.Find("mnuBarAutomate", True).FirstOrDefault(), screen)
        Dim bar = holder.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Select(Function(f) TryCast(f.GetValue(holder), DevExpress.XtraBars.BarManager)).First(Function(b) b IsNot Nothing AndAlso b.Items.Count > 0)
        bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(b) b.Name = name).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Dim type = screen.GetType()
        While type.GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) Is Nothing
            type = type.BaseType
        End While
        Return CType(type.GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), T)
    End Function

    ''' <summary>The IP and branch group masters: a new code for the ticked firm is saved, listed, and deleted again.</summary>
    <Theory>
    <InlineData("mnuIpMaster", "ctxtIpAddress", "10.0.0.2", "grvwIPMaster")>
    <InlineData("mnuctclbranchcode", "ctxtctclbranch", "BRGROUP2", "grvwCtclBranch")>
    Public Sub CodeForTheTickedFirmIsSavedListedAndDeleted(item As String, box As String, code As String, list As String)
        LogIn()
        SavedListedAndDeleted(item, box, code, list)
    End Sub

    ''' <summary>
    ''' On a Branch login (through the service's host, started as BranchLoginTests starts it) the IP master saves, lists
    ''' and deletes an address, and the CIP score branch master a branch's scores: the service runs the screens' procedures
    ''' with the arguments the client hands it and commits on their "99" and "97".
    ''' </summary>
    <Fact>
    Public Sub IpAddressAndCipScoresAreSavedAndDeletedOnABranchLogin()
        Dim exe = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "005_CCMService", "host", "bin", New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name, "bin", "CCMServiceHost.exe"))
        Dim start As New Diagnostics.ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .WorkingDirectory = IO.Path.GetDirectoryName(exe)}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim loginType = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")
        Dim output = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cmoutput\")
        IO.Directory.CreateDirectory(output)
        GetType(WindowsApplication1.Utility).GetField("XMLDirectory").SetValue(Nothing, output)
        Using host = Diagnostics.Process.Start(start)
            Try
                For i = 1 To 60
                    Try
                        Using probe As New Net.Sockets.TcpClient("127.0.0.1", 8733)
                            Exit For
                        End Using
                    Catch ex As Net.Sockets.SocketException
                        Threading.Thread.Sleep(500)
                    End Try
                Next
                Using login As New WindowsApplication1.frmLogin()
                    Dim ok As Boolean
                    LoginTests.Answering(Sub()
                                             ok = login.OnLoginLoad()
                                             loginType.SetValue(Nothing, 1)
                                             ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                         End Sub)
                    Assert.True(ok)
                End Using
                SavedListedAndDeleted("mnuIpMaster", "ctxtIpAddress", "10.0.0.3", "grvwIPMaster")
                CipScoresSavedModifiedAndDeleted()
            Finally
                loginType.SetValue(Nothing, 0)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>Opens the screen from its menu item, saves the code for the first firm, finds it in the list and deletes it.</summary>
    Private Shared Sub SavedListedAndDeleted(item As String, box As String, code As String, list As String)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        Dim listed As New List(Of String), afterDelete As New List(Of String), waiting As Boolean
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, item)
                                     Toolbar(screen, "Add")
                                     Field(Of Control)(screen, box).Text = code
                                     Dim firms = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwFirmDetails")
                                     firms.SetRowCellValue(0, "SEL", 1)
                                     Toolbar(screen, "Save")
                                     waiting = Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Any(Function(w) w.Visible AndAlso w.Caption = "Loading...")
                                     Dim codes = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, list)
                                     For r = 0 To codes.RowCount - 1
                                         listed.Add(CStr(codes.GetRowCellValue(r, codes.Columns(1))))
                                     Next
                                     ' The new code is shown again from the list, then deleted.
                                     codes.FocusedRowHandle = listed.IndexOf(code)
                                     Application.DoEvents()
                                     Toolbar(screen, "Delete")
                                     For r = 0 To codes.RowCount - 1
                                         afterDelete.Add(CStr(codes.GetRowCellValue(r, codes.Columns(1))))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.Contains(code, listed)
        Assert.False(waiting)
        Assert.DoesNotContain(code, afterDelete)
        Assert.True(shown.Where(Function(m) m.EndsWith("Record Saved Successfully")).Count() = 1, String.Join(vbLf, shown))
        Assert.True(shown.Where(Function(m) m.EndsWith("Record Deleted Successfully")).Count() = 1, String.Join(vbLf, shown))
    End Sub

    ''' <summary>The branch CTCL limit master: the shown limit is modified and saved for its ticked firm, then deleted (and gone
    ''' when the screen is opened again).</summary>
    <Fact>
    Public Sub BranchCtclLimitIsModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim debit As Object = Nothing, left As Integer = -1
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnubranchctclmaster")
                                     Toolbar(screen, "Edit")
                                     Field(Of Control)(screen, "ctxtdebitupto").Text = "250000"
                                     Toolbar(screen, "Save")
                                     Dim limits = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwbranchctcllimit")
                                     debit = limits.GetRowCellValue(0, limits.Columns(3))
                                     Toolbar(screen, "Delete")
                                     screen.Dispose()
                                     menu.Dispose()
                                     menu = New WindowsApplication1.frmMenu()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, "mnubranchctclmaster")
                                     left = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwbranchctcllimit").RowCount
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Updated Successfully")), String.Join(vbLf, shown))
        Assert.Equal(250000D, CDec(debit))
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Deleted Successfully")), String.Join(vbLf, shown))
        Assert.Equal(0, left)
    End Sub

    ''' <summary>The IP master's own message when the address is left empty.</summary>
    <Fact>
    Public Sub EmptyIpAddressIsRefused()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuIpMaster")
                                     Toolbar(screen, "Add")
                                     Toolbar(screen, "Save")
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.Contains("ZENSATRO - Ld Ctcl IP Master::IP Address can not be left balnk", shown)
    End Sub

    ''' <summary>The CIP score branch master saves the scores that move a branch's clients, adds a score to them and lists them, then
    ''' deletes them.</summary>
    <Fact>
    Public Sub CipScoresOfABranchAreSavedModifiedAndDeleted()
        LogIn("mnuCIPScoreBranchMaster")
        CipScoresSavedModifiedAndDeleted()
    End Sub

    ''' <summary>A save answered Cancel keeps the add going, and the next save adds the scores (not an abandoned
    ''' action, which the procedure refuses).</summary>
    <Fact>
    Public Sub CipScoresAreSavedAfterASaveAnsweredCancel()
        LogIn("mnuCIPScoreBranchMaster")
        Dim shown = AnsweringYes(Sub()
                                     Dim menu As New WindowsApplication1.frmMenu()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuCIPScoreBranchMaster")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leage").EditValue = "N"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lebranchtype").EditValue = "HO"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leDestBranchType").EditValue = "HO"
                                     Toolbar(screen, "Save")
                                     Toolbar(screen, "Save")
                                     Toolbar(screen, "Delete")
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub, cancelFirst:="Do You Want To Save")
        Assert.True(shown.Any(Function(m) m.EndsWith("::Record Saved Successfully")), String.Join(vbLf, shown))
    End Sub

    Private Shared Sub CipScoresSavedModifiedAndDeleted()
        Dim listed As New List(Of String), afterDelete As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     Dim menu As New WindowsApplication1.frmMenu()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuCIPScoreBranchMaster")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leage").EditValue = "N"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lebranchtype").EditValue = "HO"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leDestBranchType").EditValue = "HO"
                                     Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkscore3").Checked = True
                                     Toolbar(screen, "Save")
                                     Toolbar(screen, "Edit")
                                     Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkscore4").Checked = True
                                     Toolbar(screen, "Save")
                                     Dim rows = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "GrVwMain")
                                     For r = 0 To rows.RowCount - 1
                                         listed.Add(rows.GetRowCellValue(r, "CBRANCHCODE") & "/" & rows.GetRowCellValue(r, "CSCORE3") & rows.GetRowCellValue(r, "CSCORE4"))
                                     Next
                                     Toolbar(screen, "Delete")
                                     For r = 0 To rows.RowCount - 1
                                         afterDelete.Add(CStr(rows.GetRowCellValue(r, "CBRANCHCODE")))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("::Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.True(shown.Any(Function(m) m.EndsWith("::Record Updated Successfully")), String.Join(vbLf, shown))
        Assert.Contains("HO/YY", listed)
        Assert.Contains("Master Details Deleted Successfully", String.Join(vbLf, shown))
        Assert.DoesNotContain("HO", afterDelete)
    End Sub

    ''' <summary>The back office terminal master checks a new terminal's code on leaving its box (its duplicate check runs without
    ''' an error), saves the terminal's codes for the chosen firm and lists it, changes its
    ''' include/exclude code, and deletes it from all firms.</summary>
    <Fact>
    Public Sub BackOfficeTerminalIsSavedListedModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim terminals As New List(Of String), modified As String = "", afterDelete As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuLdBackOfficeTerminal")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "CmbFirmNumber").EditValue = "1"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leexchangeCode").EditValue = "NSE"
                                     Field(Of Control)(screen, "cTxtTerminalNo").Text = "T0002"
                                     ' Leaving the terminal box checks it against the firms' terminals of the exchange.
                                     Field(Of DevExpress.XtraEditors.BaseEdit)(screen, "cTxtTerminalNo").DoValidate()
                                     Field(Of Control)(screen, "cTxtIncludeExcludeCode").Text = "INC01"
                                     Field(Of Control)(screen, "cTxtJobbingClient").Text = "C0001"
                                     Field(Of Control)(screen, "cTxtDeliveryCode").Text = "D0001"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeProductCategory").EditValue = 1D
                                     Field(Of Control)(screen, "cTxtdelCharInCode").Text = "X"
                                     Toolbar(screen, "Save")
                                     Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwTerminalParam")
                                     For r = 0 To grid.RowCount - 1
                                         terminals.Add(CStr(grid.GetRowCellValue(r, "Terminal Code")))
                                     Next
                                     Toolbar(screen, "Edit")
                                     Field(Of Control)(screen, "cTxtIncludeExcludeCode").Text = "INC02"
                                     Toolbar(screen, "Save")
                                     For r = 0 To grid.RowCount - 1
                                         If CStr(grid.GetRowCellValue(r, "Terminal Code")) = "T0002" Then modified = CStr(grid.GetRowCellValue(r, "Code"))
                                     Next
                                     Toolbar(screen, "Delete")
                                     For r = 0 To grid.RowCount - 1
                                         afterDelete.Add(CStr(grid.GetRowCellValue(r, "Terminal Code")))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.DoesNotContain(shown, Function(m) m.Contains("ORA-"))
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Contains("T0002", terminals)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Updated Successfully")), String.Join(vbLf, shown))
        Assert.Equal("INC02", modified.Trim())
        Assert.DoesNotContain("T0002", afterDelete)
    End Sub

    ''' <summary>The CTCL terminal master activates a new CTCL id for the chosen firm, with its terminal, approved person and allotment details,
    ''' and lists it when opened again; the shown id's contact person is changed for the ticked firm, and the id deleted from all firms.</summary>
    <Fact>
    Public Sub CtclTerminalIsActivatedListedModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim ids As New List(Of String), shownId As String = "", modified As String = "", afterDelete As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuLdCTCLTerminal")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "CmbFirmNumber").EditValue = "1"
                                     For Each box In {"cTxtLeasedLineID", "cTxtUserID", "cTxtAddress1", "cTxtAddress2", "cTxtAddress3", "cTxtContactPerson",
                                                      "cTxtAPSName", "cTxtAPSFatherName", "cTxtAPSResidential", "cTxtAPSAdderess1", "cTxtAPSAddress2",
                                                      "cTxtAPDPermanentAdd1", "cTxtPermanentAdd2", "cTxtAPDPermanentAdd3"}
                                         Field(Of Control)(screen, box).Text = box.Substring(4).ToUpperInvariant()
                                     Next
                                     For Each city In {"cTxtAPSCity", "cTxtAPDPermCity"}
                                         Field(Of Control)(screen, city).Text = "MUMBAI"
                                     Next
                                     For Each pin In {"cTxtPinCode", "cTxtAPDPincode", "cTxtAPDPermntPincode"}
                                         Field(Of Control)(screen, pin).Text = "400001"
                                     Next
                                     Field(Of Control)(screen, "cTxtTelephone").Text = "02212345678"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeCity").EditValue = "MUMBAI"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeCTCLState").EditValue = "MAHARASHTRA"
                                     Field(Of DevExpress.XtraEditors.DateEdit)(screen, "DtAPSDOF").DateTime = New Date(1980, 3, 5)
                                     Field(Of Control)(screen, "cTxtODCtclNo").Text = "100000000000002"
                                     Field(Of DevExpress.XtraEditors.DateEdit)(screen, "DtODAlloted").DateTime = New Date(2024, 4, 1)
                                     Toolbar(screen, "Save")
                                     screen.Dispose()
                                     menu.Dispose()
                                     menu = New WindowsApplication1.frmMenu()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, "mnuLdCTCLTerminal")
                                     Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCTCLTerminal")
                                     For r = 0 To grid.RowCount - 1
                                         ids.Add(CStr(grid.GetRowCellValue(r, "CTCL ID No")))
                                     Next
                                     shownId = Field(Of Control)(screen, "cTxtODCtclNo").Text.Trim()
                                     Toolbar(screen, "Edit")
                                     ' The city list loads when its box is first made, after the record is shown, so the user picks the city again.
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeCity").EditValue = "MUMBAI"
                                     Field(Of Control)(screen, "cTxtContactPerson").Text = "NEW CONTACT"
                                     Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwFirm").SetRowCellValue(0, "Select", 1)
                                     Toolbar(screen, "Save")
                                     ' The saved record is shown again as the database holds it.
                                     modified = Field(Of Control)(screen, "cTxtContactPerson").Text
                                     Toolbar(screen, "Delete")
                                     screen.Dispose()
                                     menu.Dispose()
                                     menu = New WindowsApplication1.frmMenu()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, "mnuLdCTCLTerminal")
                                     grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCTCLTerminal")
                                     For r = 0 To grid.RowCount - 1
                                         afterDelete.Add(CStr(grid.GetRowCellValue(r, "CTCL ID No")))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Contains("100000000000002", ids)
        Assert.Equal("NEW CONTACT", modified.Trim())
        Assert.Contains("Record Deleted Successfully", String.Join(vbLf, shown))
        Assert.DoesNotContain(shownId, afterDelete)
        Assert.Equal(ids.Count - 1, afterDelete.Count)
    End Sub

    ''' <summary>The CTCL terminal master's permanent pincode, shown at the foot of its page, takes six typed digits: the screen
    ''' turns to Other Details at each one, and its check, which refuses a shorter pincode, keeps the box and its page until
    ''' the sixth; then Other Details shows, its relationship focused.</summary>
    <Fact>
    Public Sub PermanentPincodeTakesSixTypedDigitsBeforeOtherDetails()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim any = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim shownOnPage = False, pages As New List(Of String), pin = "", focusedLast = ""
        AnsweringYes(Sub()
                         menu.Show()
                         Dim screen = OpenFromMenu(menu, "mnuLdCTCLTerminal")
                         Toolbar(screen, "Add")
                         Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "CmbFirmNumber").EditValue = "1"
                         Dim tabs = Field(Of DevExpress.XtraTab.XtraTabControl)(screen, "XtraTabControl1")
                         Dim strip = tabs.Controls.OfType(Of TabControl)().Single()
                         Dim header = strip.GetTabRect(1)
                         ' Two clicks on its header: the first leaves the firm box, whose check puts the focus on the market segment.
                         For Each time In {1, 2}
                             OtherMastersTests.ClickIn(strip, header.X + 5, header.Y + 5)
                             Application.DoEvents()
                         Next
                         Dim box = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "cTxtAPDPermntPincode").MaskBox
                         shownOnPage = tabs.SelectedTabPage.ClientRectangle.Contains(tabs.SelectedTabPage.RectangleToClient(box.RectangleToScreen(box.ClientRectangle)))
                         OtherMastersTests.ClickIn(box)
                         Dim focused As Func(Of Control, Control) = Function(c) If(c.Focused, c, c.Controls.Cast(Of Control)().Select(Function(x) focused(x)).FirstOrDefault(Function(x) x IsNot Nothing))
                         For Each digit In "400001"
                             Dim target = focused(screen)
                             GetType(Control).GetMethod("WndProc", any).Invoke(target, {Message.Create(target.Handle, &H102, New IntPtr(AscW(digit)), IntPtr.Zero)})
                             Application.DoEvents()
                             pages.Add(tabs.SelectedTabPage.Name)
                         Next
                         pin = box.Text
                         focusedLast = focused(screen)?.Parent?.Name
                         screen.Dispose()
                         menu.Hide()
                     End Sub)
        Assert.True(shownOnPage)
        Assert.Equal("400001", pin)
        Assert.Equal({"XtraTabPage2", "XtraTabPage2", "XtraTabPage2", "XtraTabPage2", "XtraTabPage2", "XtraTabPage3"}, pages)
        Assert.Equal("CboODRelationship", focusedLast)
    End Sub

    ''' <summary>The L&amp;D branch master creates a branch for the ticked firm and lists it among the branches, renames it, and deletes it.</summary>
    <Fact>
    Public Sub BranchIsCreatedModifiedAndDeletedForTheTickedFirm()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim branches As New List(Of String), modified As String = "", afterDelete As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuldbranchmaster")
                                     Toolbar(screen, "Add")
                                     Field(Of Control)(screen, "ctxtbranchcode").Text = "FORT"
                                     Field(Of Control)(screen, "ctxtbranchname").Text = "FORT BRANCH"
                                     Field(Of Control)(screen, "ctxtbranchaddress1").Text = "1 MAIN ROAD"
                                     Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwldfirmname").SetRowCellValue(0, "SEL", 1)
                                     Toolbar(screen, "Save")
                                     Dim list = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwldbranchdetails")
                                     For r = 0 To list.RowCount - 1
                                         branches.Add(CStr(list.GetRowCellValue(r, "BRANCHCODE")))
                                     Next
                                     Toolbar(screen, "Edit")
                                     Field(Of Control)(screen, "ctxtbranchname").Text = "FORT BRANCH 2"
                                     Toolbar(screen, "Save")
                                     For r = 0 To list.RowCount - 1
                                         If CStr(list.GetRowCellValue(r, "BRANCHCODE")) = "FORT" Then modified = CStr(list.GetRowCellValue(r, "BRANCHNAME"))
                                     Next
                                     Toolbar(screen, "Delete")
                                     For r = 0 To list.RowCount - 1
                                         afterDelete.Add(CStr(list.GetRowCellValue(r, "BRANCHCODE")))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Contains("FORT", branches)
        Assert.Equal("FORT BRANCH 2", modified.Trim())
        Assert.DoesNotContain("FORT", afterDelete)
    End Sub

    ''' <summary>The CTCL terminal master saves a terminal with its replacing client code and product for the chosen firm and lists it,
    ''' changes its replacing code, and deletes it.</summary>
    <Fact>
    Public Sub CtclTerminalCodeIsSavedListedModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim terminals As New List(Of String), modified As String = "", afterDelete As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuCTCLTermMast")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "CmboFirmNumber").EditValue = "1"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leexchange").EditValue = "NSE"
                                     Field(Of Control)(screen, "cTxtTerminal").Text = "GT01"
                                     Field(Of Control)(screen, "cTxtClientCodeBegning").Text = "A"
                                     Field(Of Control)(screen, "cTXtReplaceClientCode").Text = "C0001"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "LeProductProduction").EditValue = 1D
                                     Field(Of Control)(screen, "cTxtCTCLTerminalID").Text = "CTID0001"
                                     Toolbar(screen, "Save")
                                     Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCTCLTerminal")
                                     For r = 0 To grid.RowCount - 1
                                         terminals.Add(CStr(grid.GetRowCellValue(r, "Teminal")))
                                     Next
                                     Toolbar(screen, "Edit")
                                     Field(Of Control)(screen, "cTXtReplaceClientCode").Text = "C0002"
                                     Toolbar(screen, "Save")
                                     For r = 0 To grid.RowCount - 1
                                         If CStr(grid.GetRowCellValue(r, "Teminal")) = "GT01" Then modified = CStr(grid.GetRowCellValue(r, "Replace Code"))
                                     Next
                                     Toolbar(screen, "Delete")
                                     For r = 0 To grid.RowCount - 1
                                         afterDelete.Add(CStr(grid.GetRowCellValue(r, "Teminal")))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Contains("GT01", terminals)
        Assert.Equal("C0002", modified.Trim())
        Assert.DoesNotContain("GT01", afterDelete)
    End Sub

    ''' <summary>The common branch and back office terminal masters' Excel puts their list into the program's spreadsheet window.</summary>
    <Theory>
    <InlineData("mnecommbrmaster", "HO")>
    <InlineData("mnuLdBackOfficeTerminal", "T0001")>
    Public Sub ListIsShownInTheSpreadsheet(item As String, code As String)
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim cells As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' A message the export shows on the way (the letterhead's logo file) is closed as a user closes it.
                               For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.GetType().Name <> "FrmSpreadSheet").ToList()
                                   m.Close()
                               Next
                               Dim sheet = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "FrmSpreadSheet" AndAlso f.Visible)
                               If sheet Is Nothing Then Return
                               Dim cellsOf = CType(sheet.GetType().GetProperty("SpreadsheetCtrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(sheet), DevExpress.XtraSpreadsheet.SpreadsheetControl).ActiveWorksheet
                               For r = 1 To 20
                                   For Each c In "ABCDEFGH"
                                       If cellsOf.Cells(c & r).Value IsNot Nothing Then cells.Add(CStr(cellsOf.Cells(c & r).Value).Trim())
                                   Next
                               Next
                               sheet.Close()
                           End Sub
        t.Start()
        Try
            menu.Show()
            Dim screen = OpenFromMenu(menu, item)
            Toolbar(screen, "Excel")
            screen.Dispose()
            menu.Hide()
        Finally
            t.Stop()
        End Try
        Assert.Contains(code, cells)
    End Sub

    ''' <summary>The IP and branch group masters' Excel button writes the list to the output folder; the file read back holds its codes.</summary>
    <Theory>
    <InlineData("mnuIpMaster", "10.0.0.1")>
    <InlineData("mnuctclbranchcode", "HOGROUP")>
    Public Sub ListIsExportedToExcel(item As String, code As String)
        LogIn()
        Dim folder = CStr(GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcLocalOutPutFolder").GetValue(Nothing))
        IO.Directory.CreateDirectory(folder.Replace("\", "/"))
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, item)
                                     Toolbar(screen, "Excel")
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Dim message = shown.Single(Function(m) m.Contains("File Exported Successfully To : "))
        Dim file = message.Substring(message.IndexOf(" : ") + 3).Replace("\", "/")
        Dim text As New Text.StringBuilder
        Using zip = IO.Compression.ZipFile.OpenRead(file)
            For Each part In zip.Entries
                Using reader As New IO.StreamReader(part.Open())
                    text.Append(reader.ReadToEnd())
                End Using
            Next
        End Using
        Assert.Contains(code, text.ToString())
    End Sub

    ''' <summary>The NEAT terminal master registers a machine for the chosen firm and lists it, changes its terminal user id, and
    ''' deletes it (gone when the screen is opened again).</summary>
    <Fact>
    Public Sub NeatTerminalIsRegisteredModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim machines As New List(Of String), modified As String = "", afterDelete As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnuNeatTerminalRegistration")
                                     Toolbar(screen, "Add")
                                     Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1"
                                     Field(Of Control)(screen, "cTxtNeatTerminalMachine").Text = "NEATPC01"
                                     Field(Of Control)(screen, "CmbSegment").Text = "Cash"
                                     Field(Of Control)(screen, "cTxtTerminalID").Text = "NEAT0001"
                                     Toolbar(screen, "Save")
                                     Dim all = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVWAllData")
                                     For r = 0 To all.RowCount - 1
                                         machines.Add(CStr(all.GetRowCellValue(r, all.Columns(0))))
                                     Next
                                     Toolbar(screen, "Edit")
                                     Field(Of Control)(screen, "cTxtTerminalID").Text = "NEAT0002"
                                     Toolbar(screen, "Save")
                                     For r = 0 To all.RowCount - 1
                                         If CStr(all.GetRowCellValue(r, "NeatTerminalMachine")) = "NEATPC01" Then modified = CStr(all.GetRowCellValue(r, "UserID"))
                                     Next
                                     Toolbar(screen, "Delete")
                                     screen.Dispose()
                                     menu.Dispose()
                                     menu = New WindowsApplication1.frmMenu()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, "mnuNeatTerminalRegistration")
                                     all = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVWAllData")
                                     For r = 0 To all.RowCount - 1
                                         afterDelete.Add(CStr(all.GetRowCellValue(r, all.Columns(0))))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Contains("NEATPC01", machines)
        Assert.Equal("NEAT0002", modified.Trim())
        Assert.True(shown.Any(Function(m) m.EndsWith("Record Deleted Successfully")), String.Join(vbLf, shown))
        Assert.DoesNotContain("NEATPC01", afterDelete)
    End Sub

    ''' <summary>The IP, common branch, back office terminal and branch group masters' Browse lists the records and shows the one picked.</summary>
    <Theory>
    <InlineData("mnuIpMaster", "ctxtIpAddress", "10.0.0.1")>
    <InlineData("mnecommbrmaster", "ctxtBranchCode", "HO")>
    <InlineData("mnuLdBackOfficeTerminal", "cTxtTerminalNo", "T0001")>
    <InlineData("mnuctclbranchcode", "ctxtctclbranch", "HOGROUP")>
    Public Sub BrowsedRecordIsShown(item As String, box As String, expected As String)
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shownAddress As String = Nothing
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim browse = Application.OpenForms.OfType(Of WindowsApplication1.FrmCommonBrowse)().FirstOrDefault()
                               If browse Is Nothing OrElse Not browse.Visible Then Return
                               ' The user presses Enter on the first record listed.
                               Dim grid = CType(browse.Controls.Find("grconBrowse", True).Single(), DevExpress.XtraGrid.GridControl)
                               CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = 0
                               Dim rows = grid.Controls.OfType(Of DataGridView)().Single()
                               GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(rows, {New KeyEventArgs(Keys.Enter)})
                           End Sub
        t.Start()
        Try
            menu.Show()
            Dim screen = OpenFromMenu(menu, item)
            Field(Of Control)(screen, box).Text = ""
            Toolbar(screen, "Browse")
            shownAddress = Field(Of Control)(screen, box).Text
            screen.Dispose()
            menu.Hide()
        Finally
            t.Stop()
        End Try
        Assert.Equal(expected, shownAddress.Trim())
    End Sub

    ''' <summary>Runs the control's own handler of that event (OnKeyDown, OnValidating, ...) as the user's key or leaving the box does.</summary>
    Private Shared Sub Raise(box As Control, handler As String, e As EventArgs)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {e})
    End Sub

    ''' <summary>
    ''' Branch activation: the user's branch and brokerage code ticked for its firm go to Sp_BranchActivation in the files
    ''' the screen sends by FTP into the database's import folder, and are shown ticked when the user is loaded again.
    ''' </summary>
    <Fact>
    Public Sub BranchActivationSavesTheTickedBranchesThroughItsFiles()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            LogIn()
            Dim menu As New WindowsApplication1.frmMenu()
            Dim branches As New List(Of String), brokerages As New List(Of String), firms As New List(Of String)
            Dim shown = AnsweringYes(Sub()
                                         menu.Show()
                                         Dim screen = OpenFromMenu(menu, "mnubractivation")
                                         For pass = 1 To 2
                                             Dim user = Field(Of Control)(screen, "ctxtOperatorname")
                                             user.Text = "BRANCHUSER"
                                             Raise(user, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                             Raise(user, "OnValidating", New System.ComponentModel.CancelEventArgs())
                                             Dim branch = Field(Of Control)(screen, "ctxtBranchCode")
                                             branch.Text = "HO"
                                             Raise(branch, "OnValidating", New System.ComponentModel.CancelEventArgs())
                                             ' The firm grid shows its firms' numbers, and the user ticks the first.
                                             Dim firmGrid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwFirmDetail")
                                             firms.Add(CStr(firmGrid.GetRowCellValue(0, firmGrid.Columns("cfirmnumber"))))
                                             firmGrid.SetRowCellValue(0, firmGrid.Columns("nsel"), 1)
                                             Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdRefresh").PerformClick()
                                             Dim branchGrid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwBranchActivation")
                                             Dim brokGrid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwuserbrokerage")
                                             If pass = 1 Then
                                                 ' The user permits all branches and ticks the jobbing code; the delivery code stays unticked.
                                                 Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkselectallBranch").Checked = True
                                                 For r = 0 To brokGrid.RowCount - 1
                                                     If CStr(brokGrid.GetRowCellValue(r, "CBROKCODE")) = "JOB01" Then brokGrid.SetRowCellValue(r, "CALLOWBROK", 1)
                                                 Next
                                                 Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdSave").PerformClick()
                                             Else
                                                 For r = 0 To branchGrid.RowCount - 1
                                                     branches.Add(branchGrid.GetRowCellValue(r, "CBRANCHCODE") & "/" & branchGrid.GetRowCellValue(r, "CALLOWDPLOGIN"))
                                                 Next
                                                 For r = 0 To brokGrid.RowCount - 1
                                                     brokerages.Add(brokGrid.GetRowCellValue(r, "CBROKCODE") & "/" & CInt(brokGrid.GetRowCellValue(r, "CALLOWBROK")))
                                                 Next
                                             End If
                                         Next
                                         screen.Dispose()
                                         menu.Hide()
                                     End Sub)
            Assert.True(shown.Any(Function(m) m.EndsWith("::Branch Activation Saved Successfully")), String.Join(vbLf, shown))
            Assert.Equal({"1", "1"}, firms)
            Assert.Equal(3, ftp.Received.Count)
            Assert.Contains("HO/Y", branches)
            Assert.Contains("JOB01/1", brokerages)
            Assert.Contains("DEL01/0", brokerages)
        End Using
    End Sub

    ''' <summary>
    ''' The common branch master saves a new common branch with its LD firm and branch and its CDSL and NSDL DP ids and branches, lists
    ''' it with its firm's name, moves it to another LD branch, and deletes it again.
    ''' </summary>
    <Fact>
    Public Sub CommonBranchIsSavedListedModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim saved As String = "", modified As String = "", left As New List(Of String)
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     Dim screen = OpenFromMenu(menu, "mnecommbrmaster")
                                     Toolbar(screen, "Add")
                                     Field(Of Control)(screen, "ctxtBranchCode").Text = "FORTC"
                                     Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leLDFirmName").EditValue = "1"
                                     Field(Of Control)(screen, "ctxtLDBranch").Text = "HO"
                                     Dim nsdl = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leNSDLDPID")
                                     nsdl.EditValue = 1D
                                     Raise(nsdl, "OnValidating", New System.ComponentModel.CancelEventArgs())
                                     Field(Of Control)(screen, "ctxtNSDLBranch").Text = "NSDLHO"
                                     Dim cdsl = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leCDSLDPID")
                                     cdsl.EditValue = 1D
                                     Raise(cdsl, "OnValidating", New System.ComponentModel.CancelEventArgs())
                                     Field(Of Control)(screen, "ctxtCDSLBranch").Text = "CDSLHO"
                                     Toolbar(screen, "Save")
                                     Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCommonBranch")
                                     For r = 0 To grid.RowCount - 1
                                         If CStr(grid.GetRowCellValue(r, "CCOMMONBRANCHCODE")) = "FORTC" Then
                                             ' What the list shows in its columns after the code's.
                                             saved = String.Join("/", grid.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Skip(1).Select(Function(c) CStr(grid.GetRowCellValue(r, c)).Trim()))
                                         End If
                                     Next
                                     Toolbar(screen, "Edit")
                                     Field(Of Control)(screen, "ctxtLDBranch").Text = "MUM"
                                     Toolbar(screen, "Save")
                                     For r = 0 To grid.RowCount - 1
                                         If CStr(grid.GetRowCellValue(r, "CCOMMONBRANCHCODE")) = "FORTC" Then modified = CStr(grid.GetRowCellValue(r, "CLDBRANCHCODE"))
                                     Next
                                     Toolbar(screen, "Delete")
                                     For r = 0 To grid.RowCount - 1
                                         left.Add(CStr(grid.GetRowCellValue(r, "CCOMMONBRANCHCODE")))
                                     Next
                                     screen.Dispose()
                                     menu.Hide()
                                 End Sub)
        Assert.True(shown.Any(Function(m) m.EndsWith("::Record Saved Successfully")), String.Join(vbLf, shown))
        Assert.Contains("Master Details Deleted Successfully", String.Join(vbLf, shown))
        Assert.EndsWith("/HO/12000000/CDSLHO/IN300001/NSDLHO", saved)
        Assert.True(shown.Any(Function(m) m.EndsWith("::Record Updated Successfully")), String.Join(vbLf, shown))
        Assert.Equal("MUM", modified.Trim())
        Assert.DoesNotContain("FORTC", left)
    End Sub

    ''' <summary>The text of a message box (Mono's message window holds it in msgbox_text).</summary>
    Private Shared Function Texts(c As Control) As String
        Dim fi = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(c)))
    End Function
End Class
