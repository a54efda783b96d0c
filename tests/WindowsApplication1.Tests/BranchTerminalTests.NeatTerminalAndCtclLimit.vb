Imports System.Windows.Forms
Imports Xunit

' The NEAT terminal master's delete and refused save, and the branch CTCL limit master's grid and Find.
Partial Public Class BranchTerminalTests
    ''' <summary>Delete drops the machine from the screen's list at once, and a save the procedure refuses (a machine the
    ''' firm already holds) keeps what the user typed.</summary>
    <Fact>
    Public Sub NeatTerminalDeleteRefreshesTheListAndARefusedSaveKeepsTheEntries()
        LogIn()
        OtherMastersTests.Rows("insert into zensatro.tblneatterminal values (:p0, :p1, :p2, :p3)", "NEATPC09", "1", "Cash", "NEAT0009")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim listed As New List(Of String), kept As String = ""
        Try
            Dim shown = AnsweringYes(Sub()
                                         menu.Show()
                                         Dim screen = OpenFromMenu(menu, "mnuNeatTerminalRegistration")
                                         Dim all = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVWAllData")
                                         For r = 0 To all.RowCount - 1
                                             If CStr(all.GetRowCellValue(r, "NeatTerminalMachine")) = "NEATPC09" Then all.FocusedRowHandle = r
                                         Next
                                         Toolbar(screen, "Delete")
                                         For r = 0 To all.RowCount - 1
                                             listed.Add(CStr(all.GetRowCellValue(r, "NeatTerminalMachine")))
                                         Next
                                         For i = 1 To 2
                                             Toolbar(screen, "Add")
                                             Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1"
                                             Field(Of Control)(screen, "cTxtNeatTerminalMachine").Text = "NEATPC10"
                                             Field(Of Control)(screen, "CmbSegment").Text = "Cash"
                                             Field(Of Control)(screen, "cTxtTerminalID").Text = "NEAT001" & (i - 1)
                                             Toolbar(screen, "Save")
                                         Next
                                         kept = Field(Of Control)(screen, "cTxtTerminalID").Text
                                         screen.Dispose()
                                         menu.Hide()
                                     End Sub)
            Assert.True(shown.Any(Function(m) m.EndsWith("Record Deleted Successfully")), String.Join(vbLf, shown))
            Assert.DoesNotContain("NEATPC09", listed)
            Assert.True(shown.Any(Function(m) m.Contains("already registered")), String.Join(vbLf, shown))
            ' Still the typed id, not the stored machine's NEAT0010 shown again.
            Assert.Equal("NEAT0011", kept)
        Finally
            OtherMastersTests.Rows("delete from zensatro.tblneatterminal where ccomputer in (:p0, :p1)", "NEATPC09", "NEATPC10")
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>The limit grid's Firm Number column holds the firm (its query gives branch, product, firm), the branch
    ''' column is the hidden one, and Find closed without a row leaves the screen as it was, with no error.</summary>
    <Fact>
    Public Sub BranchCtclLimitGridNamesItsColumnsAndAnEmptyFindChangesNothing()
        LogIn()
        OtherMastersTests.Rows("insert into ldbo.tblbranchclientlimit values (:p0, :p1, 7, 1000, 500, 1000, 500)", "1", "BRG3")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim firm As String = "", hidden As New List(Of String), branchBefore As String = "", branchAfter As String = ""
        Try
            Dim shown = AnsweringYes(Sub()
                                         menu.Show()
                                         Dim screen = OpenFromMenu(menu, "mnubranchctclmaster")
                                         Dim limits = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwbranchctcllimit")
                                         Dim columns = limits.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().ToList()
                                         firm = CStr(limits.GetRowCellValue(0, columns.Single(Function(c) c.Caption = "Firm Number")))
                                         hidden = columns.Where(Function(c) Not c.Visible).Select(Function(c) c.Caption).ToList()
                                         branchBefore = Field(Of Control)(screen, "lebranchcode").Text
                                         Toolbar(screen, "Find")
                                         branchAfter = Field(Of Control)(screen, "lebranchcode").Text
                                         screen.Dispose()
                                         menu.Hide()
                                     End Sub)
            Assert.Equal("1", firm.Trim())
            Assert.Equal({"Branch Code"}, hidden)
            ' The Find window is the only window shown: no error follows it.
            Assert.True(shown.Count = 1 AndAlso shown(0).StartsWith("Find"), String.Join(vbLf, shown))
            Assert.Equal(branchBefore, branchAfter)
        Finally
            OtherMastersTests.Rows("delete from ldbo.tblbranchclientlimit where cbranchcode = :p0", "BRG3")
            menu.Dispose()
        End Try
    End Sub
End Class
