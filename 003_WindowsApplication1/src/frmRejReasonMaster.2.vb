' Maintains the reject-reason table through one form that has a toolbar, a record navigator, a
' grid and two text boxes. Toolbar clicks and some keys raise private events, and handlers in this
' same class answer them. The mode letter in mCucat decides what the Validating, navigation and
' key handlers allow. Reads go through LD_DataTable. Inserts, updates and deletes go through
' LD_ExecProcedure, and after each one FillDNFillDisplay and then FillGridDetails reload the data
' and DisplayRecords shows one reason by code. The form can close only after Exit sets
' mbFormClose.
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmRejReasonMaster : Implements IMenuDetails

    Dim moLDToolBar As New LDToolBar

    ''' <summary>
    ''' Holds the table behind the grid, with the code in column 0. Row indexes from the navigator
    ''' and the grid are used directly into its Rows.
    ''' </summary>
    Dim moGridSet As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mCucat As String
    ''' <summary>
    ''' Stays False until Exit is confirmed, so FormClosing cancels every other close.
    ''' </summary>
    Dim mbFormClose As Boolean

    Public Sub New()

        ' Shows the wait form before the controls are built. The end of the Load handler hides it
        ' again.
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub FrmRejReasonMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Any close that Exit did not allow is cancelled, which matches the disabled close
            ' button set in Load.
            If mbFormClose = False Then e.Cancel = True
        Catch ex As Exception

            Call CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

#Region " Event Define "

    ''' <summary>
    ''' These events are raised by brMainmenu_ItemClick and the form KeyDown handler, and handled by
    ''' this class's own Handles clauses.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmSearch()

#End Region

