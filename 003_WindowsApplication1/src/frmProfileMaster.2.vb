' Maintains the rows of the tblUTIProfile table on a DevExpress form. It lists profiles in code
' order, shows one record in edit controls, and sends saves and deletes to the stored procedure
' ZENSATRO.sp_UTIProfileMaster. Toolbar clicks are turned into private events that this same class
' handles, so each action lives in its own handler. The field moDataTable holds the code-ordered
' list, and its row index is shared by the data navigator, the grid and the browse and search
' results. mCucat holds a mode letter that later saves, key handlers and validation read. Option
' Compare Text makes the string comparisons with = and <> here case-insensitive.
Option Compare Text

Imports System.Text.RegularExpressions
Imports System.Reflection
Imports DevExpress.XtraEditors

Public Class frmProfileMaster

    ''' <summary>
    ''' Builds the bar in Load and switches its buttons between states through
    ''' LD_EnableDisableToolBar with "New", "Edit" or "Save".
    ''' </summary>
    Private moLDToolBar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Used only by ProfileCodeExist, which reads through a data reader rather than a table.
    ''' </summary>
    Private moLdconn As LDconnection = New LDconnection
    ''' <summary>
    ''' Holds profile codes and names ordered by NPROFILECODE, filled by FillDNFillDisplay, and its
    ''' row positions are the indexes the navigator and grid handlers use. frmAdd replaces it with
    ''' the one-row next-code result, so it holds the full list again only after the next
    ''' FillDNFillDisplay.
    ''' </summary>
    Private moDataTable As DataTable = New DataTable
    Private moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    Private mCucat As String
    ''' <summary>
    ''' These events are raised only inside this class, from BarManager_ItemClick and the Escape
    ''' key, and each raise runs its frmProfileMaster_ handler below synchronously.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmSearch()
    Private Event frmExit()
    Private Event frmExcel()
    ''' <summary>
    ''' Stays False until the user confirms Exit; FormClosing cancels every close while it is False,
    ''' and code validation skips its checks once it is True.
    ''' </summary>
    Private IsExiting As Boolean

    Public Sub New()
        ' The wait form is shown before the controls are built and is hidden at the end of a
        ' successful Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Form Events"

    ''' <summary>
    ''' Load disables the close box, and this cancels any other close, such as Alt+F4, so the form
    ''' closes only through the Exit handler after IsExiting is set.
    ''' </summary>
    Private Sub frmProfileMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmProfileMaster_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Escape character is code 27, the same value as Keys.Escape. The mode is set to R
        ' before Refresh asks its question, so it stays R whichever answer is given, and add or
        ' edit mode then no longer blocks the P and N keys or the grid handlers.
        If AscW(e.KeyChar) = Keys.Escape Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmProfileMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0
        Try
            ' Each caption marks its access-key letter with an ampersand, as Windows menus do; the
            ' whole strings, suffix included, are handed to LD_ToolBar.
            Dim ToolBarCaptionList As ArrayList = New ArrayList
            With ToolBarCaptionList
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, ToolBarCaptionList)
            ' Order matters: the list must be loaded before the first record can be taken from row
            ' 0, and the combos must be filled before DisplayRecords sets their values.
            FillDNFillDisplay()

            fillcombo()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If

            ' Starts in view mode: Save is disabled and every other toolbar item enabled, the same
            ' state that Refresh and a cancelled save restore.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each MEnu As Object In brMainMenu.Items
                If MEnu.name = "Save" Then
                    MEnu.enabled = False
                Else
                    MEnu.enabled = True
                End If
            Next

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Dim lnLineNo As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            ' MethodBase.GetCurrentMethod names this handler, not a deeper method that may have
            ' thrown.
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & MethodBase.GetCurrentMethod.Name & vbNewLine & "Line No : " & lnLineNo, "ZENSATRO Error")
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the code list into the shared moDataTable and rebinds the navigator to its view; the
    ''' paths that change table rows call it before reading row positions. The error text in
    ''' LcErrval is not checked here.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim LcErrval As String = ""
            Dim LcStr As String = " "
            ' Only code and name are read; the full record comes from DisplayRecords.
            LcStr = LcStr & " Select tblUTIProfile.NPROFILECODE as NPROFILECODE ,tblUTIProfile.CPROFILENAME as CPROFILENAME "
            LcStr = LcStr & " from tblUTIProfile tblUTIProfile "
            LcStr = LcStr & " Order by tblUTIProfile.NPROFILECODE "
            moDataTable = LD_DataTable(LcStr, gcUserId, gcUserPass, gcDataString(0), LcErrval)
            DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one profile by code and copies its fields into the edit controls. A local moDataTable
    ''' shadows the field here, so the shared list is left as it was.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcQuery, LcErrval As String
            lcQuery = ""
            LcErrval = ""
            ' Compared with a string, Nothing equals an empty string, so both Nothing and "" leave
            ' the controls unchanged.
            If Lcstr = Nothing Then
                Exit Sub
            End If

            lcQuery = " "
            lcQuery = lcQuery & " Select tblUTIProfile.NPROFILECODE As NPROFILECODE,tblUTIProfile.CPROFILENAME As CPROFILENAME,"
            lcQuery = lcQuery & " CSCOREBELOW65,CSCOREABOVE65,NREVIEWPERIOD,CDESTPROFILENAME "
            ' Both sides are trimmed and single quotes doubled, so a code typed as "A'1 " becomes
            ' 'A''1' in the SQL text.
            lcQuery = lcQuery & " From tblUTIProfile tblUTIProfile" & _
                            " Where Trim(tblUTIProfile.NPROFILECODE) =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            Dim moDataTable As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), LcErrval)
            ' A result starting with 99 counts as success. Any other prefix shows the text after
            ' its first two characters, but the controls are still filled from whatever rows came
            ' back.
            If Not LcErrval.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(LcErrval.Substring(2).Trim, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
            ' When no row matches, the controls keep their previous values.
            If moDataTable.Rows.Count > 0 Then
                ctxtProfileCode.Text = Trim(moDataTable.Rows(0).Item("NPROFILECODE").ToString)
                ctxtProfileName.Text = Trim(moDataTable.Rows(0).Item("CPROFILENAME").ToString)
                chkcboScorebelow65.EditValue = moDataTable.Rows(0).Item("CSCOREBELOW65").ToString
                chkcboScorebelow65.Text = moDataTable.Rows(0).Item("CSCOREBELOW65").ToString
                chkcboScoreabove65.EditValue = moDataTable.Rows(0).Item("CSCOREABOVE65").ToString
                chkcboScoreabove65.Text = moDataTable.Rows(0).Item("CSCOREABOVE65").ToString
                ntxtReviewPeriod.Text = Trim(moDataTable.Rows(0).Item("NREVIEWPERIOD").ToString)
                ctxtDestProfileName.Text = Trim(moDataTable.Rows(0).Item("CDESTPROFILENAME").ToString)
            End If

        Catch ex As Exception
            Dim lnLineNo As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & MethodBase.GetCurrentMethod.Name & vbNewLine & "Line No : " & lnLineNo, "ZENSATRO Error")
        End Try

    End Sub
    ''' <summary>
    ''' Maps each toolbar item name to its private event; names compare case-insensitively, and an
    ''' unmatched name does nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Search" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Dim lnLineNo As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & MethodBase.GetCurrentMethod.Name & vbNewLine & "Line No : " & lnLineNo, "ZENSATRO Error")
        End Try

    End Sub

