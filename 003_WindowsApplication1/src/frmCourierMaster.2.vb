' Maintains the courier list of code and name pairs. The list is loaded into a grid and a
' navigator, and one courier at a time is shown in two text boxes. Toolbar clicks raise private
' events that this same class handles, so each action runs through one handler. The handlers share
' the list table moDatatable, the mode flag mCucat and the saved navigator position mnrecpos. Add
' or Edit must set the mode before Save can send it to the stored procedure. Option Compare Text
' makes every string comparison here case-insensitive, including the toolbar names and the mode
' letters.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Windows.Forms.KeyEventArgs
Imports System.Data.SqlClient
Imports WindowsApplication1.ModDataCall
''' <summary>
''' The IMenuDetails implementation only exposes the main-menu item that opens this form, through
''' the Menu property at the end.
''' </summary>
Public Class frmCourierMaster : Implements IMenuDetails
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the courier list returned by FillGridDetails, in code order, so a row index here
    ''' matches the navigator position and the grid row. Each reload puts a new table object in this
    ''' field, so the navigator has to be bound again after every FillGridDetails.
    ''' </summary>
    Dim moDatatable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' The mode letter is "I" in add, "U" in edit, "D" in delete, "R" after refresh and empty after
    ''' a save or cancel. It is passed to the procedure as icUact, and the grid and navigation
    ''' handlers ignore input while it is "I" or "U".
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Becomes True only in the Exit handler, after the user confirms leaving.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' These events are raised by brMainMenu_ItemClick and by the Escape key, and each is handled
    ''' further down in this class.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    Private Event frmExcel()

    ''' <summary>
    ''' Stores the navigator position just before the navigator is bound again, so it can be put
    ''' back afterwards.
    ''' </summary>
    Dim mnrecpos As Integer = 0
    ''' <summary>
    ''' The wait form is shown before the controls are built and is hidden at the end of the Load
    ''' handler.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' When the close does not come from the confirmed Exit handler, Close is called from here.
    ''' SetWorkingSet runs on every closing.
    ''' </summary>
    Private Sub frmCourierMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If mbFormClose = False Then
            Me.Close()
        End If
        SetWorkingSet()
    End Sub
    Private Sub frmCourierMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Positions the form at the top left corner of its container.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Dim lcStr As String
        Dim loAddControls As ArrayList
        Try
            loAddControls = New ArrayList
            lcStr = ""
            ' Each entry pairs a caption, with & before its access key, and a number after $.
            ' LD_ToolBar reads both to build brMainMenu, and the handlers below find the buttons
            ' by names such as "Save" and "Exit".
            With loAddControls
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Browse$5")
                .Add("Ex&cel$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loAddControls)

            ' On the first load moDatatable is still the empty table created with the field, so
            ' the count is 0 and no record is shown yet. The real load happens at FillGridDetails
            ' below.
            FillDNFillDisplay()
            If moDatatable.Rows.Count > 0 Then
                DisplayRecords(moDatatable.Rows(0).Item(0).ToString())
            End If
            ' Starts in view mode with the inputs locked and only Save disabled, because nothing
            ' has been added or edited yet.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each gotoolbutton As Object In Me.brMainMenu.Items
                If gotoolbutton.name = "Save" Then
                    gotoolbutton.enabled = False
                Else
                    gotoolbutton.enabled = True
                End If
                gotoolbutton.hint = (gotoolbutton.name)
            Next
            FillGridDetails()
            ' Binds again because FillGridDetails replaced moDatatable with a new table object.
            FillDNFillDisplay()
            ' Shows the first grid row. DisplayRecords returns early if the grid gives no code.
            DisplayRecords(grvwCourierMast.GetRowCellValue(0, "Courier Code"))
            WaitForm.Instance("Loading...", Nothing) = False
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Routes a toolbar click to its private event by item name. The match ignores case, and names
    ''' that are not listed do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Points the navigator at whatever table moDatatable references now, so it must run after any
    ''' reload.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            dnFillDisplay.DataSource = moDatatable
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads every courier ordered by code. The quoted aliases become the grid captions, and
    ''' "Courier Code" is the column the grid handlers read back. The column widths and read-only
    ''' setting are applied only when rows came back.
    ''' </summary>
    Private Sub FillGridDetails()
        Dim lcStr As String
        Dim lcParStr As String
        Try
            moDatatable = Nothing
            lcParStr = ""
            lcStr = ""
            lcStr = lcStr + " Select tblcourier.ccouriercode as ""Courier Code"","
            lcStr = lcStr + " tblcourier.ccouriername as ""Courier Name"""
            lcStr = lcStr + " from tblcourier tblcourier Order by tblcourier.ccouriercode "

            ' The empty parameter string means the query text is run as it is.
            moDatatable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcParStr)
            grconCourierMast.DataSource = moDatatable.DefaultView
            If moDatatable.Rows.Count > 0 Then
                With grvwCourierMast
                    .OptionsView.ColumnAutoWidth = False
                    .Columns(0).Width = 100
                    .Columns(1).Width = 450
                    .OptionsBehavior.Editable = False
                End With
                SetGridFeatures(grvwCourierMast)
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one courier by code into the two text boxes. A Nothing code also matches an empty
    ''' string in VB, so both return without touching the boxes. So does a code that finds no row,
    ''' leaving the previous values on screen.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcCouriercode As String)
        Dim lcStr As String
        Dim lcParStr As String
        Dim loDatatable As DataTable
        Try
            lcStr = ""
            lcParStr = ""
            If lcCouriercode = Nothing Then Exit Sub
            lcStr = ""
            lcStr = lcStr & " Select tblcourier.ccouriercode as ccouriercode,"
            lcStr = lcStr & " tblcourier.ccouriername as ccouriername"
            lcStr = lcStr & " from tblcourier tblcourier"
            ' Doubles each single quote so the value stays one literal, for example O'Neil becomes
            ' 'O''Neil'.
            lcStr = lcStr & " Where tblcourier.ccouriercode = '" & Replace(lcCouriercode, "'", "''") & "'"
            loDatatable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcParStr)
            If loDatatable Is Nothing Then Exit Sub
            If loDatatable.Rows.Count = 0 Then Exit Sub
            ctxtCourierCode.Text = loDatatable.Rows(0).Item("ccouriercode")
            ' Only the name is trimmed; the code is shown as stored.
            ctxtCourierName.Text = Trim(loDatatable.Rows(0).Item("ccouriername").ToString)
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Add checks the role key first and does nothing if it is refused. It then clears the inputs,
    ''' sets mode "I" and unlocks editing. Refresh and Exit are disabled, so the mode can be left
    ''' only through the Save dialog or Escape.
    ''' </summary>
    Private Sub frmCourierMaster_frmAdd() Handles Me.frmAdd
        Dim gotoolbutton As Object
        Dim lcStr As String
        lcStr = "COURIERMASTERADD"
        Dim lcStrdisplay As String = "Courier Master Add"

        If Checkrole(lcStr, lcStrdisplay) = False Then
            Exit Sub
        End If
        Try
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            For Each gotoolbutton In Me.brMainMenu.Items
                If gotoolbutton.name = "Refresh" Or gotoolbutton.name = "Exit" Then
                    gotoolbutton.enabled = False
                End If
            Next
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
        ' Focus moves to the code box even if a step in the Try block failed.
        ctxtCourierCode.Focus()
    End Sub
    Private Sub frmCourierMaster_frmEdit() Handles Me.frmEdit
        Dim gotoolbutton As Object
        Dim lcStr As String
        lcStr = "COURIERMASTEREDIT"
        Dim lcStrdisplay As String = "Courier Master Edit"
        If Checkrole(lcStr, lcStrdisplay) = False Then
            Exit Sub
        End If
        Try
            ' Edit needs at least one loaded courier. It keeps the displayed record in the boxes,
            ' so that record becomes the one Save updates under mode "U".
            If moDatatable.Rows.Count > 0 Then
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

                For Each gotoolbutton In Me.brMainMenu.Items
                    If gotoolbutton.name = "Refresh" Or gotoolbutton.name = "Exit" Then
                        gotoolbutton.enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("No Courier Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Delete acts on the code currently displayed, after a role check and a Yes/No confirmation.
    ''' </summary>
    Private Sub frmCourierMaster_frmDelete() Handles Me.frmDelete
        Dim lcResult As String
        Dim loParamList As ArrayList
        Dim lcStr As String
        lcStr = "COURIERMASTERDEL"
        Dim lcStrdisplay As String = "Courier Master Delete"

        If Checkrole(lcStr, lcStrdisplay) = False Then
            Exit Sub
        End If
        Try
            If Not ctxtCourierCode.Text.Trim = "" Then
                If XtraMessageBox.Show("Do You Want To Delete", "Reject Reason Details", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    mCucat = "D"
                    loParamList = New ArrayList()
                    WaitForm.Instance("Loading...", Me) = True
                    With loParamList
                        ' Each parameter string holds a name, a direction, a type letter and a
                        ' value, separated by ¥. Oresult is the only one marked O and receives the
                        ' procedure's reply; the others are inputs.
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" & mCucat)
                        .Add("icCouriercode¥I¥C¥" & ctxtCourierCode.Text)
                        .Add("icCouriername¥I¥C¥" & ctxtCourierName.Text)
                    End With
                    WaitForm.Instance("Loading...", Nothing) = False

                    ' The reply starts with a two-character status followed by the message. For
                    ' "99Deleted" the status is "99" and the user sees "Deleted". Any other status
                    ' shows its message and leaves the form as it was, with mode "D". A reply
                    ' shorter than two characters makes Substring throw, and the catch handles it.
                    lcResult = LD_ExecProcedure("ZENSATRO.sp_Courier", loParamList, gcUserId, gcUserPass, gcDataString(0)(0), 1)
                    If lcResult.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(Trim(lcResult.Substring(2)), "Courier Master Delete", MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(Trim(lcResult.Substring(2)), "Courier Master Delete", MessageBoxButtons.OK)
                    End If

                    ' After a successful delete, reloads the list, binds it again, restores the
                    ' view-mode toolbar and shows the first remaining courier, if any.
                    FillGridDetails()
                    FillDNFillDisplay()
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")

                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)

                    If Not moDatatable.Rows.Count = 0 Then
                        DisplayRecords(moDatatable.Rows(0).Item(0))
                    End If
                    dnFillDisplay.Enabled = True
                End If

            Else
                XtraMessageBox.Show("Data does not Exists for Deletion", "Delete Data Problem", MessageBoxButtons.OK)
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Save checks the code before the name and focuses the first empty one. The wait form is shown
    ''' before the Yes/No/Cancel question.
    ''' </summary>
    Private Sub frmCourierMaster_frmSave() Handles Me.frmSave
        Dim lcTest As String
        Dim lcResult As String
        Dim gotoolbutton As Object
        Dim loParamList As ArrayList
        Try
            If ctxtCourierCode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please Enter Courier Code", Me.Text, MessageBoxButtons.OK)
                ctxtCourierCode.Focus()
                Exit Sub
            ElseIf ctxtCourierName.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Please Enter Courier Name", Me.Text, MessageBoxButtons.OK)
                ctxtCourierName.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            lcTest = XtraMessageBox.Show("Do You Want To Save", "Courier Master", MessageBoxButtons.YesNoCancel)
            ' The dialog result is stored in a String and compared as a number: Yes is 6, No is 7
            ' and Cancel is vbCancel.
            If lcTest = vbYes Then
                loParamList = New ArrayList()
                With loParamList
                    .Add("Oresult¥O¥C¥")
                    ' The mode set by Add ("I") or Edit ("U") tells the procedure whether to
                    ' insert or update. The Save button is enabled only in those modes.
                    .Add("icUact¥I¥C¥" & mCucat)
                    .Add("icCouriercode¥I¥C¥" & ctxtCourierCode.Text)
                    .Add("icCouriername¥I¥C¥" & ctxtCourierName.Text)
                End With
                WaitForm.Instance("Loading...", Nothing) = False

                lcResult = LD_ExecProcedure("ZENSATRO.sp_Courier", loParamList, gcUserId, gcUserPass, gcDataString(0)(0), 1)
                ' A status other than "99" shows the message and returns while still in add or
                ' edit mode, so the user can correct the input and save again.
                If lcResult.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcResult.Substring(2), "Courier Master Save", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcResult.Substring(2), "Courier Save", MessageBoxButtons.OK)
                End If
                FillGridDetails()
                ' The navigator keeps its index across the rebind, and DisplayRecords then shows
                ' the saved code whatever that index now holds.
                mnrecpos = dnFillDisplay.Position
                FillDNFillDisplay()
                dnFillDisplay.Position = mnrecpos
                DisplayRecords(ctxtCourierCode.Text)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)

                dnFillDisplay.Enabled = True
                mCucat = ""
            ElseIf lcTest = 7 Then 'no
                WaitForm.Instance("Loading...", Nothing) = False
                moLdcommFunc.LD_EnableChange(Me, True)
                ctxtCourierCode.Enabled = (mCucat = "I")
            ElseIf lcTest = vbCancel Then
                WaitForm.Instance("Loading...", Nothing) = False
                mCucat = ""
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each gotoolbutton In Me.brMainMenu.Items
                    If gotoolbutton.name = "Save" Then
                        gotoolbutton.enabled = False
                    Else
                        gotoolbutton.enabled = True
                    End If
                Next
                mnrecpos = dnFillDisplay.Position
                FillDNFillDisplay()
                dnFillDisplay.Position = mnrecpos
                FillGridDetails()
                If Not moDatatable.Rows.Count = 0 Then
                    DisplayRecords(moDatatable.Rows(0).Item(0))
                Else
                    moLdcommFunc.LD_ClearControls(Me)
                End If

                dnFillDisplay.Enabled = True
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Refresh clears the boxes after confirmation and returns to view mode with mode "R". It then
    ''' shows the first loaded courier. Escape also reaches this handler during add or edit.
    ''' </summary>
    Private Sub frmCourierMaster_frmRefresh() Handles Me.frmRefresh
        Dim gotoolbutton As Object
        Try
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each gotoolbutton In Me.brMainMenu.Items
                    If gotoolbutton.name = "Save" Then
                        gotoolbutton.enabled = False
                    Else : gotoolbutton.enabled = True
                    End If
                Next
                mnrecpos = dnFillDisplay.Position
                FillDNFillDisplay()
                dnFillDisplay.Position = mnrecpos
                If moDatatable.Rows.Count > 0 Then
                    dnFillDisplay.Enabled = True
                    DisplayRecords(moDatatable.Rows(0).Item(0).ToString())
                End If
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Browse works only while a code is displayed. It opens the common browse dialog with the same
    ''' list query, and an empty returned string means nothing was picked.
    ''' </summary>
    Private Sub frmCourierMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcStr As String
        Dim lofrmBrowse As FrmCommonBrowse
        Try
            If Not ctxtCourierCode.Text.Trim = "" Then
                lofrmBrowse = New FrmCommonBrowse
                lcStr = ""
                lcStr = lcStr + " Select tblcourier.ccouriercode as ""Courier Code"","
                lcStr = lcStr + " tblcourier.ccouriername as ""Courier Name"""
                lcStr = lcStr + " from tblcourier tblcourier Order by tblcourier.ccouriercode "
                With lofrmBrowse

                    .pcBrowFormCap = "Browse :Courier Master Details"
                    .Width = Me.Width
                    .grvwBrowse.OptionsView.ColumnAutoWidth = True
                    .pcBrowQuery = lcStr
                    .pcBrowseInputString = "ccouriercode"
                    .ShowDialog(Me)
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If
                    DisplayRecords(lofrmBrowse.pcBrowRetString)
                    ' The dialog's returned position moves both the navigator and the grid, so all
                    ' three views show the same courier.
                    dnFillDisplay.Position = .pnNetPosition
                    grvwCourierMast.FocusedRowHandle = .pnNetPosition
                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "Browse Data Problem", MessageBoxButtons.OK)
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exit sets mbFormClose so FormClosing does not call Close again, and releases the helper
    ''' objects and the table. It also re-enables the main-menu items; the 1 given to
    ''' mnuResetDisplay converts to True.
    ''' </summary>
    Private Sub frmCourierMaster_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = 1
                    .mnuCouriermast.Enabled = True
                End With
                Me.Close()
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Arrow keys in the grid load the focused courier. During add or edit this is ignored, so the
    ''' record being typed is not overwritten.
    ''' </summary>
    Private Sub grvwCourierMast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwCourierMast.KeyDown
        Dim lnRow As Integer
        Try
            If mCucat = "I" Or mCucat = "U" Then Exit Sub
            If moDatatable.Rows.Count > 0 Then
                lnRow = grvwCourierMast.FocusedRowHandle
                DisplayRecords(grvwCourierMast.GetRowCellValue(lnRow, "Courier Code"))
                ' The focused row handle is used as the navigator index because both follow the
                ' table's code order.
                dnFillDisplay.Position = lnRow
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' A cell click does the same as the grid key handler: it shows the focused courier and syncs
    ''' the navigator, except during add or edit.
    ''' </summary>
    Private Sub grvwCourierMast_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwCourierMast.RowCellClick
        Dim lcrow As Integer
        Try
            If mCucat = "I" Or mCucat = "U" Then Exit Sub
            If moDatatable.Rows.Count > 0 Then
                lcrow = grvwCourierMast.FocusedRowHandle
                DisplayRecords(grvwCourierMast.GetRowCellValue(lcrow, "Courier Code"))
                dnFillDisplay.Position = lcrow
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target row from the current navigator position. For example, Prev at position
    ''' 0 gives -1, and Last with 5 rows gives 4. A target outside 0 to Count-1 is ignored, so no
    ''' action is recorded and nothing moves.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnrow As Integer

        Try
            ' Turns off the multiple selection that a click on the grid control switches on.
            grvwCourierMast.OptionsSelection.MultiSelect = False
            lnrow = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnrow = 0
                Case "Next"
                    lnrow += 1
                Case "Prev"
                    lnrow -= 1
                Case "Last"
                    lnrow = moDatatable.Rows.Count - 1
            End Select
            If lnrow >= 0 And lnrow <= moDatatable.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuCouriermast)
                DisplayRecords(moDatatable.Rows(lnrow).Item(0).ToString)
                grvwCourierMast.FocusedRowHandle = lnrow
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Escape asks to refresh only during add or edit. F1 opens the form's help topic from the help
    ''' file beside the executable.
    ''' </summary>
    Private Sub frmCourierMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = (Keys.Escape) Then
                If (mCucat = "I") Or (mCucat = "U") Then RaiseEvent frmRefresh()
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2973")
            ElseIf mCucat <> "I" And mCucat <> "U" Then
                ' P and N step through the couriers only outside add and edit, so a name typed
                ' with a P or an N doesn't move to another courier, which the save then changes.
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When the form is maximized, the main menu's logo and motto controls are sent to the back.
    ''' Other window states change nothing.
    ''' </summary>
    Private Sub frmCourierMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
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
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Enables multiple row selection until the navigator is used again.
    ''' </summary>
    Private Sub grconCourierMast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grconCourierMast.Click
        grvwCourierMast.OptionsSelection.MultiSelect = True
    End Sub
    Private Sub frmCourierMaster_frmExcel() Handles Me.frmExcel
        Try
            ' Passes the grid view itself, so the spreadsheet shows the courier list as the grid
            ' currently presents it.
            FrmSpreadSheet.ShowDocument(grvwCourierMast, Me, True, Nothing, Nothing, False, False, False)
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F1 in either text box opens the help topic for that field, chosen by the sender's control
    ''' name.
    ''' </summary>
    Private Sub ctxtCourierCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtCourierCode.KeyDown, _
                                         ctxtCourierName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtCourierCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1456")
                    Case "ctxtCourierName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1457")
                End Select
            End If
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try
    End Sub
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuCouriermast
        End Get
    End Property
End Class
