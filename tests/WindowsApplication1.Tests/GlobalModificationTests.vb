Imports System.Windows.Forms
Imports Xunit

' The global modification (group A2-KYC-modification, frmLDGlobalmodification) as frmMenu opens it for the seeded user
' after the HO login, against the local database (db/start.sh, db/151_global_modification.sql). Needs an X display.
Public Class GlobalModificationTests
    Private Shared Function Member(Of T)(screen As Form, name As String) As T
        Return CType(OtherMastersTests.Member(screen, name), T)
    End Function

    Private Shared Function Opened() As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Return OtherMastersTests.Opened("mnuldglobalmodification", "frmLDGlobalmodification")
    End Function

    ''' <summary>Gives an editor its value and leaves it, as the user does.</summary>
    Private Shared Sub Choose(screen As Form, editor As String, value As Object)
        Dim box = Member(Of DevExpress.XtraEditors.BaseEdit)(screen, editor)
        If TypeOf value Is String AndAlso TypeOf box Is DevExpress.XtraEditors.ComboBoxEdit Then box.Text = CStr(value) Else box.EditValue = value
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New System.ComponentModel.CancelEventArgs()})
    End Sub

    Private Shared Function Press(screen As Form, button As String, Optional file As String = Nothing, Optional answer As DialogResult = DialogResult.Yes) As List(Of String)
        Return OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, button).PerformClick(), answer, file:=file)
    End Function

    ''' <summary>The clients listed by Refresh for the option (and firm) chosen, by the code column given.</summary>
    Private Shared Function Listed(screen As Form, column As String) As List(Of String)
        Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwselect")
        Return Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, column))).ToList()
    End Function

    Private Shared Sub Tick(screen As Form, column As String, code As String)
        Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwselect")
        grid.SetRowCellValue(grid.LocateByValue(column, code), "Select", 1)
    End Sub

    <Fact>
    Public Sub ScreenOpensFromItsMenuItem()
        Dim opened = GlobalModificationTests.Opened()
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
            Dim fields = CType(Member(Of DevExpress.XtraEditors.LookUpEdit)(opened.Screen, "leFieldList").Properties.DataSource, DataView)
            Assert.Contains(fields.Cast(Of DataRowView), Function(r) CStr(r("CFIELDNAME")) = "E Confirmation")
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' L&amp;D: the firm's clients are listed, one is ticked and E Confirmation is saved for it; the ticked clients' list is sent
    ''' to the server and the modification procedure sets the flag in that client's L&amp;D details only.
    ''' </summary>
    <Fact>
    Public Sub FlagIsSavedForTheTickedLdClient()
        Dim opened = GlobalModificationTests.Opened()
        Dim screen = opened.Screen
        Try
            Choose(screen, "leldfirmname", "1")
            Press(screen, "cmdRefresh")
            Assert.Equal({"GM1511", "GM1512"}, Listed(screen, "LD Backoffice Code").Where(Function(c) c.StartsWith("GM")))
            Tick(screen, "LD Backoffice Code", "GM1511")
            Choose(screen, "leFieldList", 1D)
            Member(Of DevExpress.XtraEditors.CheckEdit)(screen, "ctrlCheckedit1").Checked = True
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = Press(screen, "cmdsave")
                Assert.Contains(ftp.Received, Function(f) f.StartsWith("globalmod"))
                Assert.Contains("1 Record(s) Modified Successfully", saved)
            End Using
            Assert.Equal("Y", OtherMastersTests.Rows("select cecnflag from tblldcldetails where ncommonclientnumber = 1511").Rows(0)(0))
            Assert.Equal(DBNull.Value, OtherMastersTests.Rows("select cecnflag from tblldcldetails where ncommonclientnumber = 1512").Rows(0)(0))
        Finally
            ReportsTests.Execute("update tblldcldetails set cecnflag = null where ncommonclientnumber = 1511")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
