Imports System.ComponentModel
Imports System.Windows.Forms
Imports Xunit

' Account Merging, Beneficiary ID Mapping and DP Recovery as frmMenu opens them for the seeded user after
' the HO login, driven through their own buttons and toolbars against the local database (db/154_fatca_merging.sql);
' FATCA Details Modification, whose jobs can't complete here (README), only opens. Needs an X display.
Public Class FatcaMergingTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase

    Private Shared Function Control(Of T)(screen As Form, name As String) As T
        Return CType(OtherMastersTests.Member(screen, name), T)
    End Function

    ''' <summary>Clicks a button of the screen as the user does; gives the messages it showed.</summary>
    Private Shared Function Press(screen As Form, button As String, Optional answer As DialogResult = DialogResult.Yes) As List(Of String)
        Return OtherMastersTests.Doing(Sub() Control(Of DevExpress.XtraEditors.SimpleButton)(screen, button).PerformClick(), answer)
    End Function

    ''' <summary>Leaves a look-up as the user does with Tab: its Validating handler runs.</summary>
    Private Shared Function Leave(box As Windows.Forms.Control) As List(Of String)
        Return OtherMastersTests.Doing(Sub() GetType(Windows.Forms.Control).GetMethod("OnValidating", Any).Invoke(box, {New CancelEventArgs()}))
    End Function

    Private Shared Function Cells(view As DevExpress.XtraGrid.Views.Grid.GridView, column As String) As List(Of String)
        Return Enumerable.Range(0, view.RowCount).Select(Function(r) Convert.ToString(view.GetRowCellValue(r, column)).Trim()).ToList()
    End Function

    ''' <summary>FATCA Details Modification (no job completes here) opens from its menu item with no message and takes the item.</summary>
    <Fact>
    Public Sub FatcaModificationOpensFromItsMenuItem()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuFATCAModification", "FrmFatcaModification", shown:=shown)
        Try
            Assert.Empty(shown)
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Account Merging: Refresh refuses a blank PAN; for PAN and firm it lists the PAN's accounts; Save merges the
    ''' closing account's trading account into the other (sp_accountmerging), which Refresh then shows with its LD code;
    ''' Account Spliting lists the merged account and Save splits it again.
    ''' </summary>
    <Fact>
    Public Sub AccountMergingMergesAndSplitsThePansAccounts()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuAccountMerging", "frmAccountMerging", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            Assert.Equal({"Pan No Cannot Be Blank"}, Press(screen, "cmdrefresh"))
            OtherMastersTests.Type(screen, "ctxtpannumber", "ABCPM1540K")
            Control(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lefirm").EditValue = "1"
            Control(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "CboReport").EditValue = "Account Merging"
            Assert.Empty(Press(screen, "cmdrefresh"))
            Dim merging = Control(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwAccMerging")
            Assert.Equal({"15401", "15402"}, Cells(merging, "ncommonclientnumber").OrderBy(Function(c) c))
            OtherMastersTests.Type(screen, "ctxtoldaccount", "15401")
            OtherMastersTests.Type(screen, "ctxtnewaccount", "15402")
            Assert.Equal({"Do You Want To Save", "Account 15401 merged with 15402"}, Press(screen, "cmdsave"))
            Assert.Empty(Press(screen, "cmdrefresh"))
            Dim row = Cells(merging, "ncommonclientnumber").IndexOf("15402")
            Assert.Equal("RM15401", Convert.ToString(merging.GetRowCellValue(row, "LD Code")))

            Control(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "CboReport").EditValue = "Account Spliting"
            Assert.Empty(Press(screen, "cmdrefresh"))
            Assert.Equal({"15402"}, Cells(Control(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwAccSpliting"), "ncommonclientnumber"))
            Assert.Equal({"Do You Want To Save", "Account 15401 split from 15402"}, Press(screen, "cmdsave"))
            Assert.Equal("RM15401", CStr(OtherMastersTests.Rows("select cowncode from tblldcldetails where ncommonclientnumber = :a", 15401).Rows(0)(0)))
            Assert.Equal({"Do You Want To Exit"}, Press(screen, "cmdExit"))
            Assert.False(screen.Visible)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Beneficiary ID Mapping: Save refuses a missing exchange; a DP id whose id and code are not 8 and 8 characters is
    ''' refused; with exchange, firm and the firm's DP id chosen (its DP code follows from it) Save maps them for all
    ''' branches (sp_benidmappingccm), and with Entire Branch unticked for the branch chosen.
    ''' </summary>
    <Fact>
    Public Sub BeneficiaryIdMappingMapsTheFirmsDpId()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuBeneficiaryIDMapping", "FrmbeneficiaryIDmapping", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            Assert.Equal({"Do You Want To Save", "Please sele Exchange"}, Press(screen, "btnSave"))
            Control(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leExchange").EditValue = "NSE"
            Dim firm = Control(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lefirm")
            firm.EditValue = "1"
            Assert.Empty(Leave(firm))
            Dim dpid = Control(Of DevExpress.XtraEditors.GridLookUpEdit)(screen, "leGrDpId")
            dpid.EditValue = "IN300211009"
            Assert.Equal({"Invalid DP Details"}, Leave(dpid))
            dpid.EditValue = "1201090000099001"
            Assert.Empty(Leave(dpid))
            Assert.Equal("00099001", Control(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtDpCode").Text)
            Assert.Equal({"Do You Want To Save", "Beneficiary ID mapped"}, Press(screen, "btnSave"))
            Dim saved = OtherMastersTests.Rows("select cexchangecode, cdpid, cdpcode, cbranchcode from tblbenidmapping where cfirmnumber = :a", "1")
            Assert.Equal({"NSE", "12010900", "00099001", ""}, saved.Rows(0).ItemArray.Select(Function(v) Convert.ToString(v)))
            Control(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkEntireBranchCode").Checked = False
            Control(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lebranchcode").EditValue = "MUM"
            Assert.Equal({"Do You Want To Save", "Beneficiary ID mapped"}, Press(screen, "btnSave"))
            Assert.Equal({"", "MUM"}, OtherMastersTests.Rows("select cbranchcode from tblbenidmapping where cfirmnumber = :a order by 1", "1").Rows.Cast(Of DataRow)().Select(Function(r) Convert.ToString(r(0))))
            Assert.Equal({"Do You Want To Exit"}, Press(screen, "btnExit"))
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' DP Recovery: Browse finds the client whose POA accounts wait for recovery and lists them; Save with none ticked
    ''' is refused; the ticked account is marked recovered (sp_dprecovery) and is listed no more.
    ''' </summary>
    <Fact>
    Public Sub DpRecoveryMarksTheTickedAccountRecovered()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuDPRecoveryModule", "frmDPRecovery", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            Assert.Equal({"Browse : DP Recovery Details"}, OtherMastersTests.Click(screen, "Browse", pick:="UCC15402"))
            Assert.Equal("RAVI MEHTA", Control(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtClientName").Text)
            Dim grid = Control(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwDPdetails")
            Assert.Equal({"00015402", "10015402"}, Cells(grid, "CDPCODE"))
            Assert.Equal({"No details selected"}, OtherMastersTests.Click(screen, "Save"))
            grid.SetRowCellValue(0, "CUPDATE", 1D)
            Assert.Equal({"1 DP account(s) marked recovered"}, OtherMastersTests.Click(screen, "Save"))
            Assert.Equal({"10015402"}, Cells(grid, "CDPCODE"))
            Assert.Equal("Y", CStr(OtherMastersTests.Rows("select cdprecoveryflag from tblldcldpdetails where cdpcode = :a", "00015402").Rows(0)(0)))
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Click(screen, "Exit"))
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
