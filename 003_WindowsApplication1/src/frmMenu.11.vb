' The menu form's visible items come from a database query, several menu clicks open child forms
' inside this MDI form, and a timer prompts the user after a period of inactivity. SetMenu first
' runs a lookup for some users to pick one of three query shapes. When the connection mode matches
' a set value, it tags and encrypts each SQL text. It then hides every BarMgr1 item and shows only
' those whose Tag appears in the result. tmidle_Tick and Form1_LostFocus share the ntmcount
' counter. moIdleTimeReader supplies the inactive time used when a form is active.
Option Compare Text

Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Convert
Imports CCMService.Common

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Source of the inactive time that tmidle_Tick compares with Globals.IdleTimeout; if it is
    ''' Nothing when the timer fires, the resulting exception is swallowed by the tick handler's
    ''' Catch.
    ''' </summary>
    Private moIdleTimeReader As cIdleTimeStool

    ''' <summary>
    ''' Any exception, from the lookup, the query or the late-bound calls, goes to
    ''' Globals.ShowError, and the items already processed keep the visibility set so far.
    ''' </summary>
    Sub SetMenu()
        Try
            Dim strmultitasking As String
            strmultitasking = ""
            ' The preliminary lookup runs only when UserDetails(16) equals one of three table
            ' strings and the group matches; every other user gets the shape built in the outer
            ' Else branch.
            If (Globals.UserDetails(16) = StringTable.GetString(1099793) Or Globals.UserDetails(16) = StringTable.GetString(85573) Or Globals.UserDetails(16) = StringTable.GetString(1099802)) And Globals.UserGroup = StringTable.GetString(2193) Then
                Dim strsql2 As String : strsql2 = ""
                ' The user id is trimmed and uppercased before being joined into the lookup text,
                ' so the case typed at login does not affect the match.
                strsql2 = StringTable.GetString(1974967) & UCase(Globals.UserId.Trim) & StringTable.GetString(14452)
                strsql2 = strsql2 & StringTable.GetString(5951816)
                ' In this connection mode the SQL gets a random token appended, is logged before
                ' and after, and is sent encrypted; the same steps repeat for the menu query, each
                ' time replacing Globals.RandomToken.
                If Globals.ConnectionMode = StringTable.GetString(38015) Then
                    Globals.RandomToken = Rnd()
                    strsql2 = strsql2 & StringTable.GetString(38018) & Globals.RandomToken
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) & strsql2)
                    strsql2 = CommonCryptoEngine.EncryptSql(strsql2, StringTable.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) & strsql2)
                End If

                Dim cl As New clsValidate
                ' A non-empty result picks the shorter query shape, and an empty one picks the
                ' longer alternative.
                Dim multitask As String : multitask = cl.GetRecord(strsql2, Globals.ConnectionMode)
                If multitask <> "" Then
                    strmultitasking = ""
                    strmultitasking = strmultitasking & StringTable.GetString(5951905)
                    strmultitasking = strmultitasking & StringTable.GetString(5952159)
                    ' Only trailing spaces are removed here, unlike the Trim and UCase in the
                    ' lookup, so the user id enters this query in its stored case.
                    strmultitasking = strmultitasking & StringTable.GetString(5952373) & RTrim(Globals.UserId) & StringTable.GetString(764842)
                    strmultitasking = strmultitasking & StringTable.GetString(5952503) & Globals.UserDetails(16) & StringTable.GetString(811026)
                    strmultitasking = strmultitasking & StringTable.GetString(5952578)
                    strmultitasking = strmultitasking & StringTable.GetString(5952639)
                Else
                    strmultitasking = ""
                    strmultitasking = strmultitasking & StringTable.GetString(5952795)
                    strmultitasking = strmultitasking & StringTable.GetString(5952983)
                    strmultitasking = strmultitasking & StringTable.GetString(5953165)
                    strmultitasking = strmultitasking & StringTable.GetString(5953198)
                    strmultitasking = strmultitasking & StringTable.GetString(5953269)
                    strmultitasking = strmultitasking & StringTable.GetString(5953433)
                    strmultitasking = strmultitasking & StringTable.GetString(5953534)
                    strmultitasking = strmultitasking & StringTable.GetString(5953595) & RTrim(Globals.UserId) & StringTable.GetString(1213804)
                    strmultitasking = strmultitasking & StringTable.GetString(5952503) & Globals.UserDetails(16) & StringTable.GetString(811026)
                    strmultitasking = strmultitasking & StringTable.GetString(5953658)
                End If
            Else
                strmultitasking = ""
                strmultitasking = strmultitasking & StringTable.GetString(5951905)
                strmultitasking = strmultitasking & StringTable.GetString(5952159)
                strmultitasking = strmultitasking & StringTable.GetString(5952373) & RTrim(Globals.UserId) & StringTable.GetString(764842)
                strmultitasking = strmultitasking & StringTable.GetString(5952503) & Globals.UserDetails(16) & StringTable.GetString(811026)
                ' Identical to the shape built for a non-empty lookup except for this one
                ' fragment, which replaces 5952578.
                strmultitasking = strmultitasking & StringTable.GetString(5953816)
                strmultitasking = strmultitasking & StringTable.GetString(5952639)

            End If

            If Globals.ConnectionMode = StringTable.GetString(38015) Then
                Globals.RandomToken = Rnd()
                strmultitasking = strmultitasking & StringTable.GetString(38018) & Globals.RandomToken
                Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38023) & strmultitasking)
                strmultitasking = CommonCryptoEngine.EncryptSql(strmultitasking, StringTable.GetString(38056))
                Logger.WriteLog(LogCategory.Debug, StringTable.GetString(38089) & strmultitasking)
            End If
            ' dt may come back Nothing or with no rows; the check below then leaves every dynamic
            ' item hidden.
            Dim dt = Globals.GetDataTable(strmultitasking, Globals.ConnectionMode)
            '----------------------dynamic menu-------------------
            Dim mnu As Object
            ' Every item is hidden first so that only query matches become visible; CallByName
            ' works late-bound, so an item lacking a named property throws and stops the loop,
            ' sending control to the Catch.
            For Each mnu In BarMgr1.Items
                CallByName(mnu, StringTable.GetString(5953879), CallType.Let, DevExpress.XtraBars.BarItemVisibility.Never)
                ' Reads a chain of three properties from the item and sets a fourth on the final
                ' object to HKeyPrefix.Show.
                CallByName(CallByName(CallByName(CallByName(mnu, StringTable.GetString(5953900), CallType.Get), StringTable.GetString(5953941), CallType.Get), StringTable.GetString(5953954), CallType.Get), StringTable.GetString(5953977), CallType.Let, DevExpress.Utils.HKeyPrefix.Show)
            Next
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' Each row's column value is joined to item.Tag with Object equality, so a row
                ' value and a Tag of different types, such as Integer 5 and String "5", do not
                ' match; duplicate rows just set Always twice.
                Dim menuItems = From dr As DataRow In dt.Rows
                                Join item As DevExpress.XtraBars.BarItem In BarMgr1.Items
                                On dr(StringTable.GetString(5953879)) Equals item.Tag
                                Where item IsNot Nothing
                                Select item
                For Each BarItem As DevExpress.XtraBars.BarItem In menuItems
                    BarItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Next
            End If
            '--------------------------------------
            menuexitt.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            ' The exit, skin and user id items are shown whatever the query returned.
            Globals.LoadSkinMenu(mnulookandfeel2, BarMgr1)
            mnulookandfeel2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            staticitm_UserId.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Catch ex As Exception
            Globals.ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this opens a new report instance on every click without closing
    ''' other children or disabling the item.
    ''' </summary>
    Private Sub RptClientMasterAudittrail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RptClientMasterAudittrail.ItemClick
        Dim frm As New frmAuditLDReports
        frm.bookcode = ""
        frm.MdiParent = Me
        frm.Show()

    End Sub

    ''' <summary>
    ''' Users whose category equals table string 2193 get no action; otherwise all children close,
    ''' the login form opens and the item is disabled so it cannot be opened twice.
    ''' </summary>
    Private Sub mnuRelogin_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRelogin.ItemClick
        If Globals.UserCategory = StringTable.GetString(2193) Then
            Exit Sub
        End If
        CloseAllChildForms()
        frmLogin.MdiParent = Me
        frmLogin.Show()
        mnuRelogin.Enabled = False
    End Sub

    ''' <summary>
    ''' Same gate and pattern as mnuRelogin, with the excluded category falling into the empty If
    ''' branch.
    ''' </summary>
    Private Sub mnuCouriermast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCouriermast.ItemClick
        If Globals.UserCategory = StringTable.GetString(2193) Then
        Else
            CloseAllChildForms()
            RptCourier.MdiParent = Me
            RptCourier.Show()
            mnuCouriermast.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The debugger steps over this handler, since it fires repeatedly.
    ''' </summary>
    <DebuggerStepThrough()>
    Private Sub tmidle_Tick(sender As Object, e As System.EventArgs) Handles tmidle.Tick
        Try
            ' Counts ticks, not seconds, while the app is minimized or has no active form; with
            ' IdleTimeout 5 the prompt appears on the fifth such tick, and the count keeps rising
            ' past 5, so it does not repeat until reset.
            If Me.WindowState = FormWindowState.Minimized Or Form.ActiveForm Is Nothing Then
                ntmcount = ntmcount + 1
                If ntmcount = Globals.IdleTimeout Then
                    Dim msg2 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(5954002) & Globals.IdleTimeout, StringTable.GetString(5954073))
                    Dim frm As New frmIdle
                    Dim str As System.Windows.Forms.DialogResult
                    str = frm.ShowDialog(Me)
                    Beep()
                End If
            Else
                ' Restoring or activating the form restarts the tick count.
                ntmcount = 0
                If Form.ActiveForm Is Nothing Then
                    Exit Sub
                Else
                    ' No idle prompt is raised while the form with this table-string name is
                    ' active.
                    If Form.ActiveForm.Name = StringTable.GetString(5068846) Then
                        Exit Sub
                    End If
                End If
                Dim rt As TimeSpan? = moIdleTimeReader.GetInactiveTime()
                If Not rt.HasValue Then
                Else
                    ' The prompt fires only when inactive time lies strictly between IdleTimeout
                    ' and IdleTimeout + 1 seconds; with IdleTimeout 300, 300.4 triggers and 301.2
                    ' does not, so a tick must land inside that one-second window.
                    If rt.Value.TotalSeconds > Globals.IdleTimeout And rt.Value.TotalSeconds < (Globals.IdleTimeout + 1) Then
                        Dim msg2 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(5954108) & Globals.IdleTimeout & StringTable.GetString(5954187), StringTable.GetString(5954073))
                        Dim frm As New frmIdle
                        Dim str As System.Windows.Forms.DialogResult
                        str = frm.ShowDialog(Me)
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every error, including a Nothing idle reader, is silently ignored so the timer keeps
            ' running.
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Losing focus resets ntmcount, so minimized counting starts again from zero.
    ''' </summary>
    Private Sub Form1_LostFocus(sender As Object, e As System.EventArgs) Handles Me.LostFocus

        ntmcount = 0

    End Sub
    ''' <summary>
    ''' Two gates apply, the category check and then CheckPermission with this permission key;
    ''' viewper is passed in empty and not read afterwards.
    ''' </summary>
    Private Sub mnuErrorLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuErrorLog.ItemClick
        If Globals.UserCategory = StringTable.GetString(2193) Then
            Exit Sub
        End If
        Dim per As String = StringTable.GetString(1234019)
        Dim viewper As String = ""
        If Globals.CheckPermission(per, viewper) = False Then
            Exit Sub
        End If
        CloseAllChildForms()
        frmError.MdiParent = Me
        frmError.Show()
        mnuErrorLog.Enabled = False
    End Sub


    ''' <summary>
    ''' Same gate and pattern as mnuCouriermast, opening the dispatch tracker's default instance.
    ''' </summary>
    Private Sub mnuFormtrackerfordispatch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFormtrackerfordispatch.ItemClick

        If Globals.UserCategory = StringTable.GetString(2193) Then
        Else
            CloseAllChildForms()

            FrmFormTrackerForDispatch.MdiParent = Me
            FrmFormTrackerForDispatch.Show()

            mnuFormtrackerfordispatch.Enabled = False
        End If
    End Sub

End Class
