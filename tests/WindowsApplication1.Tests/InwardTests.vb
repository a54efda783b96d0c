Imports System.Diagnostics
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The verify and transmit query and tracking screens (Client Query, the form trackers
' and Inward/Outward) as frmMenu opens them after the HO login, against the local database. Needs an X display.
Public Class InwardTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase

    Private Shared Function Member(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, Hidden).GetValue(target)
    End Function

    Private Shared Function LoggedInMenu(Optional branch As Boolean = False) As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Dim shown = LoginTests.Answering(Sub()
                                                 ok = login.OnLoginLoad()
                                                 GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, If(branch, 1, 0))
                                                 ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                             End Sub)
            Assert.True(ok, String.Join(" | ", shown))
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>Client Query opens from its menu item and lists the firms (MFIRM, db/142) in its firm look-up; its load
    ''' stops with the program's error before its client list; Print, with no result shown, says so; Exit closes the
    ''' screen after its question.</summary>
    <Fact>
    Public Sub ClientQueryOpensAndClosesFromItsMenuItem()
        Dim menu = LoggedInMenu()
        Dim screen As Form = Nothing
        Try
            Dim item = CType(Member(menu, "menuclquery"), DevExpress.XtraBars.BarItem)
            Dim shown = AdminUtilitiesTests.AnsweringYes(Sub()
                                                             item.PerformClick()
                                                             Application.DoEvents()
                                                             screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmQueryClient)().SingleOrDefault()
                                                         End Sub)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.False(item.Enabled)
            Dim firms = CType(CType(Member(screen, "leldfirmname"), DevExpress.XtraEditors.LookUpEdit).Properties.DataSource, DataView)
            Assert.Equal("CCM SECURITIES LTD", firms(0)("Company_Name"))
            Dim printed = AdminUtilitiesTests.AnsweringYes(Sub() CType(Member(screen, "cmdPrint"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.Equal({"Do not have any data to print!"}, printed)
            Dim closed = AdminUtilitiesTests.AnsweringYes(Sub() CType(Member(screen, "cmdExit"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.Equal({"Are you sure you want to Close this Form."}, closed)
            Assert.True(screen.IsDisposed)
        Finally
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing AndAlso Not screen.IsDisposed Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    Private Shared Sub Toolbar(screen As Form, name As String)
        Dim manager = CType(Member(screen, "brmainmenu"), DevExpress.XtraBars.BarManager)
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
    End Sub

    Private Shared Sub Invoke(screen As Form, method As String, ParamArray args As Object())
        screen.GetType().GetMethod(method, Hidden).Invoke(screen, args)
    End Sub

    ''' <summary>Form Tracker for H.O. Dispatched opens from its menu item; Add numbers a new transaction, the branch
    ''' (CDSLHO, db/119) and the courier (db/142) are entered, Refresh lists the branch's active clients, the two ticked
    ''' ones are accepted, and Save sends the screen's file by FTP and keeps both forms (PK_INOUTDOCS); the transaction
    ''' is then listed with its courier and two documents, found again with its forms, Edit gives them a new reference and
    ''' Delete removes one; after an HO login and after a Branch login, whose data calls go through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub FormTrackerDispatchedSavesFindsEditsAndDeletesAnEntry(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu = LoggedInMenu(branch)
        ReportsTests.Execute("DELETE FROM zensatro.tblinoutdocs")
        Dim screen As Form = Nothing
        Try
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim item = CType(Member(menu, "mnuFormtrackerfordispatch"), DevExpress.XtraBars.BarItem)
                Dim shown = LoginTests.Answering(Sub()
                                                     item.PerformClick()
                                                     Application.DoEvents()
                                                     screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmFormTrackerDispatched)().SingleOrDefault()
                                                 End Sub)
                Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
                Assert.False(item.Enabled)
                Dim saved = AdminUtilitiesTests.AnsweringYes(
                    Sub()
                        Toolbar(screen, "Add")
                        CType(Member(screen, "ctxtBranch"), Control).Text = "CDSLHO"
                        Invoke(screen, "validateBranch")
                        CType(Member(screen, "lecourieredit"), DevExpress.XtraEditors.LookUpEdit).ItemIndex = 0
                        Invoke(screen, "lecourieredit_Validating", screen, New System.ComponentModel.CancelEventArgs())
                        CType(Member(screen, "cmdrefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                        Dim clients = CType(Member(screen, "grvwcourierDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
                        For i = 0 To clients.RowCount - 1
                            OtherMastersTests.OnCell(clients, i, "Add", Nothing, Keys.Space)
                        Next
                        CType(Member(screen, "cmdAccept"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                        Toolbar(screen, "Save")
                    End Sub)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, saved)
                Dim kept = CType(Member(screen, "grvwcourierDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal("CITY COURIER", kept.GetRowCellValue(0, "Courier").ToString())
                Assert.Equal("2", kept.GetRowCellValue(0, "Qty").ToString())

                ' Clicking the transaction lists its forms and shows its branch; Delete removes the focused form.
                kept.FocusedRowHandle = 0
                Invoke(screen, "grvwcourierDetails_RowCellClick", kept, Nothing)
                Dim forms = CType(Member(screen, "grvwSelectedCourier"), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim codes = {forms.GetRowCellValue(0, "ClientCode").ToString(), forms.GetRowCellValue(1, "ClientCode").ToString()}
                Assert.Equal({"FT1401", "FT1402"}, codes.OrderBy(Function(c) c))
                Assert.Equal("CDSLHO", CType(Member(screen, "ctxtBranch"), Control).Text)
                ' Edit: a new reference goes to each form of the transaction and is kept.
                forms.FocusedRowHandle = 0
                Dim edited = AdminUtilitiesTests.AnsweringYes(Sub()
                                                                  Toolbar(screen, "Edit")
                                                                  CType(Member(screen, "ctxtrefcode"), Control).Text = "HD0042"
                                                                  Invoke(screen, "ctxtrefcode_Validating", screen, New System.ComponentModel.CancelEventArgs())
                                                                  Toolbar(screen, "Save")
                                                              End Sub)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, edited)
                Assert.Equal("HD0042", kept.GetRowCellValue(0, "Refno").ToString())
                kept.FocusedRowHandle = 0
                Invoke(screen, "grvwcourierDetails_RowCellClick", kept, Nothing)
                Dim other = forms.GetRowCellValue(1, "ClientCode").ToString()
                forms.FocusedRowHandle = 0
                Dim deleted = AdminUtilitiesTests.AnsweringYes(Sub() Toolbar(screen, "Delete"))
                Assert.Equal({"Do You Want To Delete", "Record Deleted Successfully"}, deleted)
                Assert.Equal("1", kept.GetRowCellValue(0, "Qty").ToString())
                Assert.Equal(other, forms.GetRowCellValue(0, "ClientCode").ToString())
            End Using
        Finally
            GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing AndAlso Not screen.IsDisposed Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
            If host IsNot Nothing AndAlso Not host.HasExited Then host.Kill() : host.WaitForExit()
        End Try
    End Sub

    ''' <summary>The dispatched form tracker's Save, before any client's form is accepted into the entry, asks for the
    ''' complete information and keeps nothing.</summary>
    <Fact>
    Public Sub FormTrackerDispatchedRefusesASaveWithoutForms()
        Dim menu = LoggedInMenu()
        Dim screen As Form = Nothing
        Try
            LoginTests.Answering(Sub() CType(Member(menu, "mnuFormtrackerfordispatch"), DevExpress.XtraBars.BarItem).PerformClick())
            screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmFormTrackerDispatched)().Single()
            Dim shown = AdminUtilitiesTests.AnsweringYes(Sub()
                                                             Toolbar(screen, "Add")
                                                             Toolbar(screen, "Save")
                                                         End Sub)
            Assert.Equal({"Please Insert The Complete Information"}, shown)
        Finally
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing AndAlso Not screen.IsDisposed Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>Form Tracker for HO Received opens from its menu item with its layout (its date, courier and client
    ''' grids); its code stays out, as its queries are hidden strings.</summary>
    <Fact>
    Public Sub FormTrackerReceivedOpensFromItsMenuItem()
        Dim menu = LoggedInMenu()
        Dim screen As Form = Nothing
        Try
            Dim item = CType(Member(menu, "mnuFormtrackerforreceipt"), DevExpress.XtraBars.BarItem)
            Dim shown = LoginTests.Answering(Sub()
                                                 item.PerformClick()
                                                 Application.DoEvents()
                                                 screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmFormTrackerReceived)().SingleOrDefault()
                                             End Sub)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.False(item.Enabled)
            Assert.True(CType(Member(screen, "grConSelectedCourier"), Control).Visible)
        Finally
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing AndAlso Not screen.IsDisposed Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>Inward/Outward opens from its menu item with its layout (its tabs, with the inward page's grids and
    ''' fields); its code stays out (its pieces call other programs' names that no file holds).</summary>
    <Fact>
    Public Sub InwardOutwardOpensFromItsMenuItem()
        Dim menu = LoggedInMenu()
        Dim screen As Form = Nothing
        Try
            Dim item = CType(Member(menu, "mnuInOutMaster"), DevExpress.XtraBars.BarItem)
            Dim shown = LoginTests.Answering(Sub()
                                                 item.PerformClick()
                                                 Application.DoEvents()
                                                 screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmInward)().SingleOrDefault()
                                             End Sub)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.False(item.Enabled)
            Dim tabs = CType(Member(screen, "TabMain"), DevExpress.XtraTab.XtraTabControl)
            Assert.Equal(4, tabs.TabPages.Count)
            Assert.True(CType(Member(screen, "ctxtInClientCode"), Control).Visible)
        Finally
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing AndAlso Not screen.IsDisposed Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub
End Class
