' Maintains profile records: a navigator and a grid show the profile list, the edit boxes show one
' profile, and toolbar commands add, edit, save, delete, search and print. Reads use query text
' built by objclsMasterother and run through TORVEDOR.LDDataTable, LDDataTableAPI or an Oracle
' reader. Saves and deletes pass an eight-entry parameter list to one stored procedure and check
' its reply for a leading "ME". lcl_Dt_Fill is the shared row list that the navigator, the grid
' key and click handlers and delete all index by position, so it is reloaded through
' SubInitializeGrid after each change. The window closes only through the Exit command, which sets
' blnExitForm before FormClosing checks it.
Option Compare Text

Imports CCMService.Common
Imports TORVEDOR
Imports CCMService.Entity
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Profile maintenance screen. Toolbar clicks raise private events that are handled in this class.
''' pcNKey holds the mode, which is sent to the procedure as NTYPE: "A" add, "E" edit, "X" delete,
''' "D" display after reset, "N" after a save or its Cancel, "F" search. Option Compare Text makes string
''' comparisons in this file ignore case.
''' </summary>
Public Class frmProfileMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Attaches the bar items at load, and its LD_EnableDisableToolBar call switches button states
    ''' when adding, editing or after a save or delete.
    ''' </summary>
    Dim lcl_toolbar As New LDToolBar                    'This class is used for custom tool bar
    Dim lcl_conn As New LDconnection                    'Used to call Sp

    ''' <summary>
    ''' Shared profile list. SubInitializeGrid fills it, Add replaces it with the next-code row
    ''' until the list is reloaded, and the navigator, grid handlers and delete read it by row
    ''' position.
    ''' </summary>
    Dim lcl_Dt_Fill As New DataTable   'All Function used here are available in modcommonfunctions with prefix  MChk_
    Dim lcl_cmn As New LDcommonFunctions

    ''' <summary>
    ''' Grid key and click handlers ignore row moves while this is "A" or "E", and the profile code
    ''' check runs only while it is "A".
    ''' </summary>
    Dim pcNKey As String 'For holding Query Type

    Private Event EditDeleteDisplayClick() 'It invokes when Edit Button Clicked

    Private Event SaveData() 'It invokes When Save Button clicked

    Private Event AddClick()  'It invokes When Add Button Clicked

    Private Event ResetClick() 'It invokes when Reset Display (All Button in menu click)

    Private Event BrowseClick() 'It invokes When browse Button Clicked

    Private Event RefreshClick() 'It invokes when Refresh Button Clicked

    Private Event DeleteClick()  'It invokes When Delete button Clicked

    Private Event PrintClick()  'It invokes When print Clicked

    Private Event ExitClick() 'It invokes When Exit Clicked

    ''' <summary>
    ''' Set only by SubExitForm after the user confirms. FormClosing cancels every close while this
    ''' is False, and the profile code validation is skipped once it is True.
    ''' </summary>
    Dim blnExitForm As Boolean
    ''' <summary>
    ''' Its second argument picks the query: 1 reads the list or one code, and 2 returns the row
    ''' whose NPROFILECODE fills the code box for a new record.
    ''' </summary>
    Dim objclsMasterother As New TORVEDOR.clsMasterother

    Sub New()
        ' The wait form is closed in frmProfileMaster_Load, at the end of the Try block or in its Catch block.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Because the close button is disabled at load and this cancels any other close, the Exit
    ''' command is the only way to leave the form.
    ''' </summary>
    Private Sub frmProfileMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnExitForm = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Escape goes through the same confirmation as the Reset toolbar command.
    ''' </summary>
    Private Sub frmProfileMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' ResetClick sets the mode to "D" only when the user answers Yes.
            RaiseEvent ResetClick()
        End If
    End Sub