#End Region

#Region "User-defined Events"

    ''' <summary>
    ''' Switches to add mode, clears the controls and proposes the next profile code.
    ''' </summary>
    Private Sub frmProfileMaster_frmAdd() Handles Me.frmAdd
        Dim LcErrval As String = ""
        Try
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            ' Refresh and Exit are turned off on top of the "New" toolbar state, so neither can be
            ' picked from the toolbar while adding.
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
            For Each MEnu As Object In brMainMenu.Items
                If MEnu.name = "Refresh" Or MEnu.name = "Exit" Then
                    MEnu.enabled = False
                End If
            Next
            Dim LcStr As String = ""
            ' Proposes one above the highest code: with codes 1, 2 and 7 the row holds 8. On an
            ' empty table MAX is NULL, so the row holds no value and the code box is left empty.
            LcStr = LcStr & " Select max(nprofilecode) + 1  as NPROFILECODE "
            LcStr = LcStr & " from tblUTIProfile tblUTIProfile "
            LcStr = LcStr & " Order by 1 "

            ' This overwrites the shared list with the single next-code row; Save, Refresh and a
            ' cancelled save reload it.
            moDataTable = LD_DataTable(LcStr, gcUserId, gcUserPass, gcDataString(0), LcErrval)
            If Not LcErrval.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(LcErrval.Substring(2).Trim, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then
                ctxtProfileCode.Text = Trim(moDataTable.Rows(0).Item("NPROFILECODE").ToString)
            End If
            ' The code box stays locked when a code was proposed and opens for typing only when
            ' the query gave none.
            ctxtProfileCode.Enabled = (ctxtProfileCode.Text.Trim = "")
            ' The navigator is disabled so the shown record can't move while adding; Save and a
            ' cancelled save enable it again, and Refresh does when rows exist.
            DNFillDisplay.Enabled = False
            ctxtProfileName.Text = ""
            ctxtProfileCode.Focus()
        Catch ex As Exception
            Dim lnLineNo As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLineNo = Val(ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & MethodBase.GetCurrentMethod.Name & vbNewLine & "Line No : " & lnLineNo, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' Opens a modal browse list, then shows the chosen profile and moves the navigator and the
    ''' grid to the row position the browse form reports.
    ''' </summary>
    Private Sub frmProfileMaster_frmBrowse() Handles Me.frmBrowse

        Dim MBrowFrm As FrmCommonBrowse
        MBrowFrm = New FrmCommonBrowse
        Dim lcQuery As String
        lcQuery = ""
        lcQuery = lcQuery & " Select tblUTIProfile.NPROFILECODE as "" Profile Code"",tblUTIProfile.CPROFILENAME as ""Profile Name"",cscorebelow65 as ""Score Below 65"","
        lcQuery = lcQuery & " cscoreabove65 as ""Score Above 65"",nreviewperiod as ""Review Period"",CDESTPROFILENAME as ""Dest Profile Name"""
        lcQuery = lcQuery & " from tblUTIProfile tblUTIProfile Order by tblUTIProfile.NPROFILECODE "
        MBrowFrm.pcBrowFormCap = "Browse : Profile Master Details"
        ' Widths go as a comma-separated list, here for the first two columns.
        MBrowFrm.pcColWidth = "100,200"
        MBrowFrm.pcBrowQuery = lcQuery
        MBrowFrm.pcBrowseInputString = "NPROFILECODE"
        MBrowFrm.ShowDialog(Me)
        ' An empty return string means nothing was chosen, and the current record stays shown.
        If MBrowFrm.pcBrowRetString = String.Empty Then
            Exit Sub
        End If

        DisplayRecords(MBrowFrm.pcBrowRetString)
        DNFillDisplay.Position = MBrowFrm.pnNetPosition
        grVwProfileMaster.FocusedRowHandle = MBrowFrm.pnNetPosition

    End Sub

    ''' <summary>
    ''' After confirmation, sends the current record with mode D to the procedure, then reloads the
    ''' list and shows the first remaining profile.
    ''' </summary>
    Private Sub frmProfileMaster_frmDelete() Handles Me.frmDelete
        Dim lcErrStr As String
        Dim Larrerr() As String
        Dim larrInputSet As ArrayList
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True

            larrInputSet = New ArrayList
            larrInputSet.Add("oresult¥O¥C¥")
            larrInputSet.Add("iuact¥I¥C¥" & mCucat)
            larrInputSet.Add("inprofilecode¥I¥C¥" & ctxtProfileCode.Text.Trim())
            larrInputSet.Add("iCPROFILENAME¥I¥C¥" & ctxtProfileName.Text.Trim())
            larrInputSet.Add("icscorebelow65¥I¥C¥" & chkcboScorebelow65.Text.Trim())
            larrInputSet.Add("icscoreabove65¥I¥C¥" & chkcboScoreabove65.Text.Trim())
            larrInputSet.Add("inreviewperiod¥I¥N¥" & CStr(Val(ntxtReviewPeriod.Text.Trim())))
            larrInputSet.Add("icdestprofilename¥I¥C¥" & ctxtDestProfileName.Text.Trim())
            WaitForm.Instance("Loading...", Nothing) = False

            ' The reply is read as text: one starting with 99 counts as success, and otherwise the
            ' part before the first ~ is shown without its first two characters.
            lcErrStr = CStr(LD_ExecProcedure("ZENSATRO.sp_UTIProfileMaster", larrInputSet, gcUserId, gcUserPass, gcDataString(0), 1))

            Larrerr = Split(lcErrStr, "~")

            If Not lcErrStr.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Larrerr(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The list is reloaded before rows are counted, so the deleted code no longer takes a
            ' navigator position.
            FillDNFillDisplay()
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' With rows left, the first profile is shown and the grid rebuilt; with none, the grid
            ' is unbound so no stale rows stay on screen.
            If Not moDataTable.Rows.Count = 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConProfileMaster.DataSource = Nothing
            End If
        End If

    End Sub


    ''' <summary>
    ''' Enters edit mode only when the list has at least one row.
    ''' </summary>
    Private Sub frmProfileMaster_frmEdit() Handles Me.frmEdit
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
            For Each MEnu As Object In brMainMenu.Items
                If MEnu.name = "Refresh" Or MEnu.name = "Exit" Then
                    MEnu.enabled = False
                End If
            Next
            ' The code is locked in edit mode, and Save's No branch unlocks it only for mode I.
            ctxtProfileCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtProfileName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Only a Yes answer closes the form.
    ''' </summary>
    Private Sub frmProfileMaster_frmExit() Handles Me.frmExit
        If (XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
            ' Set before Close so FormClosing lets the close through and code validation skips its
            ' checks.
            IsExiting = True
            ' frmMenu is used through its default instance: the profile master menu item and its
            ' siblings are enabled again, and the exit is recorded against that item.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuProfileMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuProfileMaster)
            End With
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' On Yes, returns to view mode, reloads the list and shows the first profile; the grid is not
    ''' rebuilt here.
    ''' </summary>
    Private Sub frmProfileMaster_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each MEnu As Object In brMainMenu.Items
                If MEnu.name = "Save" Then
                    MEnu.enabled = False
                Else
                    MEnu.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the fields, then sends them with the current mode letter to the procedure; No
    ''' keeps editing and Cancel drops the edits.
    ''' </summary>
    Private Sub frmProfileMaster_frmSave() Handles Me.frmSave
        Dim lcErrStr As String
        Dim larrInputSet As ArrayList
        ' The dialog result becomes a number string: Yes is 6, No is 7 and Cancel is 2, and
        ' comparing with those numbers converts the string back, so "6" = 6 holds.
        Dim lcSave As String = CStr(CInt(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)))
        If lcSave = 6 Then
            ' Code_NoJunk returning True marks unwanted characters, as the message says; each
            ' failed check refocuses the field and sends nothing.
            If Code_NoJunk(ctxtProfileCode.Text) = True Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileCode.Focus()
                Exit Sub
            End If
            ' A blank name skips the first-character test, since Substring(0, 1) on an empty
            ' string would throw.
            If ctxtProfileName.Text.Trim <> Nothing Then
                ' For example, "9 Grade" is refused and "Grade 9" passes.
                If IsNumeric(ctxtProfileName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtProfileName.Text) = True Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileName.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True
            larrInputSet = New ArrayList
            larrInputSet.Add("oresult¥O¥C¥")
            larrInputSet.Add("iuact¥I¥C¥" & mCucat)
            larrInputSet.Add("inprofilecode¥I¥C¥" & ctxtProfileCode.Text.Trim())
            larrInputSet.Add("icprofilename¥I¥C¥" & ctxtProfileName.Text.Trim())
            larrInputSet.Add("icscorebelow65¥I¥C¥" & chkcboScorebelow65.Text.Trim())
            larrInputSet.Add("icscoreabove65¥I¥C¥" & chkcboScoreabove65.Text.Trim())
            larrInputSet.Add("inreviewperiod¥I¥N¥" & CStr(Val(ntxtReviewPeriod.Text.Trim())))
            larrInputSet.Add("icdestprofilename¥I¥C¥" & ctxtDestProfileName.Text.Trim())
            WaitForm.Instance("Loading...", Nothing) = False

            lcErrStr = CStr(LD_ExecProcedure("ZENSATRO.sp_UTIProfileMaster", larrInputSet, gcUserId, gcUserPass, gcDataString(0), 1))

            Dim Larrerr() As String
            Larrerr = Split(lcErrStr, "~")

            If Not lcErrStr.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Larrerr(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' On success the whole reply after its first two characters is shown, including any ~
            ' parts.
            XtraMessageBox.Show((lcErrStr.Substring(2)), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            ' The list is reloaded first, then the saved record is reread by the code still in the
            ' box, so a new code shows with its stored values.
            FillDNFillDisplay()
            DisplayRecords(ctxtProfileCode.Text)
            FillGrid()

            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' X leaves add and edit mode, so P, N and grid selection work again.
            mCucat = "X"
        ElseIf lcSave = 7 Then
            ' No keeps the entered values and the mode letter, so the next Save sends the same
            ' mode.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' This reads the mode, which is kept for the next save, so the code field becomes
            ' editable again only for a new record.
            ctxtProfileCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcSave = 2 Then
            ' Cancel drops the edits: mode X, controls cleared, list reloaded, then the row
            ' focused in the grid is shown, or the first row if none is focused.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each MEnu As Object In brMainMenu.Items
                If MEnu.name = "Save" Then
                    MEnu.enabled = False
                Else
                    MEnu.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' The grid's focused data-source index is used as a row index into the reloaded
                ' list, which holds because FillGrid and FillDNFillDisplay both order by
                ' NPROFILECODE; focus on the third grid row gives index 2 and shows list row 2.
                Dim lnMovePrevious As Integer = grVwProfileMaster.GetFocusedDataSourceRowIndex()
                If lnMovePrevious >= 0 Then
                    DNFillDisplay.Position = grVwProfileMaster.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(lnMovePrevious).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If

                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub frmProfileMaster_frmExcel() Handles Me.frmExcel

        ' Hands the profile grid view, with this form as owner, to the shared spreadsheet form.
        FrmSpreadSheet.ShowDocument(Me.grVwProfileMaster, Me, True, Nothing, Nothing, False, False, False)

    End Sub

    ''' <summary>
    ''' Runs only while a code is shown in the form; an empty code box gives the "Data does not
    ''' Exists" message instead.
    ''' </summary>
    Private Sub frmProfileMaster_frmSearch() Handles Me.frmSearch
        Try
            Dim _Fsearch As frmCommonSearch
            If Not ctxtProfileCode.Text.Trim = "" Then

                _Fsearch = New frmCommonSearch
                ' Mode S is set before the dialog and stays even when nothing is picked.
                mCucat = "S"
                Dim lcstr As String = ""
                lcstr = ""
                lcstr = lcstr & " Select tblUTIProfile.NPROFILECODE as "" Profile Code"",tblUTIProfile.CPROFILENAME as ""Profile Name"" "
                lcstr = lcstr & " from tblUTIProfile tblUTIProfile  "

                With _Fsearch
                    pHelpon = ""
                    .Text = "Profile Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each search field is a caption and a column joined by §, and fields are
                    ' separated by ¥.
                    .SearchFiledsList = "Profile Code§tblUTIProfile.NPROFILECODE¥Profile Name§tblUTIProfile.CPROFILENAME"
                    .SearchSQL = lcstr
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblUTIProfile.NPROFILECODE "
                    .ShowDialog()
                    ' An empty ResultList means the dialog closed without a pick.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                End With
                ' The returned string is ¥-separated, and its first part is the profile code
                ' passed to DisplayRecords.
                Dim ArrStr() As String = Split(_Fsearch.pcSearchRetString, "¥")
                DisplayRecords(ArrStr(0).ToString)
                ' The same reported position moves the navigator and focuses the grid row.
                DNFillDisplay.Position = _Fsearch.pnNetPosition
                Me.grVwProfileMaster.FocusedRowHandle = _Fsearch.pnNetPosition
                _Fsearch = Nothing
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "DataNavigator"

    ''' <summary>
    ''' Computes the target row from the pressed button and the current position, then shows that
    ''' row's profile.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnPos As Integer = DNFillDisplay.Position

            Dim lcBtntype As String = CType(e.Button.ButtonType, DevExpress.XtraEditors.NavigatorButtonType).ToString
            If lcBtntype = "First" Then
                lnPos = 0
            ElseIf lcBtntype = "Last" Then
                ' With 5 rows, Last gives 4; Next at position 4 gives 5, which fails the range
                ' check, so nothing is shown. Other button types keep the current position and
                ' show it again.
                lnPos = moDataTable.Rows.Count - 1
            ElseIf lcBtntype = "Next" Then
                lnPos = lnPos + 1
            ElseIf lcBtntype = "Prev" Then
                lnPos = lnPos - 1
            End If
            ' The range check also covers an empty list, where Last gives -1.
            If lnPos >= 0 And lnPos <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString)
                ' Only moves that display a record are recorded in the audit.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuProfileMaster)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "Code existss or not"
    ''' <summary>
    ''' Checks whether a profile code is already in the table and shows an error if so. Nothing in
    ''' an Integer function returns 0 and True converts to -1, so the caller's comparison with False
    ''' (0) is true only when the code exists.
    ''' </summary>
    Public Function ProfileCodeExist(ByVal NPROFILECODE As String) As Integer

        Dim LcErrval As String
        Dim LcStr As String = ""
        LcErrval = ""
        LcStr = ""
        LcStr = LcStr & " Select tblUTIProfile.NPROFILECODE as NPROFILECODE from tblUTIProfile tblUTIProfile "
        ' As in DisplayRecords, both sides are trimmed and single quotes doubled.
        LcStr = LcStr + " Where Trim(tblUTIProfile.NPROFILECODE) = '" + NPROFILECODE.Trim.Replace("'", "''") + "' "

        Dim moDataReader As Oracle.ManagedDataAccess.Client.OracleDataReader
        moDataReader = moLdconn.LD_DataReader(LcStr, gcUserId, gcUserPass, gcDataString(0), LcErrval, Nothing)

        ' The reader is closed on both paths before returning; LcErrval is not read.
        If moDataReader.HasRows = True Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            moDataReader.Close()
            ctxtProfileCode.Focus()
            Return Nothing
        Else
            moDataReader.Close()
            Return True
        End If

    End Function

#End Region

#Region "Grid Related"

    ''' <summary>
    ''' Rebuilds the grid from its own query, ordered by NPROFILECODE like FillDNFillDisplay, so
    ''' grid data-source indexes line up with moDataTable rows, which the grid handlers rely on when
    ''' they index the list.
    ''' </summary>
    Private Sub FillGrid()
        Dim lcstr As String = ""
        Dim loDataTable As New DataTable
        lcstr = ""
        lcstr = lcstr & " Select tblUTIProfile.NPROFILECODE as ""Profile Code"",tblUTIProfile.CPROFILENAME as ""Profile Name"",cscorebelow65 as ""Score Below 65"","
        lcstr = lcstr & " cscoreabove65 as ""Score Above 65"",nreviewperiod as ""Review Period"",CDESTPROFILENAME as ""Dest Profile Name""  "
        lcstr = lcstr & " from tblUTIProfile tblUTIProfile Order by tblUTIProfile.NPROFILECODE "
        loDataTable = GetDataTable(lcstr)
        grConProfileMaster.DataSource = loDataTable.DefaultView
        ' The grid is read-only; changes go through the edit controls and Save.
        grVwProfileMaster.OptionsBehavior.Editable = False

    End Sub

    Private Sub frmProfileMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview is on, so these keys are seen here before the focused control handles
            ' them. P and N press the navigator's Prev and Next buttons, only outside add and
            ' edit, so a name typed with a P or an N doesn't show another profile.
            If mCucat <> "I" And mCucat <> "U" Then
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Outside add and edit, shows the profile of the focused grid row and moves the navigator to
    ''' the same index.
    ''' </summary>
    Private Sub grConProfileMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConProfileMaster.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If

            Dim lnMovePrevious As Integer = grVwProfileMaster.GetFocusedDataSourceRowIndex()
            ' A negative index means no data row is focused, so nothing is shown.
            If lnMovePrevious < 0 Then
                Exit Sub
            End If
            DisplayRecords(moDataTable.Rows(lnMovePrevious).Item(0).ToString)
            DNFillDisplay.Position = lnMovePrevious
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Fills both checked combos with the same eight items, 0 through 6 and NA, each with equal
    ''' value and caption. Items are appended, so a second call without Clear lists them twice.
    ''' </summary>
    Private Sub fillcombo()
        chkcboScorebelow65.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("0", "0"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1", "1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2", "2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("3", "3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4", "4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("5", "5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("6", "6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("NA", "NA")})
        chkcboScoreabove65.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("0", "0"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("1", "1"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("2", "2"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("3", "3"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("4", "4"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("5", "5"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("6", "6"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("NA", "NA")})

    End Sub
    ''' <summary>
    ''' Checks run only in add mode and not while exiting. A failed check refocuses the code box but
    ''' does not set e.Cancel.
    ''' </summary>
    Private Sub ctxtProfileCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtProfileCode.Validating
        If Not IsExiting Then
            If mCucat = "I" Then
                If ctxtProfileCode.Text.Trim = "" Then
                    XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileCode.Focus()
                ElseIf Code_NoJunk(ctxtProfileCode.Text) = True Then
                    XtraMessageBox.Show("Code Cannot Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileCode.Focus()
                ElseIf ProfileCodeExist(ctxtProfileCode.Text) = False Then
                    ctxtProfileCode.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handles the view's KeyUp and does the same as the grid control's
    ''' KeyDown handler.
    ''' </summary>
    Private Sub grVwProfileMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwProfileMaster.KeyUp
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If

            Dim lnMovePrevious As Integer = grVwProfileMaster.GetFocusedDataSourceRowIndex()
            If lnMovePrevious < 0 Then
                Exit Sub
            End If
            ' Item(0) is an Object here and is converted to the String parameter implicitly.
            DisplayRecords(moDataTable.Rows(lnMovePrevious).Item(0))
            DNFillDisplay.Position = lnMovePrevious
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the key handlers, but first rebuilds the combo items.
    ''' </summary>
    Private Sub grConProfileMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConProfileMaster.Click
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            Dim lnMovePrevious As Integer = grVwProfileMaster.GetFocusedDataSourceRowIndex()
            If lnMovePrevious < 0 Then
                Exit Sub
            End If
            ' Cleared before fillcombo, which appends, so the items are not repeated on each
            ' click.
            chkcboScorebelow65.Properties.Items.Clear()
            chkcboScoreabove65.Properties.Items.Clear()
            fillcombo()

            DisplayRecords(moDataTable.Rows(lnMovePrevious).Item(0))
            DNFillDisplay.Position = lnMovePrevious
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region


End Class