#Region "Form Events"

    Private Sub FrmRejReasonMaster_frmBrowse() Handles Me.frmBrowse

        Try

            Dim lcCommBrowse As New FrmCommonBrowse
            Dim lcBrQuery As String

            lcBrQuery = ""

            ' The two aliased columns match the two widths given in pcColWidth below.
            lcBrQuery = lcBrQuery + " Select tblReason.nReasoncode as ""Reason Code"","
            lcBrQuery = lcBrQuery + " tblReason.cReason as ""Reason Description"""
            lcBrQuery = lcBrQuery + " from tblReason tblReason Order by tblReason.cReason "

            With lcCommBrowse
                .pcBrowFormCap = "Browse :Reject Reason Master Details"
                .pcColWidth = "100,400"
                .pcBrowQuery = lcBrQuery
                .pcBrowseInputString = "CREASON"
                .ShowDialog(Me)

                ' An empty return string means the dialog closed without a choice, so the
                ' displayed record stays as it was.
                If .pcBrowRetString = "" Then
                    Exit Sub

                End If

                ' The returned string is parsed as the reason code inside DisplayRecords. The
                ' navigator and grid then move to the position the dialog reports.
                DisplayRecords(lcCommBrowse.pcBrowRetString)
                dnFillDisplay.Position = lcCommBrowse.pnNetPosition
                grvwRejReasonMaster.FocusedRowHandle = lcCommBrowse.pnNetPosition

            End With

        Catch ex As Exception

            Call CatchOperations(ex, Me)

        Finally


        End Try

    End Sub

    Private Sub FrmRejReasonMaster_frmDelete() Handles Me.frmDelete

        Dim lchkRole As String = "REJECTREASONMASTERDEL"
        Dim lcValidDesc As String = "Reject Reason"

        ' The role check runs before the Try, so a refused role exits with no mode or control
        ' change.
        If Checkrole(lchkRole, lcValidDesc) = False Then Exit Sub

        Try
            ' A blank code box means no record is loaded, so there is nothing to delete.
            If ntxtReasonCode.Text.Trim <> "" Then

                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                    WaitForm.Instance("Deleting...", Me) = True

                    ' Sets the mode to D, which is sent below as the icUact value.
                    mCucat = "D"
                    Dim lcArrList As New ArrayList
                    With lcArrList

                        ' Each entry is ¥-separated fields with the form's value appended last.
                        ' Save builds the same four entries.
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" + mCucat)
                        ' PASS THE PARAMETERS NEEDED TO THE PROCEDURE
                        .Add("inreasoncode¥I¥N¥" + ntxtReasonCode.Text)
                        .Add("icreasondescription¥I¥C¥" + ctxtReasonDescription.Text)

                    End With
                    Dim lstrUpd As String
                    lstrUpd = LD_ExecProcedure("ZENSATRO.sp_RejectReason", lcArrList, gcUserId, gcUserPass, gcDataString(0), 1)
                    WaitForm.Instance("Loading...", Nothing) = False
                    ' A reply whose first two characters are not 99 is shown and ends the delete
                    ' with the form unchanged. A reply shorter than two characters throws, and
                    ' CatchOperations handles it.
                    If lstrUpd.Substring(0, 2) <> "99" Then

                        XtraMessageBox.Show(Trim(lstrUpd.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(Trim(lstrUpd.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' Reloads the navigator data and then the grid, clears and locks the boxes,
                    ' and shows the first remaining row. The mode stays D, so navigation works
                    ' again.
                    FillDNFillDisplay()
                    FillGridDetails()
                    moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "Save")
                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)

                    If moGridSet.Rows.Count <> 0 Then
                        DisplayRecords(moGridSet.Rows(0).Item(0))
                    End If
                    dnFillDisplay.Enabled = True

                End If


            Else

                XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            End If


        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally
        End Try

    End Sub

    Private Sub FrmRejReasonMaster_frmEdit() Handles Me.frmEdit

        Dim lchkRole As String = "REJECTREASONMASTEREDIT"
        Dim lcValidDesc As String = "Reject Reason"

        If Checkrole(lchkRole, lcValidDesc) = False Then Exit Sub

        Try
            If ntxtReasonCode.Text.Trim <> "" Then

                ' Edit mode sends U on save. The code box is disabled so the key cannot change,
                ' and the navigator is frozen so the record cannot switch mid-edit.
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "Edit")
                ntxtReasonCode.Enabled = False
                dnFillDisplay.Enabled = False

                ctxtReasonDescription.Focus()

                ' Leaves only the toolbar item named Save enabled, so the user must save or press
                ' Escape to refresh.
                For Each litem In Me.BrMainMenu.Items
                    If litem.name = "Save" Then
                        litem.enabled = True
                    Else
                        litem.enabled = False
                    End If
                Next
            Else

                XtraMessageBox.Show("Data does not Exists for Edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally


        End Try
    End Sub

    Private Sub FrmRejReasonMaster_frmExit() Handles Me.frmExit

        Try


            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Setting the flag first lets the FormClosing handler pass the Close below. Menu
                ' items on frmMenu are re-enabled on the way out.
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnureason.Enabled = True

                End With

                Me.Close()

            End If
        Catch ex As Exception

            Call CatchOperations(ex, Me)


        End Try
    End Sub

    Private Sub FrmRejReasonMaster_frmAdd() Handles Me.frmAdd
        Dim lchkRole As String = "REJECTREASONMASTERADD"
        Dim lcValidDesc As String = "Reject Reason"

        If Checkrole(lchkRole, lcValidDesc) = False Then Exit Sub

        Try

            ' Clears the boxes before switching to I, so Save inserts only what the user types.
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "New")
            ' Disables only Exit while adding. The other items keep the state the toolbar helper
            ' gave for New.
            For Each litem In Me.BrMainMenu.Items
                If litem.name = "Exit" Then
                    litem.enabled = False

                End If
            Next
            dnFillDisplay.Enabled = False
            ' Focus starts in the code box, so its Validating handler checks for an empty or
            ' duplicate code before the user moves on.
            ntxtReasonCode.Focus()

        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally
        End Try
    End Sub

    Private Sub FrmRejReasonMaster_frmRefresh() Handles Me.frmRefresh

        Try

            If XtraMessageBox.Show("Do You Want To Refresh", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' Mode R makes both Validating handlers return at once, so clearing the boxes and
                ' moving focus raises no empty-field messages.
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each litem In Me.BrMainMenu.Items
                    If litem.name = "Save" Then
                        litem.enabled = False
                    Else
                        litem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                FillGridDetails()

                dnFillDisplay.Enabled = True

                If moGridSet.Rows.Count <> 0 Then
                    DisplayRecords(moGridSet.Rows(0).Item(0))

                End If

            Else
                ' Answering No restores the editing state the user had. An add or an edit resumes,
                ' and any other mode is left as it is.
                If mCucat = "I" Then
                    mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    ntxtReasonCode.Focus()
                ElseIf mCucat = "U" Then
                    mCucat = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    ntxtReasonCode.Enabled = False
                Else
                End If
            End If
        Catch ex As Exception

            Call CatchOperations(ex, Me)

        Finally

        End Try

    End Sub

    Private Sub FrmRejReasonMaster_frmSave() Handles Me.frmSave

        Try
            Dim lcAns As String
            ' The DialogResult is kept in a string and compared with its numeric values: Yes is 6,
            ' No is 7 and Cancel is 2.
            lcAns = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

            If lcAns = 6 Then

                WaitForm.Instance("Saving...", Me) = True

                Dim lcArrList As New ArrayList
                With lcArrList

                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" + mCucat)
                    ' PASS THE PARAMETERS NEEDED TO THE PROCEDURE
                    .Add("inreasoncode¥I¥N¥" + ntxtReasonCode.Text)
                    .Add("icreasondescription¥I¥C¥" + ctxtReasonDescription.Text)

                End With

                Dim lstrUpd As String
                lstrUpd = LD_ExecProcedure("ZENSATRO.sp_RejectReason", lcArrList, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False
                ' As in delete, a reply not starting with 99 is shown and the form stays in edit
                ' mode for another attempt.
                If lstrUpd.Substring(0, 2) <> "99" Then

                    XtraMessageBox.Show(lstrUpd.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lstrUpd.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                FillDNFillDisplay()
                FillGridDetails()
                ' Re-reads the saved record by the code still in the box, then clears the mode so
                ' navigation and grid clicks work again.
                DisplayRecords(ntxtReasonCode.Text)
                moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                dnFillDisplay.Enabled = True
                mCucat = ""

            ElseIf lcAns = 7 Then
                moLdcommFunc.LD_EnableChange(Me, True)
                ' No keeps editing. An add stays I, and any other mode becomes U with the code box
                ' locked.
                If mCucat <> "I" Then
                    mCucat = "U"
                    ntxtReasonCode.Enabled = False
                End If


            ElseIf lcAns = 2 Then
                ' Cancel drops the edits, reloads, and shows the first row, or blank boxes when
                ' the table is empty.
                mCucat = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each litem In Me.BrMainMenu.Items
                    If litem.name = "Save" Then
                        litem.enabled = False
                    Else
                        litem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                FillGridDetails()
                ' A nonzero row count converts to True, so any rows at all lead to the first row
                ' being shown.
                If moGridSet.Rows.Count Then
                    DisplayRecords(moGridSet.Rows(0).Item(0))

                Else
                    moLdcommFunc.LD_ClearControls(Me)
                End If

                dnFillDisplay.Enabled = True

            End If

        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally

        End Try

    End Sub

    Private Sub FrmRejReasonMaster_frmSearch() Handles Me.frmSearch
        Try

            Dim lccommsearch As New frmCommonSearch
            pHelpon = "REJReason"
            lccommsearch.ShowDialog(Me)

            ' An empty ResultList means nothing was picked. Otherwise the code is the first
            ' ¥-separated field of pcSearchRetString.
            If lccommsearch.ResultList.Trim = "" Then
                Exit Sub
            End If

            Dim lcValues() As String
            lcValues = Split(lccommsearch.pcSearchRetString, "¥")
            DisplayRecords(lcValues(0))
            dnFillDisplay.Position = lccommsearch.pnNetPosition
            grvwRejReasonMaster.FocusedRowHandle = lccommsearch.pnNetPosition

        Catch ex As Exception

            Call CatchOperations(ex, Me)

        Finally


        End Try
    End Sub

    Private Sub FrmRejReasonMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try


            ' While adding or editing, Escape goes through the refresh confirmation, so it does
            ' not discard edits silently.
            If mCucat = "I" Or mCucat = "U" Then
                If (e.KeyCode = Keys.Escape) Then

                    RaiseEvent frmRefresh()
                ElseIf e.KeyCode = Keys.F1 Then

                    Help.ShowHelp(Me, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "2971")

                End If
            End If

            ' Outside add and edit, the P and N keys step the navigator back and forward through
            ' the same click handler the buttons use.
            If mCucat <> "I" And mCucat <> "U" Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then

                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally


        End Try
    End Sub

    Private Sub FrmRejReasonMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The close button is disabled here and again after the toolbar is built.
        Call moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lcErrStr As String = ""
        Try

            Me.Top = 0
            Me.Left = 0
            Dim ALNew As New ArrayList
            Dim ALEdit As New ArrayList
            ' Each entry is a caption with its mnemonic and a number joined by $.
            ' brMainmenu_ItemClick dispatches on the names Add, Edit, Delete, Save, Excel, Find,
            ' Browse and Exit, so the items must carry those names.
            With ALNew
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, BrMainMenu, BarMainMenu, ALNew)

            ' Loads the navigator first and the grid second. FillGridDetails replaces moGridSet,
            ' and that replaced table is the one used for positions.
            FillDNFillDisplay()

            FillGridDetails()

            ' Column 0 of the grid table is the reason code, so the first row by description is
            ' displayed.
            If moGridSet.Rows.Count <> 0 Then
                DisplayRecords(moGridSet.Rows(0).Item(0))

            Else
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
            End If
            ' On entry every item except Save is enabled.
            For Each litem In Me.BrMainMenu.Items
                If litem.name = "Save" Then
                    litem.enabled = False
                Else
                    litem.enabled = True
                End If
            Next

            Call moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception

            Call CatchOperations(ex, Me)

        Finally


        End Try

    End Sub

#End Region

#Region "Form validations"

    Private Sub FillDNFillDisplay()

        Try

            Dim lcErrStr As String = ""
            Dim lcSqlStatement As String = ""

            lcSqlStatement = ""
            ' Uses the same ordering as the grid query, so navigator position n and grid row n
            ' refer to the same reason.
            lcSqlStatement = lcSqlStatement + " Select tblReason.nReasoncode as nReasoncode "
            lcSqlStatement = lcSqlStatement + " From tblReason tblReason Order By tblReason.cReason "
            moGridSet = LD_DataTable(lcSqlStatement, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            dnFillDisplay.DataSource = moGridSet.DefaultView

        Catch ex As Exception
            Call CatchOperations(ex, Me)

        Finally

        End Try

    End Sub

    Private Sub DisplayRecords(ByVal lnReasoncode As String)
        Try

            Dim lcErrStr As String = ""
            Dim lcSqlStatement As String = ""
            Dim lcDataTable As DataTable
            lcSqlStatement = ""


            ' Comparing a String with Nothing using = is also True for an empty string, so a blank
            ' code returns early.
            If lnReasoncode = Nothing Then
                Exit Sub
            End If
            Dim lnCode As Long
            ' A non-numeric code such as 12a leaves the boxes unchanged. A value such as " 15 "
            ' trims and parses to 15, and only that number is placed into the WHERE clause.
            If Not Long.TryParse(lnReasoncode.Trim, lnCode) Then
                Exit Sub
            End If
            lcSqlStatement = ""
            lcSqlStatement = lcSqlStatement + " Select tblReason.nReasoncode as nReasoncode,tblReason.cReason as cReasondescription "
            lcSqlStatement = lcSqlStatement + " from tblReason tblReason "
            lcSqlStatement = lcSqlStatement + " Where tblReason.nReasoncode = " & lnCode
            lcDataTable = LD_DataTable(lcSqlStatement, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            ' No table or no matching row leaves the boxes showing whatever they held before.
            If lcDataTable Is Nothing Then
                Exit Sub
            End If

            If lcDataTable.Rows.Count = 0 Then
                Exit Sub
            End If

            ntxtReasonCode.Text = lcDataTable(0)("nReasoncode")
            ctxtReasonDescription.Text = Trim(lcDataTable(0)("cReasonDescription").ToString)

        Catch ex As Exception

            Call CatchOperations(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick

        Try

            ' Multi-select is turned off when navigating and turned on again by a grid click.
            grvwRejReasonMaster.OptionsSelection.MultiSelect = False
            ' In add or edit mode the buttons change nothing on screen. The audit action below is
            ' still recorded.
            If mCucat <> "I" And mCucat <> "U" Then
                Dim lnPos As Integer = dnFillDisplay.Position
                ' The target position is worked out here from the button type. For example, Prev
                ' at position 0 gives -1, which fails the range check, so nothing loads.
                Select Case e.Button.ButtonType.ToString
                    Case "First"
                        lnPos = 0
                    Case "Last"
                        lnPos = moGridSet.Rows.Count - 1
                    Case "Next"
                        lnPos = lnPos + 1
                    Case "Prev"
                        lnPos = lnPos - 1
                End Select

                ' The bounds come from moGridSet, and the grid focus is moved to the same index so
                ' both controls stay in step.
                If lnPos >= 0 And lnPos <= moGridSet.Rows.Count - 1 Then

                    DisplayRecords(moGridSet.Rows(lnPos).Item(0).ToString)
                    grvwRejReasonMaster.FocusedRowHandle = lnPos
                End If

            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnureason)

        Catch ex As Exception

            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub

    Private Sub brMainmenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick

        Try
            ' Under Option Compare Text these name comparisons ignore case.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)

        Finally

        End Try

    End Sub

    Private Sub ntxtReasonCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtReasonCode.Validating

        Try

            Dim lcErrStr As String = ""
            Dim lcDataTable As DataTable

            ' In refresh mode the code box is being cleared, so no checks run.
            If mCucat = "R" Then Exit Sub
            e.Cancel = False
            ' An empty code cancels validation, which keeps focus in the box until a code is
            ' entered.
            If ntxtReasonCode.Text = "" Then
                XtraMessageBox.Show("Reject Reason Code can not be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
                Exit Sub

            Else
                Dim lcSql As String = String.Empty
                Dim lnCode As Long
                ' A non-numeric entry returns without blocking. Only a parsed number is checked
                ' for duplicates.
                If Not Long.TryParse(ntxtReasonCode.Text.Trim, lnCode) Then Exit Sub
                lcSql = " Select tblReason.nReasoncode as nReasoncode From tblReason tblReason Where tblReason.nReasoncode =  " & lnCode & " "

                lcDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                ' An existing code blocks focus. For example, typing 5 when reason 5 exists shows
                ' the message and keeps the user in the box.
                If lcDataTable.Rows.Count > 0 Then
                    XtraMessageBox.Show("Reject Reason Code already Exists in Reject Reason Master", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally


        End Try
    End Sub

    Private Sub ctxtReasonDescription_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtReasonDescription.Validating
        Try

            ' Cancel is reset before the mode check, so refresh mode always lets focus leave.
            e.Cancel = False
            If mCucat = "R" Then Exit Sub

            If ctxtReasonDescription.Text = "" Then
                XtraMessageBox.Show("Reject Reason can not be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                e.Cancel = True
                Exit Sub

            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        Finally


        End Try
    End Sub

    Private Sub FillGridDetails()

        Try
            Dim lcErrStr As String = ""
            Dim lcSqlStatement As String = ""

            lcSqlStatement = ""
            lcSqlStatement = lcSqlStatement + " Select tblReason.nReasoncode as ""Reason Code"","
            lcSqlStatement = lcSqlStatement + " tblReason.cReason as ""Reason Description"""
            lcSqlStatement = lcSqlStatement + " From tblReason tblReason Order by tblReason.cReason "
            ' Replaces the table that FillDNFillDisplay loaded, and row positions then index this
            ' two-column table.
            moGridSet = LD_DataTable(lcSqlStatement, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' The grid is bound every time, and sized only when rows came back.
            grRejResonMasterDetails.DataSource = moGridSet.DefaultView
            If moGridSet.Rows.Count > 0 Then

                With grvwRejReasonMaster
                    .OptionsView.ColumnAutoWidth = False
                    ' The widths 65 and 440 suit the code and description columns. ColumnAutoWidth
                    ' is turned off first so these fixed widths hold.
                    .Columns(0).Width = 65
                    .Columns(1).Width = 440

                End With
                SetGridFeatures(grvwRejReasonMaster)

            End If
        Catch ex As Exception

            Call CatchOperations(ex, Me)

        Finally

        End Try


    End Sub

    Private Sub grRejResonMasterDetails_Click(sender As Object, e As EventArgs) Handles grRejResonMasterDetails.Click
        Try

            If mCucat = "I" Or mCucat = "U" Then Exit Sub
            grvwRejReasonMaster.OptionsSelection.MultiSelect = True

            ' The data-source row index addresses moGridSet.Rows directly. It is negative when no
            ' row is focused.
            Dim lnPos As Integer = grvwRejReasonMaster.GetFocusedDataSourceRowIndex()
            If lnPos < 0 Then Exit Sub
            'TELLS THE FILL DISPLAY CONTROL AND GRIDBRANCH MASTER VIEW with GRID DETAIL CONTROL TO COME TO THE SELECTED RECORDS ON ONCLICK EVENT OF MOUSE ON GRID
            DisplayRecords(moGridSet.Rows(lnPos)(0))
            dnFillDisplay.Position = lnPos

        Catch ex As Exception

            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub

    Private Sub grRejResonMasterDetails_ProcessGridKey(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grRejResonMasterDetails.ProcessGridKey
        Try
            If mCucat = "I" Or mCucat = "U" Then Exit Sub
            'TELLS THE FILL DISPLAY CONTROL AND GRIDBRANCH MASTER VIEW with GRID DETAIL CONTROL TO COME TO THE SELECTED RECORDS for RECORDS THROGH KEY DOWN AND KEY UP ON GRID
            Dim lnPos As Integer = grvwRejReasonMaster.GetFocusedDataSourceRowIndex

            ' The key has not moved the focus yet, so the record one row below or above lnPos is
            ' loaded. IsLastRow and IsFirstRow keep that index inside the table.
            If e.KeyCode = Keys.Down Then

                If grvwRejReasonMaster.IsLastRow = False Then
                    DisplayRecords(moGridSet.Rows(lnPos + 1)(0))
                    dnFillDisplay.Position = lnPos + 1
                End If
            ElseIf e.KeyCode = Keys.Up Then


                If grvwRejReasonMaster.IsFirstRow = False Then
                    DisplayRecords(moGridSet.Rows(lnPos - 1)(0))
                    dnFillDisplay.Position = lnPos - 1
                End If
            End If

        Catch ex As Exception

            CatchOperations(ex, Me)
        Finally

        End Try

    End Sub

    Private Sub frmRejReasonMaster_frmExcel() Handles Me.frmExcel
        ' Opens the grid view's current rows in the spreadsheet form.
        FrmSpreadSheet.ShowDocument(grvwRejReasonMaster, DirectCast(Me, DevExpress.XtraEditors.XtraForm), True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub frmRejReasonMaster_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged

        ' When maximized, four of frmMenu's controls are sent behind this form. The minimized and
        ' normal branch does nothing.
        If Me.WindowState = FormWindowState.Maximized Then

            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With

        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

            With frmMenu

            End With
        End If
    End Sub

    Private Sub ctxtReasonDescription_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtReasonDescription.KeyDown, ntxtReasonCode.KeyDown
        Try

            If e.KeyCode = Keys.F1 Then
                ' sender.name is late-bound and picks the help topic for whichever of the two
                ' boxes had focus.
                Dim lcObjName = sender.name
                If lcObjName = "ctxtReasonDescription" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "1447")
                ElseIf lcObjName = "ntxtReasonCode" Then

                    Help.ShowHelp(Me, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "1448")
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub
#End Region

#Region " Property Implementation where necessary "

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns frmMenu.mnureason, the same menu item passed to the audit call when
            ' navigating.
            Menu = frmMenu.mnureason
        End Get
    End Property

#End Region
End Class