#Region " Form Top"
    ''' <summary>
    ''' Load order matters: the list table must be filled before the first row can be shown, and the
    ''' dropdown items must exist before a row's operator values are put into the check combos.
    ''' </summary>
    Private Sub frmProfileMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' With the close button off, the user has to use the Exit command, which sets blnExitForm
        ' so that FormClosing allows the close.
        lcl_cmn.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try
            ' These names must match the item names tested in brMainMenu_ItemClick and in the
            ' enable loops below.
            Dim lcl_toolbar_items As New ArrayList
            With lcl_toolbar_items
                .Add("mnuadd")
                .Add("mnuedit")
                .Add("mnusave")
                .Add("mnurefresh")
                .Add("mnureset")
                .Add("mnudelete")
                .Add("mnuprint")
                .Add("mnuexit")
            End With


            'Attaching Custom ToolBar to Form
            lcl_toolbar.LD_ToolBar(Me, brMainMenu, Bar1, lcl_toolbar_items)


            'Specific Format
            SubInitializeGrid()
            ' Called once here. The grid click handler clears both item lists before calling it
            ' again, so the items are not added twice.
            fillDropdownValue()

            ' With no profiles the edit boxes stay blank and the grid is not bound, but the
            ' toolbar is still set up below.
            If lcl_Dt_Fill.Rows.Count > 0 Then
                SubBrowseCode(lcl_Dt_Fill.Rows(0).Item(0).ToString)
                SubFillGrid()
            End If

            'Disabling Change Value
            lcl_cmn.LD_EnableChange(Me, False)

            ' Starts in browse state: every item except Save is enabled, so Save becomes usable
            ' only after Add or Edit changes the bar.
            For Each itm In brMainMenu.Items
                If itm.Name = "mnusave" Then
                    itm.Enabled = False
                Else
                    itm.Enabled = True
                End If
            Next

            ' Closes the wait form opened in the constructor. The Catch block closes it too, so an
            ' error during load does not leave it showing.
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception

            WaitForm.Instance("Loading...", Nothing) = False

            Dim cp As Integer
            ' Finds "line" in the stack trace and reads the number that Val takes from the text
            ' six characters after it. cp stays 0 when no match is found.
            If Regex.IsMatch(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    cp = CInt(Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)))
                End If
            End If
            ' Shows the message text, the method name and the line number found above, in place of
            ' letting the exception escape Load.
            Dim Result As DialogResult = XtraMessageBox.Show(Me, "Message : " & ex.Message & vbCrLf & "Sub : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & "  Line : " & cp, "CCM")

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the whole profile list into lcl_Dt_Fill using an empty code and binds it to the
    ''' navigator. Every change path calls this again before it picks a row to show.
    ''' </summary>
    Private Sub SubInitializeGrid()


        Try
            Dim str_query As String
            Dim lcl_string_DB As String = ""

            str_query = objclsMasterother.getProfileMaster(pCcmAPI, 1, "", [PCOMPCD])
            ' The status text written into lcl_string_DB is not checked here, so a failed read
            ' shows up only as an empty or stale list.
            lcl_Dt_Fill = TORVEDOR.LDDataTable(str_query, [PCONSTR], [PUSERID], PDBPREFIX(0), lcl_string_DB, [PCOMPCD])

            'Filling Values to Grid
            DNFillDisplay.DataSource = lcl_Dt_Fill.DefaultView

        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try

    End Sub

    ''' <summary>
    ''' Loads one profile by code into the edit boxes. The navigator, browse, search, grid handlers
    ''' and the save, delete, cancel and reset paths all show a record through this method.
    ''' </summary>
    Private Sub SubBrowseCode(ByVal CNOTIFCODE As String)

        Dim Dttbl As DataTable      'Datatable for storing Values

        Try
            Dim str_string_DB As String = ""
            Dim str_Query As String = ""

            ' Under VB string comparison an empty string equals Nothing, so an empty code also
            ' exits without running the query.
            If CNOTIFCODE = Nothing Then
                Exit Sub
            End If

            str_Query = objclsMasterother.getProfileMaster(pCcmAPI, 1, CNOTIFCODE.Trim, [PCOMPCD])

            Dttbl = TORVEDOR.LDDataTable(str_Query, [PCONSTR], [PUSERID], PDBPREFIX(0), str_string_DB, [PCOMPCD])

            'Check for Empty Table
            If str_string_DB.Trim.Substring(0, 2) <> "ME" Then
                ' Shown when the status does not start with "ME". The text after the two-character
                ' prefix is the message, and loading still goes on with whatever rows came back.
                XtraMessageBox.Show(str_string_DB.Substring(2).Trim, "CCM - " & Text, MessageBoxButtons.OK)
            End If

            ' When no row is found the boxes keep their earlier values, because nothing is cleared
            ' first.
            If Dttbl.Rows.Count > 0 Then

                'Assign values from Database to Controls
                ctxtProfileCode.Text = Trim(Dttbl.Rows(0).Item("NPROFILECODE").ToString)
                ctxtProfileName.Text = Trim(Dttbl.Rows(0).Item("SPROFILENAME").ToString)
                ' Both EditValue and Text are set from the same column so the check combo shows
                ' the stored operator text even if it does not match a single listed item.
                chkcboScorebelow65.EditValue = Dttbl.Rows(0).Item("SSCOREBELOW65").ToString
                chkcboScorebelow65.Text = Dttbl.Rows(0).Item("SSCOREBELOW65").ToString
                chkcboScoreabove65.EditValue = Dttbl.Rows(0).Item("SSCOREABOVE65").ToString
                chkcboScoreabove65.Text = Dttbl.Rows(0).Item("SSCOREABOVE65").ToString
                ntxtReviewPeriod.Text = Trim(Dttbl.Rows(0).Item("NREVIEWPERIOD").ToString)
                ctxtDestProfileName.Text = Trim(Dttbl.Rows(0).Item("SDESTPROFILENAME").ToString)


            End If

        Catch ex As Exception

            ' Same stack-trace line lookup as in Load, but here the extracted text is assigned
            ' straight to the Integer cp.
            Dim cp As Integer
            If Regex.IsMatch(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    cp = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            Dim Result As DialogResult = XtraMessageBox.Show(Me, "Message : " & ex.Message & vbCrLf & "Sub : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & "  Line : " & cp, "CCM")
        End Try

    End Sub


    ''' <summary>
    ''' Maps each toolbar item name to a private event. The matching handlers are bound with Handles
    ''' Me.&lt;event&gt;, so a new command needs an event, a Case here and a handler.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick


        Try

            Select Case e.Item.Name


                Case "mnuadd"
                    RaiseEvent AddClick()

                Case "mnuedit"
                    RaiseEvent EditDeleteDisplayClick()

                Case "mnusave"
                    RaiseEvent SaveData()

                Case "mnureset"
                    RaiseEvent ResetClick()

                Case "mnuexit"
                    RaiseEvent ExitClick()

                Case "mnudelete"
                    RaiseEvent DeleteClick()

                Case "mnubrowse"
                    RaiseEvent BrowseClick()

                Case "mnurefresh"
                    RaiseEvent RefreshClick()

                Case "mnuprint"
                    RaiseEvent PrintClick()


            End Select

        Catch ex As Exception

            Dim cp As Integer
            If Regex.IsMatch(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    cp = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            Dim Result As DialogResult = XtraMessageBox.Show(Me, "Message : " & ex.Message & vbCrLf & "Sub : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & "  Line : " & cp, "CCM")
        End Try


    End Sub

#End Region


    ''' <summary>
    ''' Starts a new record: it clears the boxes, switches to add mode, gets the code to use from
    ''' the server, and locks the code box and the navigator until Save or its Cancel.
    ''' </summary>
    Private Sub SubEnableScreen() Handles Me.AddClick

        Dim chk_value As String = ""

        Try
            Dim Str_Query As String

            lcl_cmn.LD_ClearControls(Me)

            ' The mode is set before any query runs, so an error below still leaves the form in
            ' add mode with editing on.
            pcNKey = "A"
            lcl_cmn.LD_EnableChange(Me, True)
            lcl_toolbar.LD_EnableDisableToolBar(Me.brMainMenu, "mnuadd")


            ' Reset and Exit are turned off so the user must finish through Save, either saving or
            ' cancelling, before leaving add mode.
            For Each itm In brMainMenu.Items
                If itm.Name = "mnureset" Or itm.Name = "mnuexit" Then
                    itm.Enabled = False
                End If

            Next

            Str_Query = objclsMasterother.getProfileMaster(pCcmAPI, 2, "", [PCOMPCD])
            ' This overwrites the shared list with the type-2 result. Navigator and grid positions
            ' read from lcl_Dt_Fill do not match the full list again until SubInitializeGrid runs
            ' on save or cancel.
            lcl_Dt_Fill = TORVEDOR.LDDataTable(Str_Query, [PCONSTR], [PUSERID], PDBPREFIX(0), chk_value, [PCOMPCD])

            ' Any status without the "ME" prefix stops here and shows the server text after the
            ' two-character prefix, leaving the code box empty.
            If chk_value.Trim.Substring(0, 2) <> "ME" Then
                Dim lcl_dialogResult As DialogResult = XtraMessageBox.Show(chk_value.Substring(2).Trim, "CCM - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If lcl_Dt_Fill.Rows.Count > 0 Then
                ctxtProfileCode.Text = Trim(lcl_Dt_Fill.Rows(0).Item("NPROFILECODE").ToString)

            End If
            ' The code comes from the server and cannot be typed. Disabling the navigator keeps
            ' the user from loading another record over the new one.
            ctxtProfileCode.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtProfileName.Text = ""
            'Focus Control Priority wise
            ctxtProfileCode.Focus()


        Catch ex As Exception
            Dim cp As Integer
            If Regex.IsMatch(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    cp = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "line", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            Dim Result As DialogResult = XtraMessageBox.Show(Me, "Message : " & ex.Message & vbCrLf & "Sub : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & "  Line : " & cp, "CCM")
        End Try

    End Sub


    ''' <summary>
    ''' Opens the shared browse dialog on the full profile list and shows the chosen profile. It
    ''' moves both the navigator and the grid to the row position the dialog returns.
    ''' </summary>
    Private Sub SubBrowseGrid() Handles Me.BrowseClick


        Dim subshowcustomerbrowse As New FrmCommonBrowse

        Dim StrQuery As String = objclsMasterother.getProfileMaster(pCcmAPI, 1, "", [PCOMPCD])
        subshowcustomerbrowse.pcBrowFormCap = "Profile Master"
        ' One width for each of the four browse columns, in list order.
        subshowcustomerbrowse.pcColWidth = "50,300,200,100"

        subshowcustomerbrowse.pcBrowQuery = StrQuery

        subshowcustomerbrowse.pcBrowseInputString = "NPROFILECODE"
        subshowcustomerbrowse.pcBrowseoption = "S"
        Dim Result As DialogResult = subshowcustomerbrowse.ShowDialog(Me)


        ' An empty return string means the dialog was closed without a choice, so the current
        ' record stays.
        If subshowcustomerbrowse.pcBrowRetString = String.Empty Then
            Exit Sub
        End If
        'Assigning Values to Controls
        SubBrowseCode(subshowcustomerbrowse.pcBrowRetString)
        ' The dialog's position is applied to both the navigator and the grid, which relies on the
        ' dialog listing rows in the same order as lcl_Dt_Fill.
        DNFillDisplay.Position = subshowcustomerbrowse.pnNetPosition
        grVwProfileMaster.FocusedRowHandle = subshowcustomerbrowse.pnNetPosition

    End Sub

    ''' <summary>
    ''' Leaves the screen only after a Yes. It turns the main menu items back on, logs the exit
    ''' action, then disposes and closes the form.
    ''' </summary>
    Private Sub SubExitForm() Handles Me.ExitClick
        If XtraMessageBox.Show("Exit to Main Window?", "CCM - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Must be set before Close, or FormClosing would cancel the close.
            blnExitForm = True
            ' Turns the main menu items back on, including the one that opens this screen.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuProfileMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuProfileMaster)
            End With

            ' The form is disposed before Close is called. Close still has to get past
            ' FormClosing, which is why blnExitForm is already True.
            GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()

        End If


    End Sub

    ''' <summary>
    ''' Deletes the displayed profile through the same stored procedure as save, with mode "X". On
    ''' success it reloads the list and shows its first row, or unbinds the grid if no rows are
    ''' left.
    ''' </summary>
    Private Sub SubDeleteData() Handles Me.DeleteClick

        Dim str_querydata As String

        ' The check uses the shared list, so it reports no records only when the last load found
        ' none.
        If lcl_Dt_Fill.Rows.Count = 0 Then
            Dim Result As DialogResult = XtraMessageBox.Show("No Records Found !", "CCM - " & Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show("Are you sure to Delete?", "CCM - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' Set before the parameter list is built because NTYPE carries it to the
                ' procedure.
                pcNKey = "X"
                ' The wait form is opened and then closed again before the procedure runs, so it
                ' is not showing during the call.
                WaitForm.Instance("Processing...", Me) = True

                'Prepare Data for Deleting
                Dim arr As New ArrayList
                ' Layout the procedure call relies on: a leading "pccomcd" entry, then NAME|value
                ' pairs in the order of the :1 to :8 placeholders. Adding or moving a column means
                ' changing this list and the placeholder count together.
                arr.Add("pccomcd")
                arr.Add("NTYPE|" & pcNKey)
                arr.Add("NPROFILECODE|" & ctxtProfileCode.Text.Trim)
                arr.Add("SPROFILENAME|" & ctxtProfileName.Text.Trim)
                arr.Add("SSCOREBELOW65|" & chkcboScorebelow65.Text.Trim)
                arr.Add("SSCOREABOVE65|" & chkcboScoreabove65.Text.Trim)
                ' Val keeps only a leading number, so "12 months" is sent as 12 and text with no
                ' leading digits is sent as 0.
                arr.Add("NREVIEWPERIOD|" & Val(ntxtReviewPeriod.Text.Trim))
                arr.Add("SDESTPROFILENAME|" & ctxtDestProfileName.Text.Trim)

                WaitForm.Instance("Loading...", Nothing) = False

                str_querydata = TORVEDOR.LDSaveTrans("GEN3_SETUP.PROC_IUD_PROFILEMASTER_V4(:1,:2,:3,:4,:5,:6,:7,:8)", arr, [PCONSTR], [PUSERID], PDBPREFIX(0), 1)
                ' The reply may hold several parts separated by ChrW(253). Only the first part is
                ' shown on failure.
                Dim strvalue() As String = Split(str_querydata, ChrW(253), -1, CompareMethod.Text)

                'Checking Return Values and Displaying Error
                If str_querydata.Substring(0, 2) <> "ME" Then
                    ' On failure the two-character status prefix is cut off and the form is left
                    ' as it was, still in mode "X".
                    Dim lcl_Result As DialogResult = XtraMessageBox.Show(strvalue(0).Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' Reloads the list first so the row chosen below comes from the data after the
                ' delete.
                SubInitializeGrid()
                'confirm delete
                If pcNKey = "X" Then
                    Dim lcl_Result As DialogResult = XtraMessageBox.Show("Record Deleted Successfully", "CCM - " & Text, MessageBoxButtons.OK)
                End If
                arr.Clear()
                lcl_toolbar.LD_EnableDisableToolBar(brMainMenu, "mnusave")
                lcl_cmn.LD_ClearControls(Me)

                'Disabling Change Value
                lcl_cmn.LD_EnableChange(Me, False)

                ' After a delete the form shows the first remaining profile and not the neighbour
                ' of the deleted one.
                If lcl_Dt_Fill.Rows.Count <> 0 Then
                    SubBrowseCode(lcl_Dt_Fill.Rows(0).Item(0).ToString)
                    SubFillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    ' Only the grid is unbound. The navigator is still bound to the now empty
                    ' list.
                    grConProfileMaster.DataSource = Nothing

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enters edit mode for the displayed record only when the list has rows. The code box stays
    ''' locked because the code identifies the record being saved.
    ''' </summary>
    Private Sub subedit() Handles Me.EditDeleteDisplayClick

        If lcl_Dt_Fill.Rows.Count > 0 Then

            pcNKey = "E"

            lcl_cmn.LD_EnableChange(Me, True)
            lcl_toolbar.LD_EnableDisableToolBar(brMainMenu, "mnuedit")

            For Each itm In brMainMenu.Items
                If itm.Name = "mnureset" Or itm.Name = "mnuexit" Then
                    itm.Enabled = False
                End If
            Next
            ' Locking the navigator keeps the user from moving to another record while changes are
            ' pending.
            ctxtProfileCode.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtProfileName.Focus()
        Else
            Dim Result As DialogResult = XtraMessageBox.Show("No Records Found !", "CCM - " & Text, MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Reset asks for confirmation, clears the boxes, returns the toolbar to browse state and
    ''' reloads the list, then shows its first row. The grid itself is not rebound here.
    ''' </summary>
    Private Sub SubResetDisplay() Handles Me.ResetClick

        If XtraMessageBox.Show("Are you sure to Reset Display?", "CCM - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pcNKey = "D"

            lcl_cmn.LD_ClearControls(Me)

            'Disabling Change Value
            lcl_cmn.LD_EnableChange(Me, False)

            ' Same browse-state toolbar as at load: everything except Save is enabled.
            For Each itm In brMainMenu.Items
                If itm.Name = "mnusave" Then
                    itm.Enabled = False
                Else
                    itm.Enabled = True
                End If
            Next

            'Filling Grids When Clicked
            SubInitializeGrid()

            ' With an empty list the boxes stay clear and the navigator is left as it was.
            If lcl_Dt_Fill.Rows.Count() > 0 Then
                DNFillDisplay.Enabled = True
                SubBrowseCode(lcl_Dt_Fill.Rows(0).Item(0).ToString)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Handles all three answers to the save prompt. Yes validates and sends the record with the
    ''' current mode. No goes back to editing. Cancel throws the changes away and returns to browse
    ''' state.
    ''' </summary>
    Private Sub SubSaveData() Handles Me.SaveData

        Dim lcl_dialogResult As String
        Dim str_querydata As String

        ' The DialogResult is stored in a String and compared with DialogResult values below
        ' through VB's implicit conversion.
        lcl_dialogResult = XtraMessageBox.Show("Do want to save ?", "CCM - " & Text, MessageBoxButtons.YesNoCancel)

        Select Case lcl_dialogResult

            Case Windows.Forms.DialogResult.Yes
                ' When MChk_EmptyString returns True the save stops with a message. The mode and
                ' editing state stay as they were.
                If MChk_EmptyString(ctxtProfileCode.Text) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter Profile Code", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileCode.Focus()
                Else
                    If ctxtProfileName.Text.Trim <> Nothing Then
                        ' Checks only the first character after trimming, so "9Gold" and " 9Gold"
                        ' are rejected, while "Gold9" passes.
                        If IsNumeric(ctxtProfileName.Text.Trim.Substring(0, 1)) Then
                            Dim lcl_Result_s As DialogResult = XtraMessageBox.Show("Profile Name Code should not start with a Number, Please Enter a Valid Code.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtProfileName.Focus()
                            Exit Sub
                        End If
                    End If
                    If MChk_EmptyString(ctxtProfileName.Text) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Enter Profile Name", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtProfileName.Focus()
                    Else

                        WaitForm.Instance("Processing...", Me) = True

                        'Prepare Data for Saving
                        Dim arr As New ArrayList
                        arr.Add("pccomcd")
                        ' The current mode decides whether the procedure inserts or updates. It is
                        ' "A" after Add and "E" after Edit.
                        arr.Add("NTYPE|" & pcNKey)
                        arr.Add("NPROFILECODE|" & ctxtProfileCode.Text.Trim)
                        arr.Add("SPROFILENAME|" & ctxtProfileName.Text.Trim)
                        arr.Add("SSCOREBELOW65|" & chkcboScorebelow65.Text.Trim)
                        arr.Add("SSCOREABOVE65|" & chkcboScoreabove65.Text.Trim)
                        arr.Add("NREVIEWPERIOD|" & Val(ntxtReviewPeriod.Text.Trim))
                        arr.Add("SDESTPROFILENAME|" & ctxtDestProfileName.Text.Trim)

                        WaitForm.Instance("Loading...", Nothing) = False

                        ' Same procedure and parameter layout as delete, differing only in NTYPE.
                        str_querydata = TORVEDOR.LDSaveTrans("GEN3_SETUP.PROC_IUD_PROFILEMASTER_V4(:1,:2,:3,:4,:5,:6,:7,:8)", arr, [PCONSTR], [PUSERID], PDBPREFIX(0), 1)
                        Dim strvalue() As String = Split(str_querydata, ChrW(253), -1, CompareMethod.Text)

                        'Checking Return Values and Displaying Error
                        If str_querydata.Substring(0, 2) <> "ME" Then
                            ' On failure the form stays in its add or edit state so the user can
                            ' correct the values and save again.
                            XtraMessageBox.Show(strvalue(0).Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
                        Else
                            ' On success the server text after the "ME" prefix is shown as the
                            ' confirmation message.
                            Dim lcl_Result As DialogResult = XtraMessageBox.Show(str_querydata.Substring(2), "CCM - " & Text, MessageBoxButtons.OK)
                            arr.Clear()

                            'filling the grid
                            SubInitializeGrid()
                            ' Reloads the saved code from the server, so the boxes show the stored
                            ' values and not the typed ones.
                            SubBrowseCode(ctxtProfileCode.Text)
                            SubFillGrid()

                            'Enabling Custom Tool Bar and Normal Tool Bar
                            lcl_toolbar.LD_EnableDisableToolBar(brMainMenu, "mnusave")
                            lcl_cmn.LD_EnableChange(Me, False)
                            DNFillDisplay.Enabled = True
                            ' "N" tells the grid handlers that row changes may load records again.
                            pcNKey = "N"
                        End If

                    End If
                End If

            Case Windows.Forms.DialogResult.No
                ' Editing is turned back on, since the user chose not to save but has not left the
                ' record.
                lcl_cmn.LD_EnableChange(Me, True)
                ' The mode is kept for the next save, so the code field is enabled again only
                ' when the user was adding.
                ctxtProfileCode.Enabled = IIf(pcNKey = "A", True, False)

            Case Windows.Forms.DialogResult.Cancel
                ' Cancel throws away the typed changes and returns to browse state with a fresh
                ' list.
                pcNKey = "N"
                lcl_cmn.LD_ClearControls(Me)
                lcl_cmn.LD_EnableChange(Me, False)

                For Each itm In brMainMenu.Items
                    If itm.Name = "mnusave" Then
                        itm.Enabled = False
                    Else
                        itm.Enabled = True
                    End If
                Next

                SubInitializeGrid()
                If lcl_Dt_Fill.Rows.Count > 0 Then
                    ' Shows the profile at the grid's focused row if there is one, and otherwise
                    ' the first row. For example, focused row 3 loads lcl_Dt_Fill row 3 and moves
                    ' the navigator there.
                    Dim CurrentRow As Integer = grVwProfileMaster.GetFocusedDataSourceRowIndex()
                    If CurrentRow >= 0 Then
                        DNFillDisplay.Position = grVwProfileMaster.GetFocusedDataSourceRowIndex()
                        SubBrowseCode(lcl_Dt_Fill.Rows(CurrentRow).Item(0).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        SubBrowseCode(lcl_Dt_Fill.Rows(0).Item(0).ToString)
                    End If
                    SubFillGrid()
                End If
                DNFillDisplay.Enabled = True

        End Select
    End Sub

    Private Sub SubPrintData() Handles Me.PrintClick
        ' Prints the grid view as it is currently shown.
        PrintGrid(grVwProfileMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Bound to the Refresh command. It opens the shared search dialog and loads the chosen
    ''' profile, but only while a profile code is shown.
    ''' </summary>
    Private Sub SubSearchData() Handles Me.RefreshClick
        Try
            ' An empty code box, as after a reset or a delete of the last row, blocks the search
            ' with a message.
            If ctxtProfileCode.Text.Trim <> "" Then
                Dim frmSearch As New frmCommonSearch
                ' The mode stays "F" after the search. The grid handlers skip only "A" and "E", so
                ' they keep working.
                pcNKey = "F"
                Dim strSplit() As String
                ' Passes "mnurefresh" in the code position of the list query, where other calls
                ' pass a profile code or an empty string.
                Dim StrQuery As String = objclsMasterother.getProfileMaster(pCcmAPI, 1, "mnurefresh", [PCOMPCD])
                With frmSearch
                    ' Clears the shared search filter before the dialog opens so an earlier search
                    ' does not carry over.
                    pcSearchFilter = ""
                    .Text = "Profile Master Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "NPROFILECODE,SPROFILENAME"
                    .SearchSQL = StrQuery
                    Dim strSearchText As String = .ctxtSreachText.Text.ToUpper
                    .GridColumnNames = "Profile Code,Profile Name"
                    Dim Result As DialogResult = .ShowDialog()
                    ' An empty result list means the dialog was closed without a choice.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The return string holds "|"-separated values, and the first one is used as
                    ' the profile code.
                    strSplit = Split(frmSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
                    SubBrowseCode(strSplit(0).ToString)
                    DNFillDisplay.Position = frmSearch.pnNetPosition
                    grVwProfileMaster.FocusedRowHandle = frmSearch.pnNetPosition
                End With
            Else
                Dim Result As DialogResult = XtraMessageBox.Show("Enter Profile Code to Search", "CCM - " & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try
    End Sub


    ''' <summary>
    ''' Checks the typed code only in add mode and not while exiting. Each failure shows a message
    ''' and puts focus back on the code box.
    ''' </summary>
    Private Sub ctxtProfileCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtProfileCode.Validating
        If blnExitForm <> True Then
            If pcNKey = "A" Then
                If ctxtProfileCode.Text.Trim = "" Then
                    Dim Result As DialogResult = XtraMessageBox.Show("Enter Profile Code ", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileCode.Focus()
                    Exit Sub
                ElseIf MChk_EmptyString(ctxtProfileCode.Text) Then
                    Dim lcl_Result As DialogResult = XtraMessageBox.Show("Space not allowed for profile code, Please enter a valid code.", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileCode.Focus()
                    Exit Sub
                Else
                    Dim RetValue As Integer
                    ' ProfileCodeExist returns 0 when the code is already stored and -1 when it is
                    ' free.
                    RetValue = ProfileCodeExist(ctxtProfileCode.Text)
                    If RetValue = 0 Then
                        ctxtProfileCode.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs the type-1 query for the given code and treats any returned row as an existing code. It
    ''' shows its own message in that case, and the reader is closed on both paths.
    ''' </summary>
    Public Function ProfileCodeExist(ByVal NPROFILECODE As String) As Integer
        Dim lcl_reader As OracleDataReader
        Dim lcl_str_query As String = ""
        Dim lcl_str_Msg As String = ""
        lcl_str_query = objclsMasterother.getProfileMaster(pCcmAPI, 1, NPROFILECODE.Trim, [PCOMPCD])
        lcl_reader = lcl_conn.LD_DataReader(lcl_str_query, [PCONSTR], [PUSERID], PDBPREFIX(0), lcl_str_Msg, Nothing, [PCOMPCD])
        ' Any row counts as a match. The status text in lcl_str_Msg is not examined.
        If lcl_reader.HasRows Then
            XtraMessageBox.Show("Program code ALREADY exists, Try new Code ", "CCM - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            lcl_reader.Close()
            ctxtProfileCode.Focus()
            Return 0
        Else
            lcl_reader.Close()
            Return -1
        End If
    End Function

#Region "Fill Grid"
    ''' <summary>
    ''' Binds the grid to a fresh copy of the profile list with readable column captions. The grid
    ''' handlers index lcl_Dt_Fill with the grid row index, which relies on both reads listing
    ''' profiles in the same order.
    ''' </summary>
    Private Sub SubFillGrid()
        Dim lcl_str_query As String = ""
        Dim lcl_Dttbl As New DataTable
        lcl_str_query = objclsMasterother.getProfileMaster(pCcmAPI, 1, "", [PCOMPCD])
        lcl_Dttbl = LDDataTableAPI(lcl_str_query, [PCOMPCD])
        ' Six captions, assigned by position to the query's columns in the order they come back.
        Dim columnsnames As String = "Profile Code,Profile Name,Score Below 65,Score Above 65,Review Period,Dest. Profile Name"
        Dim titles() As String
        titles = Split(columnsnames, ",", -1, CompareMethod.Text)
        ' A column count that differs from the six captions only shows a notice, and the loop
        ' below still runs.
        If titles.Count <> lcl_Dttbl.Columns.Count Then
            Dim result As DialogResult = XtraMessageBox.Show("Pending..!")
        End If
        For j = 0 To lcl_Dttbl.Columns.Count - 1
            lcl_Dttbl.Columns(j).Caption = titles(j)
        Next
        ' The grid gets its own table, separate from lcl_Dt_Fill, which the navigator is bound to.
        grConProfileMaster.DataSource = lcl_Dttbl.DefaultView

        grVwProfileMaster.OptionsBehavior.Editable = False 'wen it is deactive its cell wise truncate. it is active its Grid column wise truncate

    End Sub
#End Region

    ''' <summary>
    ''' Works out the target row from the navigator's position and the button clicked, then loads
    ''' that row's profile when it lies inside the list.
    ''' </summary>
    Private Sub SubCCMNaviagtion_Click(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim intPos As Integer
            intPos = Me.DNFillDisplay.Position

            Dim ncliknavi As String = e.Button.ButtonType.ToString

            ' Buttons other than these four leave intPos at the current position, which then
            ' reloads the current row.
            Select Case ncliknavi

                Case Is = "First"
                    intPos = 0

                Case Is = "Last"
                    intPos = lcl_Dt_Fill.Rows.Count - 1

                Case Is = "Next"
                    intPos = intPos + 1

                Case Is = "Prev"
                    intPos = intPos - 1

            End Select
            ' With 5 rows and the position at 4, Next gives 5, which is past the last index 4, so
            ' nothing loads. Prev at 0 gives -1, which is skipped the same way.
            If intPos >= 0 And intPos <= lcl_Dt_Fill.Rows.Count - 1 Then

                SubBrowseCode(lcl_Dt_Fill.Rows(intPos).Item(0).ToString)
                ' An audit entry is written only when a row was actually loaded.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuProfileMaster)
            End If

        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try
    End Sub

    ''' <summary>
    ''' P and N work as shortcuts for the navigator's Prev and Next buttons, so they go through the
    ''' same bounds check.
    ''' </summary>
    Private Sub frmProfileMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the boxes from the grid's focused row on each key press, unless a record is being
    ''' added or edited.
    ''' </summary>
    Private Sub grConProfileMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grConProfileMaster.KeyDown
        Try
            If pcNKey = "A" Or pcNKey = "E" Then
                Exit Sub
            End If
            ' A negative index means no data row is focused, such as when the grid is empty.
            Dim iCurrentRow = grVwProfileMaster.GetFocusedDataSourceRowIndex()
            If iCurrentRow < 0 Then
                Exit Sub
            End If
            SubBrowseCode(lcl_Dt_Fill.Rows(iCurrentRow).Item(0).ToString)
            DNFillDisplay.Position = iCurrentRow
        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try

    End Sub
    ''' <summary>
    ''' Fills both operator check combos with the same eight comparison operators, each with its
    ''' value equal to its shown text. Each call appends, so a second call without clearing would
    ''' give 16 items in each list.
    ''' </summary>
    Private Sub fillDropdownValue()
        chkcboScorebelow65.Properties.Items.AddRange(New CheckedListBoxItem() {New CheckedListBoxItem("<=", "<="), New CheckedListBoxItem(">=", ">="), New CheckedListBoxItem("=", "="), New CheckedListBoxItem(">", ">"), New CheckedListBoxItem("<", "<"), New CheckedListBoxItem("<>", "<>"), New CheckedListBoxItem("BETWEEN", "BETWEEN"), New CheckedListBoxItem("NOT BETWEEN", "NOT BETWEEN")})

        chkcboScoreabove65.Properties.Items.AddRange(New CheckedListBoxItem() {New CheckedListBoxItem("<=", "<="), New CheckedListBoxItem(">=", ">="), New CheckedListBoxItem("=", "="), New CheckedListBoxItem(">", ">"), New CheckedListBoxItem("<", "<"), New CheckedListBoxItem("<>", "<>"), New CheckedListBoxItem("BETWEEN", "BETWEEN"), New CheckedListBoxItem("NOT BETWEEN", "NOT BETWEEN")})
    End Sub

    ''' <summary>
    ''' Same row loading as the grid control's KeyDown, but bound to the view's KeyDown.
    ''' </summary>
    Private Sub grVwProfileMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwProfileMaster.KeyDown
        Try
            If pcNKey = "A" Or pcNKey = "E" Then
                Exit Sub
            End If
            Dim iCurrentRow = grVwProfileMaster.GetFocusedDataSourceRowIndex()
            If iCurrentRow < 0 Then
                Exit Sub
            End If
            ' The cell value is passed as an Object and converted to the String parameter of
            ' SubBrowseCode.
            SubBrowseCode(lcl_Dt_Fill.Rows(iCurrentRow).Item(0))
            DNFillDisplay.Position = iCurrentRow
        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try
    End Sub
    ''' <summary>
    ''' Bound to the grid control's Click event. It loads the focused row's profile unless a record
    ''' is being added or edited.
    ''' </summary>
    Private Sub grVwProfileMaster_FocusedRowChanged(sender As Object, e As EventArgs) Handles grConProfileMaster.Click
        Try
            If pcNKey = "A" Or pcNKey = "E" Then
                Exit Sub
            End If
            Dim currentpos As Integer
            currentpos = grVwProfileMaster.GetFocusedDataSourceRowIndex()
            If currentpos < 0 Then
                Exit Sub
            End If

            ' The lists are cleared and refilled before loading so the operator items are not
            ' duplicated and a row's stored values are shown against a clean item set.
            chkcboScorebelow65.Properties.Items.Clear()
            chkcboScoreabove65.Properties.Items.Clear()
            fillDropdownValue()

            SubBrowseCode(lcl_Dt_Fill.Rows(currentpos).Item(0))

            DNFillDisplay.Position = currentpos
        Catch ex As Exception
            Dim MRes As Object = ex
            CCMFunctions.ShowErrorMessage(MRes, Me)
            ex = CType(MRes, Exception)
        End Try
    End Sub

End Class
