' Runs the main MDI menu window: item-click handlers open child forms inside it, SetMenu decides
' which menu items the signed-in user can see, and a timer watches for idle or minimised periods.
' Most handlers call MainformDisplay, make a form instance a child of this window, show it and
' then disable the clicked item. Report items instead create a new frmcomrpt on each click and
' pick the report through pnMenuIndex. SetMenu builds a tblmenu query from the user id and the
' company code in gCompanyinfo(16), hides every bar item, then shows those whose Name matches a
' returned ccontrolname. The idle timer and LostFocus share the ntmcount tick counter, and Option
' Compare Text makes the string comparisons here, such as the company codes and the active form
' name, ignore case.
Option Compare Text

Imports DevExpress.Accessibility
Imports DevExpress.CodeParser
Imports DevExpress.Utils
Imports System.Windows.forms
Imports DevExpress.XtraReports.UI

Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Uses the form's default instance rather than a new one; pnMenuIndex 15 is assigned before
    ''' Show so the value is in place when the form is first shown, and the four related menu items
    ''' are disabled together so none of them can start another launch while they stay disabled.
    ''' </summary>
    Private Sub mnumodificationLet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnumodificationLet.ItemClick
        frmComRptLet.MdiParent = Me
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.pnMenuIndex = 15
        frmComRptLet.Show()
    End Sub

    ''' <summary>
    ''' Pattern shared by the single-instance handlers below: MainformDisplay runs first, then the
    ''' default form instance is parented to this MDI window and shown, and the clicked item is
    ''' disabled last so a repeat click cannot reach Show again while it stays disabled.
    ''' </summary>
    Private Sub mnuCDSLCharges_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLCharges.ItemClick
        MainformDisplay()
        frmCDSLCharges.MdiParent = Me
        frmCDSLCharges.Show()
        mnuCDSLCharges.Enabled = False
    End Sub

    ''' <summary>
    ''' Checkrole is asked with the role key EDITCLIENTCODE and the caption Edit Client Code; only a
    ''' True result lets the form open, otherwise the handler returns before MainformDisplay runs
    ''' and the item stays enabled.
    ''' </summary>
    Private Sub mnuEditClCode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEditClCode.ItemClick
        Dim lsrolle As String = "EDITCLIENTCODE"
        Dim lsmenu As String = "Edit Client Code"
        Dim llret As Boolean
        llret = Checkrole(lsrolle, lsmenu)
        If llret = False Then
            Exit Sub
        End If
        MainformDisplay()
        frmEditClientcode.MdiParent = Me
        frmEditClientcode.Show()
        mnuEditClCode.Enabled = False
    End Sub

    ''' <summary>
    ''' Report items build a new frmcomrpt on every click and are never disabled, so several report
    ''' windows can be open at once; pnMenuIndex, set before Show, is the only value that differs
    ''' between these handlers, 6 here.
    ''' </summary>
    Private Sub mnuutireport3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport3.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 6
        frm.Show()
    End Sub

    ''' <summary>
    ''' Same report launch with pnMenuIndex 20.
    ''' </summary>
    Private Sub mnuutireport4_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport4.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 20
        frm.Show()
    End Sub

    Private Sub mnuutirpt12_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt12.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 7
        frm.Show()
    End Sub

    Private Sub mnuutireport6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport6.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 8
        frm.Show()
    End Sub

    Private Sub mnuutirpt11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt11.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 9
        frm.Show()
    End Sub

    Private Sub mnuutirpt10_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt10.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 10
        frm.Show()
    End Sub

    ''' <summary>
    ''' This 15 goes to a new frmcomrpt; the 15 used by the modification handler above goes to a
    ''' different form, frmComRptLet.
    ''' </summary>
    Private Sub mnuutirpt9_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt9.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 15
        frm.Show()
    End Sub

    Private Sub mnuutirpt8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutirpt8.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 16
        frm.Show()
    End Sub

    Private Sub mnuutireport13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutireport13.ItemClick
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 18
        frm.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds menu visibility from the database: one of three tblmenu queries is chosen, every
    ''' bar item is hidden, then only items whose Name equals a returned ccontrolname are shown,
    ''' plus the exit, look-and-feel and user-id items that are shown whatever the rows say.
    ''' Exceptions are passed to CatchOperations rather than raised to the caller.
    ''' </summary>
    Sub SetMenu()
        Try
            Dim dt As DataTable
            Dim lsMenuNameIn As String
            Dim lsQry As String, lsSuperUser As String
            Dim obj As clsValidate

            lsMenuNameIn = ""
            ' Group-based security applies only when the company code is 0002, 0022 or 0033 and
            ' gcusergrpsecurity is Y; any other company or setting falls to the outer Else branch,
            ' which reads the user's own tblmenu rows.
            If (gCompanyinfo(16) = "0002" Or gCompanyinfo(16) = "0022" Or gCompanyinfo(16) = "0033") And gcusergrpsecurity = "Y" Then
                lsQry = ""
                ' dba_role_privs is the Oracle dictionary view of granted roles; grantee is
                ' compared with the trimmed, upper-cased user id, and single quotes are doubled so
                ' a quote in the id stays inside the SQL literal. A non-empty GetRecord result
                ' means the user holds DBA or ADMIN.
                lsQry = "Select granted_role from dba_role_privs where grantee='" & Replace(UCase(gcUserId.Trim), "'", "''") & "' "
                lsQry += " and  upper(granted_role) in ('DBA','ADMIN')"
                obj = New clsValidate
                lsSuperUser = obj.GetRecord(lsQry)
                ' A DBA or ADMIN user skips the group tables and gets the same per-operator query
                ' as the outer Else branch.
                If lsSuperUser <> "" Then

                    lsMenuNameIn = ""
                    lsMenuNameIn += "Select tblmenu.coperator as coperator,tblmenu.ccaptionprompt as ccaptionprompt,tblmenu.ccontrolname as ccontrolname, "
                    lsMenuNameIn += "tblmenu.nmenuindex as nmenuindex,tblmenu.crestrict as crestrict,tblmenu.cmenulevel as cmenulevel "
                    ' coperator is right-trimmed and both sides are upper-cased, so a stored
                    ' operator of 'abc ' matches a user id of 'ABC'.
                    lsMenuNameIn += "from tblmenu where upper(Rtrim(tblmenu.coperator))=upper('" & Replace(RTrim(gcUserId), "'", "''") & "')"
                    ' Rows stored under company 0000 are returned alongside the current company's
                    ' rows, so those entries appear for every company.
                    lsMenuNameIn += " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
                    ' Only rows with crestrict = 'N' come back; a restricted row never makes an
                    ' item visible.
                    lsMenuNameIn += " and tblmenu.crestrict='N' "
                    lsMenuNameIn += " order by tblmenu.coperator,tblmenu.ccontrolname,tblmenu.nmenuindex "

                Else
                    'select tblMenu
                    lsMenuNameIn = ""
                    ' Other users get the menu indexes granted to their group ('M' role rows),
                    ' read from the 'ZENSATRO' operator rows. crestrict is returned as 'N' for every
                    ' row.
                    lsMenuNameIn += " Select tblmenu.ccaptionprompt as ccaptionprompt,tblmenu.ccontrolname as ccontrolname, "
                    lsMenuNameIn += " tblmenu.nmenuindex as nmenuindex,'N' as crestrict,tblmenu.cmenulevel as cmenulevel "
                    lsMenuNameIn += " from tblmenu"
                    lsMenuNameIn += " where tblmenu.coperator='ZENSATRO'"
                    ' The subquery collects the nmenuroleindex values of the user's groups by
                    ' joining tblutiuser to tblutigroup on cgroupid; a user in no group, or whose
                    ' groups have no 'M' rows, gets no rows and sees only the always-shown items.
                    lsMenuNameIn += " and tblmenu.nmenuindex  in (select nmenuroleindex from tblutigroup,tblutiuser"
                    lsMenuNameIn += " where tblutigroup.cgroupid = tblutiuser.cgroupid "
                    lsMenuNameIn += " and tblutigroup.cmenurole='M'"
                    lsMenuNameIn += " and tblutiuser.cuserid=upper('" & Replace(RTrim(gcUserId), "'", "''") & "'))"
                    lsMenuNameIn += " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
                    lsMenuNameIn += " order by tblmenu.coperator, tblmenu.ccontrolname, tblmenu.nmenuindex"
                End If
            Else

                lsMenuNameIn = ""
                lsMenuNameIn += "Select tblmenu.coperator as coperator,tblmenu.ccaptionprompt as ccaptionprompt,tblmenu.ccontrolname as ccontrolname, "
                lsMenuNameIn += "tblmenu.nmenuindex as nmenuindex,tblmenu.crestrict as crestrict,tblmenu.cmenulevel as cmenulevel "
                lsMenuNameIn += "from tblmenu where upper(Rtrim(tblmenu.coperator))=upper('" & Replace(RTrim(gcUserId), "'", "''") & "')"
                lsMenuNameIn += " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
                lsMenuNameIn += " and tblmenu.crestrict='N' "
                lsMenuNameIn += " order by tblmenu.coperator,tblmenu.ccontrolname,tblmenu.nmenuindex "

            End If
            ' The result is checked for Nothing below, so a missing table is handled like an empty
            ' one and leaves every item hidden.
            dt = GetDataTable(lsMenuNameIn)

            ' Every item is hidden first so visibility left by the designer or an earlier call
            ' does not carry over; the hotkey prefix setting makes an ampersand in a caption show
            ' as an underlined access key in menus.
            For Each i In BarMgr1.Items
                i.visibility = DevExpress.XtraBars.BarItemVisibility.Never
                i.ItemInMenuAppearance.Normal.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Show
            Next

            '-- Doing visible for grant screens

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' Inner join of the rows to BarMgr1.Items on ccontrolname = Name: rows naming no
                ' item are dropped, items named by no row stay hidden, and a control name repeated
                ' in several rows yields the same item more than once, which only sets it visible
                ' again.
                Dim dbbarItem = (From ri In dt.Rows.Cast(Of DataRow)() Join bi In BarMgr1.Items On ri("ccontrolname") Equals bi.Name Select New With {.row = ri, .item = bi}).ToList.AsEnumerable.Select(Function(it) it.item)
                For Each bartm In dbbarItem
                    bartm.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Next
            End If

            ' These items are set visible after the loop so they appear even when the query
            ' returns no rows.
            menuexitt.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            CreatLookAndFeel(mnulookandfeel2, BarMgr1)
            mnulookandfeel2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            staticitm_UserId.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub mnuRelogin_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRelogin.ItemClick

        MainformDisplay()
        frmRelogin.MdiParent = Me
        frmRelogin.Show()
        mnuRelogin.Enabled = False
    End Sub

    ''' <summary>
    ''' DebuggerStepThrough keeps the debugger from stepping into this handler, which runs on every
    ''' timer tick.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub tmIdle_Tick(sender As Object, e As System.EventArgs) Handles tmidle.Tick

        Try
            ' Two modes: while this window is minimised or no form of the application is active,
            ' idle time is counted in timer ticks through ntmcount; otherwise the inactive time
            ' reported by _inactiveTimeRetriever is used.
            If Me.WindowState = FormWindowState.Minimized Or ActiveForm Is Nothing Then
                ntmcount += 1
                ' Equality rather than >= means the prompt fires once per count. ntmcount keeps
                ' growing afterwards and does not match again until it is reset to zero when the
                ' menu is active again or on LostFocus.
                If ntmcount = gnidletime Then
                    ' Here gnidletime is compared with a tick count, so the prompt appears after
                    ' gnidletime ticks; ShowDialog blocks this handler until frmIdle closes, and
                    ' Beep sounds only after that.
                    XtraMessageBox.Show("Application was minimised for last " & gnidletime, "ZENSATRO: Wait state")
                    Dim dlg As New frmIdle
                    dlg.ShowDialog(Me)
                    Beep()
                End If
            Else
                ' Any active, non-minimised tick resets the counter, so the minimised count always
                ' starts again from zero.
                ntmcount = 0
                If ActiveForm Is Nothing Then Return
                ' While frmIdle itself is the active form, no further prompt is raised on top of
                ' it.
                If Form.ActiveForm.Name = "frmIdle" Then
                    Return
                End If
                Dim idleTime As TimeSpan? = _inactiveTimeRetriever.GetInactiveTime()
                ' A Nothing result means no inactive time was available, and this tick does
                ' nothing.
                If idleTime Is Nothing Then
                Else
                    ' The prompt shows only while the idle seconds lie strictly between gnidletime
                    ' and gnidletime + 1, so it fires on a tick that lands in that one-second
                    ' band: with gnidletime = 300, 300.4 s shows it, while 300.0 s and 301.2 s do
                    ' not.
                    If idleTime.Value.TotalSeconds > gnidletime And idleTime.Value.TotalSeconds < gnidletime + 1 Then
                        XtraMessageBox.Show("Application was at idle state for last " & gnidletime & vbCrLf & "Hence Re-connect to application", "ZENSATRO: Wait state")
                        Dim dlg As New frmIdle
                        dlg.ShowDialog(Me)
                    Else
                    End If
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Losing focus restarts the minimised tick count, so a full gnidletime ticks must pass again
    ''' before the minimised prompt.
    ''' </summary>
    Private Sub frmMenu_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        ntmcount = 0
    End Sub

    ''' <summary>
    ''' The role key ErrorLog gates this form; only a True result from Checkrole lets it open and
    ''' disables the item.
    ''' </summary>
    Private Sub mnuErrorLog_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuErrorLog.ItemClick
        Dim lsrole As String = "ErrorLog"
        Dim lsmenu As String = ""
        Dim llret As Boolean
        llret = Checkrole(lsrole, lsmenu)
        If llret = False Then
            Exit Sub
        End If
        MainformDisplay()
        frmErrorLog.MdiParent = Me
        frmErrorLog.Show()
        mnuErrorLog.Enabled = False
    End Sub

    ''' <summary>
    ''' Dispatch and receipt trackers follow the single-instance pattern, each disabling only its
    ''' own item.
    ''' </summary>
    Private Sub mnuFormtrackerfordispatch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFormtrackerfordispatch.ItemClick

        MainformDisplay()
        frmFormTrackerDispatched.MdiParent = Me
        frmFormTrackerDispatched.Show()
        mnuFormtrackerfordispatch.Enabled = False
    End Sub

    Private Sub mnuFormtrackerforreceipt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFormtrackerforreceipt.ItemClick

        MainformDisplay()
        frmFormTrackerReceived.MdiParent = Me
        frmFormTrackerReceived.Show()
        mnuFormtrackerforreceipt.Enabled = False
    End Sub

    Private Sub mnuCouriermast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCouriermast.ItemClick

        MainformDisplay()
        frmCourierMaster.MdiParent = Me
        frmCourierMaster.Show()
        mnuCouriermast.Enabled = False
    End Sub

    ''' <summary>
    ''' Both shared flags are set to False before Show, so values left by another caller are not in
    ''' force when this form opens.
    ''' </summary>
    Private Sub mnuCarryBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucarryBrok.ItemClick
        MainformDisplay()
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDisplayCarrybrok.MdiParent = Me
        frmDisplayCarrybrok.Show()
        mnucarryBrok.Enabled = False
    End Sub


    ''' <summary>
    ''' The release-notes form is shown without disabling mnuhelpupdates, so the item stays
    ''' clickable.
    ''' </summary>
    Private Sub mnuhelpupdates_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuhelpupdates.ItemClick

        MainformDisplay()
        frmreleasenote.MdiParent = Me
        frmreleasenote.Show()
    End Sub
    Private Sub mnuldbranchmaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldbranchmaster.ItemClick
        MainformDisplay()

        frmLDBranchmaster.MdiParent = Me
        frmLDBranchmaster.Show()
        mnuldbranchmaster.Enabled = False

    End Sub

    ''' <summary>
    ''' Only mbCalledFrombrokslabverify is cleared here; mbCalledFromClient keeps whatever value it
    ''' already held.
    ''' </summary>
    Private Sub mnuConScripBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuConScripBrok.ItemClick
        MainformDisplay()
        mbCalledFrombrokslabverify = False
        frmDisplayConScripBrok.MdiParent = Me
        frmDisplayConScripBrok.Show()
        mnuConScripBrok.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears both shared flags before showing, like the carry brokerage handler.
    ''' </summary>
    Private Sub mnuDelBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDelBrok.ItemClick
        MainformDisplay()
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDisplayDelbrok.MdiParent = Me
        frmDisplayDelbrok.Show()
        mnuDelBrok.Enabled = False
    End Sub

    Private Sub mnuJobBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuJobBrok.ItemClick
        MainformDisplay()
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDisplayJobBrok.MdiParent = Me
        frmDisplayJobBrok.Show()
        mnuJobBrok.Enabled = False
    End Sub

    Private Sub mnuTurnoverBrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTurnoverBrok.ItemClick
        MainformDisplay()
        mbCalledFromClient = False
        mbCalledFrombrokslabverify = False
        frmDisplayTurnover.MdiParent = Me
        frmDisplayTurnover.Show()
        mnuTurnoverBrok.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the other brokerage handlers, no shared flag is changed before this form is shown.
    ''' </summary>
    Private Sub mnuclscripbrok_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclscripbrok.ItemClick
        MainformDisplay()
        frmDisplayClScripBrok.MdiParent = Me
        frmDisplayClScripBrok.Show()
        mnuclscripbrok.Enabled = False
    End Sub

    Private Sub mnujrgJVTransfer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnujrgJVTransfer.ItemClick

        MainformDisplay()
        frmLDJVTransfer.MdiParent = Me
        frmLDJVTransfer.Show()
        mnujrgJVTransfer.Enabled = False

    End Sub

    Private Sub mnuldregion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldregion.ItemClick
        MainformDisplay()

        frmLDRegionmaster.MdiParent = Me
        frmLDRegionmaster.Show()
        mnuldregion.Enabled = False
    End Sub

    Private Sub mnuldteamleader_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldteamleader.ItemClick

        MainformDisplay()
        frmLdTeamleader.MdiParent = Me
        frmLdTeamleader.Show()
        mnuldteamleader.Enabled = False
    End Sub

    Private Sub mnuldbankmaster_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldbankmaster.ItemClick

        MainformDisplay()
        frmLDBankMaster.MdiParent = Me
        frmLDBankMaster.Show()
        mnuldbankmaster.Enabled = False

    End Sub


    ''' <summary>
    ''' No MainformDisplay call here, unlike the other single-instance handlers.
    ''' </summary>
    Private Sub mnuwatermark_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuwatermark.ItemClick
        frmwatermark.MdiParent = Me
        frmwatermark.Show()
        mnuwatermark.Enabled = False
    End Sub
    ''' <summary>
    ''' A new frmAuditLDReports is created on each click with mcoption assigned before Show, so
    ''' several audit windows can coexist and the item is never disabled.
    ''' </summary>
    Private Sub mnuClmastaudittrailreport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RptClientMasterAudittrail.ItemClick
        Dim lfrm = New frmAuditLDReports
        lfrm.mcoption = ""
        lfrm.MdiParent = Me
        lfrm.Show()
    End Sub

    Private Sub mnulddealer_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulddealer.ItemClick
        MainformDisplay()
        frmLDDealermaster.MdiParent = Me
        frmLDDealermaster.Show()
        mnulddealer.Enabled = False
    End Sub

    Private Sub mnuldzonal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldzonal.ItemClick
        MainformDisplay()
        frmLDZonalmaster.MdiParent = Me
        frmLDZonalmaster.Show()
        mnuldzonal.Enabled = False
    End Sub

    Private Sub mnulddefaultfamilysetting_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnulddefaultfamilysetting.ItemClick
        MainformDisplay()
        frmLdFamilysetting.MdiParent = Me
        frmLdFamilysetting.Show()
        mnulddefaultfamilysetting.Enabled = False
    End Sub

    Private Sub mnuldrefmast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldrefmast.ItemClick

        MainformDisplay()
        frmLdReferenceMaster.MdiParent = Me
        frmLdReferenceMaster.Show()
        mnuldrefmast.Enabled = False
    End Sub

    Private Sub mnuInOutMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInOutMaster.ItemClick

        MainformDisplay()
        frmInward.MdiParent = Me
        frmInward.Show()
        mnuInOutMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' Bank detail changes open through the single-instance pattern and disable
    ''' mnuldBankModification.
    ''' </summary>
    Private Sub mnuldBankModification_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBankModification.ItemClick
        MainformDisplay()
        frmBankDetailMaster.MdiParent = Me
        frmBankDetailMaster.Show()
        mnuldBankModification.Enabled = False
    End Sub
End Class
