Imports System.Windows.Forms
Imports Xunit

' The CTCL branch group master (FrmLdCtclBranch.2.vb).
Partial Public Class BranchTerminalTests
    ''' <summary>Delete with no firm ticked asks for a firm and gives the cursor back; a branch group saved for every firm,
    ''' the first of which already has it, reports that firm's refusal rather than the last firm's success.</summary>
    <Fact>
    Public Sub CtclBranchReportsAnEarlierFirmsRefusalAndDeleteWantsAFirm()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim cursor As Cursor = Nothing, first As String = ""
        Try
            Dim shown = AnsweringYes(Sub()
                                         menu.Show()
                                         Dim screen = OpenFromMenu(menu, "mnuctclbranchcode")
                                         Dim firms = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwFirmDetails")
                                         For r = 0 To firms.RowCount - 1
                                             firms.SetRowCellValue(r, "SEL", 0)
                                         Next
                                         Toolbar(screen, "Delete")
                                         cursor = screen.Cursor
                                         ' The firm in the first row is saved first: it already has the group.
                                         first = CStr(firms.GetRowCellValue(0, "CFIRMNUMBER")).Trim()
                                         ReportsTests.Execute("insert into zensatro.tblctclgroupmaster (cfirmnumber, cctclbranchcode) values ('" & first & "', 'TESTGRP')")
                                         Toolbar(screen, "Add")
                                         Field(Of Control)(screen, "ctxtctclbranch").Text = "TESTGRP"
                                         For r = 0 To firms.RowCount - 1
                                             firms.SetRowCellValue(r, "SEL", 1)
                                         Next
                                         Toolbar(screen, "Save")
                                         screen.Dispose()
                                         menu.Hide()
                                     End Sub)
            Assert.True(shown(1).Contains("Please select firm"), String.Join(vbLf, shown))
            Assert.Equal(Cursors.Arrow, cursor)
            Assert.True(shown.Last().Contains("Branch Code TESTGRP already exists for firm " & first), String.Join(vbLf, shown))
            Assert.False(shown.Any(Function(m) m.Contains("Record Saved Successfully")), String.Join(vbLf, shown))
        Finally
            ReportsTests.Execute("delete from zensatro.tblctclgroupmaster where cctclbranchcode = 'TESTGRP'")
        End Try
    End Sub
End Class
