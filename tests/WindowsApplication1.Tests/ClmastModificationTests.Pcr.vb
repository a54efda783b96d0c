Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The PCR screens as the menu opens them for the seeded user after an HO login,
' against the local database (db/start.sh, db/131_pcr.sql), through OtherMastersTests' steps. Needs an X display.
Partial Public Class ClmastModificationTests
    ''' <summary>Clicks the screen's toolbar button with this name (LDToolBar's buttons on its BarManager), answering Yes.</summary>
    Private Shared Function PcrToolbar(screen As Form, name As String) As List(Of String)
        Dim item = OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = name)
        Return OtherMastersTests.Doing(Sub() item.PerformClick())
    End Function

    ''' <summary>The PCR group master groups a request type under a form type: the saved pair shows in its grid.</summary>
    <Fact>
    Public Sub PcrGroupMasterGroupsARequestTypeUnderAFormType()
        Dim group = OtherMastersTests.Opened("mnuPCRGroupMaster", "frmPcrGroupingMaster")
        Try
            Dim screen = group.Screen
            OtherMastersTests.Member(screen, "leformtype").EditValue = "2"
            OtherMastersTests.Member(screen, "lerequesttype").EditValue = 131D
            Assert.Equal({"Do You Want To Save"}, PcrToolbar(screen, "Save"))
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grvwformrequesttype")
            Assert.Contains(Enumerable.Range(0, grid.RowCount), Function(r) CStr(grid.GetRowCellValue(r, "Request Type")) = "PCR Group Request" AndAlso CStr(grid.GetRowCellValue(r, "Form Type")) = "BANK CHANGE FORM")
            Assert.Equal({"Do You Want To Close"}, PcrToolbar(screen, "Exit"))
            Assert.True(screen.IsDisposed)
        Finally
            OtherMastersTests.Leave(group)
            ReportsTests.Execute("update tblclrequestdesc set nformno = null where nrequestno = 131")
        End Try
    End Sub

    ''' <summary>The PCR request master confirms the request types ticked in its grid and shows them ticked again.</summary>
    <Fact>
    Public Sub PcrRequestMasterConfirmsTheTickedRequestTypes()
        Dim request = OtherMastersTests.Opened("mnuPCRRequestMaster", "frmRequestDescription")
        Try
            Dim screen = request.Screen
            Dim rows = Function() CType(screen.GetType().GetField("lodatatable", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(screen), DataTable).Rows.Cast(Of DataRow)()
            rows().Single(Function(r) CInt(r("RequestNo")) = 132)("Confirm") = "Y"
            Assert.Equal({"Record Updated Sucessfully"}, PcrToolbar(screen, "Save"))
            Assert.Equal("Y", rows().Single(Function(r) CInt(r("RequestNo")) = 132)("Confirm"))
            ' Filtered down to that request in the grid's auto filter row, its unticked box is saved too.
            CType(OtherMastersTests.Member(screen, "grVwRequestDesc"), DevExpress.XtraGrid.Views.Grid.GridView).ActiveFilterString = "[RequestNo] = 132"
            rows().Single(Function(r) CInt(r("RequestNo")) = 132)("Confirm") = "N"
            Assert.Equal({"Record Updated Sucessfully"}, PcrToolbar(screen, "Save"))
            Assert.Equal("N", CStr(OtherMastersTests.Rows("select cconfirm from tblclrequestdesc where nrequestno = 132").Rows(0)(0)))
            Assert.Equal({"Do You Want To Exit"}, PcrToolbar(screen, "Exit"))
        Finally
            OtherMastersTests.Leave(request)
            ReportsTests.Execute("update tblclrequestdesc set cconfirm = 'N' where nrequestno = 132")
        End Try
    End Sub

    ''' <summary>The Dalvezo bulk search refuses an empty PAN, finds the client of the PAN typed in the client master and
    ''' exports it to the spreadsheet window.</summary>
    <Fact>
    Public Sub DalvezoBulkSearchFindsTheClientOfAPan()
        Dim client = {"tblclmast (ncommonclientnumber, cclientcode, cclientname) values (1310, 'PCR1310', 'PCR SEARCH CLIENT')",
                      "tblcldetails (ncommonclientnumber, cpannumber, cclientcity) values (1310, 'PCRZZ1310K', 'MUMBAI')",
                      "tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode) values (1310, 'F31', 'PCR1310')",
                      "tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) values (1310, 'F31', 'B31')",
                      "tblldclcontactinfo (ncommonclientnumber, cfirmnumber) values (1310, 'F31')",
                      "tblldcldocuments (ncommonclientnumber, cpassportno) values (1310, 'P1310')",
                      "tblldclcostinfo (ncommonclientnumber, cstatus) values (1310, 'A')"}
        Dim search = OtherMastersTests.Opened("mnuDalvezoBulkSearch", "FrmDalvezoBulkSearch")
        Try
            For Each row In client
                ReportsTests.Execute("insert into " & row)
            Next
            Dim screen = search.Screen
            OtherMastersTests.Member(screen, "RadioGroup1").SelectedIndex = 0
            Dim button As DevExpress.XtraEditors.SimpleButton = OtherMastersTests.Member(screen, "BtnSearch")
            Assert.Equal({"Pan Number Cannot be left Blank ."}, OtherMastersTests.Doing(Sub() button.PerformClick()))
            OtherMastersTests.Type(screen, "cTxtPanNumber", "PCRZZ1310K")
            Assert.Empty(OtherMastersTests.Doing(Sub() button.PerformClick()))
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grVwSearchName")
            Assert.Equal(1, grid.RowCount)
            Assert.Equal({"PCR1310", "PCR SEARCH CLIENT", "B31", "P1310", "MUMBAI"}, {"ClientCode", "ClientName", "BranchCode", "PassportNumber", "City"}.Select(Function(c) CStr(grid.GetRowCellValue(0, c))))
            Assert.Contains("PCR1310", PcrToolbar(screen, "Excel"))
            Assert.Equal({"Do you want to Exit."}, PcrToolbar(screen, "Exit"))
        Finally
            OtherMastersTests.Leave(search)
            For Each row In client
                ReportsTests.Execute("delete from " & row.Split(" "c)(0) & " where ncommonclientnumber = 1310")
            Next
        End Try
    End Sub

    ''' <summary>The Dalvezo series block adds a code's blocked range, finds it again with Browse and deletes it.</summary>
    <Fact>
    Public Sub DalvezoSeriesBlockAddsFindsAndDeletesARange()
        Dim block = OtherMastersTests.Opened("mnuDalvezoSeriesBlock", "frmDalvezoBlockSeries")
        Try
            Dim screen = block.Screen
            CdslNsdlMastersTests.Press(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtSeriesCode", "PCRS1")
            OtherMastersTests.Member(screen, "spnStartRange").Value = 100
            OtherMastersTests.Member(screen, "spnEndRange").Value = 200
            Assert.Contains("Record Saved Successfully.", CdslNsdlMastersTests.Press(screen, "Save"))
            Dim saved = OtherMastersTests.Rows("select nid, coption, nstartrange, nendrange from tblrgrblockseries where cseriescode = 'PCRS1'")
            Assert.Equal({"INV", "100", "200"}, {CStr(saved.Rows(0)("coption")), CInt(saved.Rows(0)("nstartrange")).ToString(), CInt(saved.Rows(0)("nendrange")).ToString()})
            OtherMastersTests.Type(screen, "ctxtSeriesCode", "")
            CdslNsdlMastersTests.Press(screen, "Browse", pick:=CInt(saved.Rows(0)("nid")).ToString())
            Assert.Equal("PCRS1", OtherMastersTests.Member(screen, "ctxtSeriesCode").Text)
            Assert.Contains("Record Deleted Successfully.", CdslNsdlMastersTests.Press(screen, "Delete"))
            Assert.Equal(0, OtherMastersTests.Rows("select nid from tblrgrblockseries where cseriescode = 'PCRS1'").Rows.Count)
        Finally
            OtherMastersTests.Leave(block)
            ReportsTests.Execute("delete from tblrgrblockseries where cseriescode = 'PCRS1'")
        End Try
    End Sub

    ''' <summary>The series block checks its own add, edit and delete rights, not the CDSL company master's.</summary>
    <Fact>
    Public Sub SeriesBlockChecksItsOwnRights()
        Dim block = OtherMastersTests.Opened("mnuDalvezoSeriesBlock", "frmDalvezoBlockSeries")
        Try
            Dim role = CType(block.Screen, WindowsApplication1.IOperationRole).GetOperationRole()
            Assert.Equal({"DalvezoBlockSeriesAdd", "DalvezoBlockSeriesEdit", "DalvezoBlockSeriesDel"}, {role.AddRoleName, role.EditRoleName, role.DeleteRoleName})
        Finally
            OtherMastersTests.Leave(block)
        End Try
    End Sub

    ''' <summary>On a Branch login the series block saves a range and deletes it through the service's host.</summary>
    <Fact>
    Public Sub BranchLoginSeriesBlockSavesAndDeletesThroughTheService()
        Using host = BranchLoginTests.StartedHost()
            Dim block As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                block = OtherMastersTests.Opened("mnuDalvezoSeriesBlock", "frmDalvezoBlockSeries", branch:=True)
                Dim screen = block.Screen
                CdslNsdlMastersTests.Press(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtSeriesCode", "PCRB1")
                OtherMastersTests.Member(screen, "spnEndRange").Value = 50
                Assert.Contains("Record Saved Successfully.", CdslNsdlMastersTests.Press(screen, "Save"))
                Dim nid = CInt(OtherMastersTests.Rows("select nid from tblrgrblockseries where cseriescode = 'PCRB1'").Rows(0)(0))
                CdslNsdlMastersTests.Press(screen, "Browse", pick:=nid.ToString())
                Assert.Contains("Record Deleted Successfully.", CdslNsdlMastersTests.Press(screen, "Delete"))
                Assert.Equal(0, OtherMastersTests.Rows("select nid from tblrgrblockseries where cseriescode = 'PCRB1'").Rows.Count)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If block.Screen IsNot Nothing Then OtherMastersTests.Leave(block)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                ReportsTests.Execute("delete from tblrgrblockseries where cseriescode = 'PCRB1'")
            End Try
        End Using
    End Sub
    ''' <summary>Does the step and answers what it opens: Yes to each message (its text is kept); on the call
    ''' confirmation window, the call confirmed at the first attempt with a remark, saved, then the window closed.</summary>
    Private Shared Function PcrCallConfirmation(action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim saved = False
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                   Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                                   If text IsNot Nothing Then
                                       shown.Add(CStr(text.GetValue(f)))
                                       f.DialogResult = DialogResult.Yes
                                   ElseIf TypeOf f Is WindowsApplication1.frmCallConfirmation AndAlso Not saved Then
                                       saved = True
                                       Dim view As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(f, "grvwCallconfirmation")
                                       view.SetRowCellValue(0, "Status", "Call Confirm")
                                       view.SetRowCellValue(0, "Attempt 1", "1")
                                       view.SetRowCellValue(0, "Remark 1", "spoke to the client")
                                       Dim save As DevExpress.XtraEditors.SimpleButton = OtherMastersTests.Member(f, "butSave")
                                       f.BeginInvoke(New MethodInvoker(Sub()
                                                                           save.PerformClick()
                                                                           f.Close()
                                                                       End Sub))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    ''' <summary>A profile change request filed for a client of the client master is found with Browse: the screen shows
    ''' the client, its branch, form number and type; its call is confirmed (frmCallConfirmation) and read back; Edit
    ''' without a client asks for one first, and Save after Edit with no request page changed says there is nothing to
    ''' save.</summary>
    <Fact>
    Public Sub ProfileChangeRequestShowsTheRequestBrowseFindsAndConfirmsItsCall()
        Dim rows = {"tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype) values (1311, 'PCR1311', 'PCR REQUEST CLIENT', 1)",
                    "tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode, cfirmnumber, cbranchcode, cstatusflag, nformtype, caddressflag) values (1311, 1311, 'PCR1311', 'FRM1311', 'PCR1311', 'F32', 'B32', 'A', 2, 'Y')",
                    "tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, cfirmnumber, cbranchcode, cstatusflag) values (1311, 1311, 1, 'F32', 'B32', 'A')"}
        Dim pcr = OtherMastersTests.Opened("mnuDalvezoPCR", "FrmDalvezoPCR")
        Try
            For Each row In rows
                ReportsTests.Execute("insert into " & row)
            Next
            Dim screen = pcr.Screen
            Assert.Equal({"Please select a client first."}, PcrToolbar(screen, "Edit"))
            Dim item = OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Browse")
            Dim found = OtherMastersTests.Doing(Sub() item.PerformClick(), pick:="F32")
            Assert.True({"Browse : PCR Entry"}.SequenceEqual(found), String.Join(" | ", found))
            Assert.Equal({"PCR1311", "PCR REQUEST CLIENT", "B32", "FRM1311", "BANK CHANGE FORM"}, {"butEditClientCode", "ctxtClName", "butEditBranchCode", "ctxtformnumber", "ctxtFormType"}.Select(Function(c) CStr(OtherMastersTests.Member(screen, c).Text)))
            Dim confirm As DevExpress.XtraEditors.SimpleButton = OtherMastersTests.Member(screen, "butconfirm")
            Assert.Equal({" Do You Want To Confirm Call for Profile request ? ", " Do You Want To Save ?  ", " Data saved successfully. "}, PcrCallConfirmation(Sub() confirm.PerformClick()))
            Assert.Equal({"C", "Y", "spoke to the client"}, OtherMastersTests.Rows("select ccallconfirm, cattempt1, cremark1 from tblclupdaterequest where ntrannumber = 1311").Rows(0).ItemArray.Select(Function(v) CStr(v)))
            Assert.Empty(PcrToolbar(screen, "Edit"))
            Assert.Equal({" Do You Want To Save ?   ", "No data edited for Saving. "}, PcrToolbar(screen, "Save"))
            Assert.Equal({" Do You Want To Exit ?   "}, PcrToolbar(screen, "Exit"))
            Assert.True(screen.IsDisposed)
        Finally
            OtherMastersTests.Leave(pcr)
            For Each table In {"tblclupdaterequest", "tblclupdate", "tblclmast"}
                ReportsTests.Execute("delete from " & table & " where ncommonclientnumber = 1311")
            Next
        End Try
    End Sub

    ''' <summary>PCR Direct Transfer (company 0022's, whose statuses it offers) lists the scan-verified requests of
    ''' the day and moves the ticked one to Received through sp_DirectScanUpdated.</summary>
    <Fact>
    Public Sub PcrDirectTransferMovesATickedRequestToReceived()
        Dim menu = OtherMastersTests.LoggedInMenu(company:="0022")
        Dim transfer As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
        Try
            ReportsTests.Execute("insert into tblclmast (ncommonclientnumber, cclientcode, cclientname) values (1312, 'PCR1312', 'PCR TRANSFER CLIENT')")
            ReportsTests.Execute("insert into tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode, cfirmnumber, cbranchcode, cstatusflag, dtrandate) values (1312, 1312, 'PCR1312', 'FRM1312', 'PCR1312', 'F33', 'B33', 'S', current_date)")
            ReportsTests.Execute("insert into tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, cfirmnumber, cbranchcode, cstatusflag) values (1312, 1312, 1, 'F33', 'B33', 'S')")
            Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuPcrScanUpdate", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(menu)
            OtherMastersTests.Doing(Sub() item.PerformClick())
            transfer = (menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmPcrDirectTransfer" AndAlso Not f.IsDisposed), item)
            Dim screen = transfer.Screen
            Assert.Equal("U", CStr(OtherMastersTests.Member(screen, "lestatus").EditValue))
            Dim refresh As DevExpress.XtraEditors.SimpleButton = OtherMastersTests.Member(screen, "cmdRefresh")
            Assert.Empty(OtherMastersTests.Doing(Sub() refresh.PerformClick()))
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grvwpcrScanUpdate")
            Dim row = Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid.GetRowCellValue(r, "PCRNo")) = "PCR1312")
            Assert.Equal("Scan Verified", CStr(grid.GetRowCellValue(row, "CurrentStatus")))
            grid.SetRowCellValue(row, "Select", "1")
            Dim save As DevExpress.XtraEditors.SimpleButton = OtherMastersTests.Member(screen, "CmdSave")
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, OtherMastersTests.Doing(Sub() save.PerformClick()).Take(2))
            Assert.Equal("U", CStr(OtherMastersTests.Rows("select cstatusflag from tblclupdate where ntrannumber = 1312").Rows(0)(0)))
        Finally
            If transfer.Screen IsNot Nothing Then OtherMastersTests.Leave(transfer)
            For Each table In {"tblclupdaterequest", "tblclupdate", "tblclmast"}
                ReportsTests.Execute("delete from " & table & " where ncommonclientnumber = 1312")
            Next
        End Try
    End Sub

End Class
