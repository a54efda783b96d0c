Imports System.Windows.Forms
Imports Xunit

' CDD Document Master, CDD Modification, CKYC Consent Setting and CKYC Data Reconcile (group A2-KYC-modification) as
' frmMenu opens them for the seeded user after the HO login, against the local database (db/start.sh,
' db/155_cdd_ckyc.sql). Needs an X display.
Public Class CddCkycTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    <Theory>
    <InlineData("mnuCDDDocMaster", "frmCDDDocMaster")>
    <InlineData("mnuCddModification", "FrmCDDModification")>
    <InlineData("mnuCKYCConsentsetting", "frmCKYCConsentSetting")>
    <InlineData("mnuCKYCDataReconcile", "frmCKYCResponseFile")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim shown As List(Of String) = Nothing
        Dim opened = Open(item, screen, shown)
        Try
            Assert.True(opened.Screen.Visible)
            Assert.Empty(shown)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    Private Shared Function Open(item As String, screenName As String, ByRef shown As List(Of String)) As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        shown = OtherMastersTests.Doing(Sub() button.PerformClick())
        Return (menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed), button)
    End Function

    Private Shared Function Member(Of T)(screen As Form, name As String) As T
        Return CType(OtherMastersTests.Member(screen, name), T)
    End Function

    Private Shared Function Press(screen As Form, button As String, Optional file As String = Nothing) As List(Of String)
        Return OtherMastersTests.Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, button).PerformClick(), file:=file)
    End Function

    ''' <summary>
    ''' CDD Document Master through its toolbar: add two documents, find the first with Browse and change its
    ''' description, delete the second (sp_CDDDocumentMaster); Exit gives the menu item back.
    ''' </summary>
    <Fact>
    Public Sub DocumentMasterAddsFindsModifiesAndDeletes()
        Dim opened = OtherMastersTests.Opened("mnuCDDDocMaster", "frmCDDDocMaster")
        Dim screen = opened.Screen
        Try
            For Each doc In {("VOTER", "VOTER ID"), ("DL", "DRIVING LICENCE")}
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtDocCode", doc.Item1)
                OtherMastersTests.Type(screen, "ctxtDocDesc", doc.Item2)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, OtherMastersTests.Click(screen, "Save"))
            Next
            Dim stored = OtherMastersTests.Rows("select cdocdesc from tblclcdddocmast where cdoccode in ('VOTER', 'DL') order by cdoccode")
            Assert.Equal({"DRIVING LICENCE", "VOTER ID"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            Assert.Equal({"Browse : CDD Document Master Details"}, OtherMastersTests.Click(screen, "Browse", pick:="VOTER"))
            Assert.Equal("VOTER ID", Member(Of Control)(screen, "ctxtDocDesc").Text)
            OtherMastersTests.Click(screen, "Edit")
            Assert.False(Member(Of Control)(screen, "ctxtDocCode").Enabled)
            OtherMastersTests.Type(screen, "ctxtDocDesc", "ELECTION CARD")
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("ELECTION CARD", CStr(OtherMastersTests.Rows("select cdocdesc from tblclcdddocmast where cdoccode = 'VOTER'").Rows(0)(0)))

            OtherMastersTests.Click(screen, "Browse", pick:="DL")
            Assert.Equal({"Do You Want To Delete", "Master Details Deleted Successfully"}, OtherMastersTests.Click(screen, "Delete"))
            Assert.Equal(0, OtherMastersTests.Rows("select 1 from tblclcdddocmast where cdoccode = 'DL'").Rows.Count)

            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Click(screen, "Exit"))
            Assert.True(screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>A code the master holds already is refused with the procedure's reason, and nothing is changed.</summary>
    <Fact>
    Public Sub DocumentMasterRefusesACodeItHolds()
        Dim opened = OtherMastersTests.Opened("mnuCDDDocMaster", "frmCDDDocMaster")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtDocCode", "PAN")
            OtherMastersTests.Type(screen, "ctxtDocDesc", "PERMANENT ACCOUNT")
            Assert.Equal({"Do You Want To Save", "Error: the code PAN already exists"}, OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("PAN CARD", CStr(OtherMastersTests.Rows("select cdocdesc from tblclcdddocmast where cdoccode = 'PAN'").Rows(0)(0)))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' CKYC Consent Setting lists the fields with those needing consent ticked; Save keeps the ticks as Y and the others
    ''' as N, and the list shows them again.
    ''' </summary>
    <Fact>
    Public Sub ConsentSettingKeepsTheTickedFields()
        Dim shown As List(Of String) = Nothing
        Dim opened = Open("mnuCKYCConsentsetting", "frmCKYCConsentSetting", shown)
        Dim screen = opened.Screen
        Try
            Dim grid = Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwConsent")
            Dim row = Function(caption As String) Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "Field Name")) = caption)
            Assert.True(grid.IsRowSelected(row("Mobile")))
            Assert.False(grid.IsRowSelected(row("Gender")))
            grid.UnselectRow(row("Mobile"))
            grid.SelectRow(row("Gender"))
            Assert.Equal({"Do You Want to Save", "Consent Setting Save Successfully"}, Press(screen, "btnSave"))
            Dim stored = OtherMastersTests.Rows("select ccolumname || cconsent from tblckycconsent where ccolumname in ('MOBILE', 'GENDER', 'EMAILID') order by 1")
            Assert.Equal({"EMAILIDY", "GENDERY", "MOBILEN"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
            Assert.True(grid.IsRowSelected(row("Gender")))
            Assert.False(grid.IsRowSelected(row("Mobile")))
            Assert.Equal({"Do You Want To Exit"}, Press(screen, "btnExit"))
            Assert.True(opened.Button.Enabled)
        Finally
            OtherMastersTests.Rows("update tblckycconsent set cconsent = case ccolumname when 'MOBILE' then 'Y' else 'N' end where ccolumname in ('MOBILE', 'GENDER')")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
