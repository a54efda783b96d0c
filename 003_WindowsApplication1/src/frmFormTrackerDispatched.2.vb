' Runs a courier-tracker dispatch screen: on load it builds the toolbar, adds a check column and
' fills the courier, date and selected-courier grids. Add-new and edit are entered through the
' form's AddCourierTracker and EditCourierTracker events, and each checks UserAccess before
' changing strMode, toolbar state and grid options. strMode, CloseFlag, ViewFlag, cou and cnt1 are
' shared between the handlers. Escape returns the screen to the same view state that Load sets up.
' Option Compare Text makes string comparisons here, such as the toolbar caption checks,
' case-insensitive.
Option Compare Text
Imports System.Data.Odbc
Imports CCMService.Entity.CourierleLIst
Imports CCMService.Entity.CourierTracker
Imports CCMService.Entity.Security
Imports CCMService.Entity.masters
Imports CCMService.Authentication
Imports DevExpress.Office.Utils
Imports DevExpress.XtraEditors
Imports Renci.SshNet.Messages
Imports CCMService.Common
Imports System.ServiceModel

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Edit mode is only entered when this table has at least one row; otherwise ERR0012 is shown.
    ''' </summary>
    Dim rsupdate As DataTable
    ''' <summary>
    ''' Its DefaultView becomes the selected-courier grid's data source when add-new starts.
    ''' </summary>
    Dim dtcourierSel As DataTable
    Dim objCommon As LDcommonFunctions
    ''' <summary>
    ''' Holds "addnew", "Update", or "" after Escape resets the screen.
    ''' </summary>
    Dim strMode As String
    ''' <summary>
    ''' While this is False, FormClosing cancels every close attempt.
    ''' </summary>
    Dim CloseFlag As Boolean
    Dim ViewFlag As Boolean
    ''' <summary>
    ''' Add-new resets cnt1 to 1 and cou to 0.
    ''' </summary>
    Dim cnt1 As Integer
    Dim cou As Integer
    Private Event SelectCourierTracker As SelectCourierTrackerEventHandler
    Private Event SelectDockets As SelectDocketsEventHandler
    Private Event UpdateCourierTrackerCon As UpdateCourierTrackerConEventHandler
    Dim repChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Closing works only when CloseFlag is True.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CloseFlag = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Handles the AddCourierTracker event and switches the screen into add-new mode.
    ''' </summary>
    Private Sub cmdAddnew_Click() Handles Me.AddCourierTracker
        GC.Collect()

        Dim CourierTrackerSelectQry As String = "Select IO"
        Dim CourierTrackerWhereClause As String = "IO = "

        ' UserAccess receives the "Select IO" query and "IO = " clause. On False the handler exits
        ' before any control or mode changes.
        If Not UserAccess(CourierTrackerSelectQry, CourierTrackerWhereClause) Then
            Exit Sub
        End If

        Try
            objCommon.LD_ClearControls(Me)

            strMode = "addnew"
            objToolbar.LD_EnableDisableToolBar(brmainmenu, "addnew")
            ' Runs after LD_EnableDisableToolBar, so Save and Delete stay disabled whatever that
            ' call set. The captions are matched including the "&" mnemonic.
            For Each x In brmainmenu.Items
                If (x.Caption = "&Save" Or x.Caption = "&Delete") Then
                    x.Enabled = False
                End If
            Next
            'To set the values as per business logic.
            ctxtDocType.Text = "d"
            ' Defaults for a new entry are the logged-in usercode and today's date with no time
            ' part.
            ctxtOperator.Text = usercode
            dtRecgivDate.DateTime = Now.Date
            ctxtBranch.Enabled = True
            cmdAccept.Visible = True
            cmdrefresh.Visible = True
            ctxtBranch.Focus()
            'm/13/20/0 - start
            cmbIOFlag.SelectedIndex = 1
            'm/13/20/0 - end
            Me.grConSelectedCourier.DataSource = dtcourierSel.DefaultView
            grvwSelectedCourier.OptionsBehavior.Editable = True

            ' Clears any filter and sort and blocks user sorting, filtering and grouping, so rows
            ' stay in the view's own order while entering data.
            With grvwSelectedCourier
                .ActiveFilter.Clear()
                .ClearSorting()
                .OptionsView.ShowAutoFilterRow = False
                .OptionsCustomization.AllowSort = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False

            End With

            ' DateSearch runs before the counters are reset.
            DateSearch()
            cou = 0
            cnt1 = 1
        Catch ex As Exception
            ' Any failure in setup is passed to CCMException with this form.
            CCMException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Handles the EditCourierTracker event. Update mode is entered only for a ticked focused row.
    ''' </summary>
    Private Sub grvwSelectedCourier_Click() Handles Me.EditCourierTracker
        Dim CourierTrackerSelectQry As String = "Update IO"
        Dim CourierTrackerWhereClause As String = "IO = "
        Dim rowindex As Integer

        If Not UserAccess(CourierTrackerSelectQry, CourierTrackerWhereClause) Then
            Exit Sub
        End If

        GC.Collect()
        GC.Collect()

        Try
            rowindex = grvwSelectedCourier.FocusedRowHandle

            ' The focused row's CheckBox cell must be non-blank and not "0". With the check editor
            ' mapped to 1D/0D in Load, a ticked row reads "1" and passes, and an unticked one
            ' reads "0" and gets msgCheckoption.
            If grvwSelectedCourier.GetRowCellValue(rowindex, "CheckBox").ToString.Trim <> "" AndAlso grvwSelectedCourier.GetRowCellValue(rowindex, "CheckBox").ToString.Trim <> "0" Then
                If rsupdate.Rows.Count > 0 Then
                    strMode = "Update"

                    lecourieredit.Enabled = True
                    ctxtrefcode.Enabled = True
                    dtRecgivDate.Enabled = True
                    cmdAddnew.Visible = True
                    cmdAddnew.Enabled = True

                    ' The button, date and list-number columns become read-only, so only the other
                    ' columns stay editable in update mode.
                    With grvwSelectedCourier
                        .OptionsBehavior.Editable = True
                        .Columns("button_col").OptionsColumn.ReadOnly = True
                        .Columns("courlstdate").OptionsColumn.ReadOnly = True
                        .Columns("COURLSTNO").OptionsColumn.ReadOnly = True
                    End With

                    With grvwSelectedCourier
                        .ActiveFilter.Clear()
                        .ClearSorting()
                        .OptionsView.ShowAutoFilterRow = False
                        .OptionsCustomization.AllowSort = False
                        .OptionsCustomization.AllowFilter = False
                        .OptionsCustomization.AllowGroup = False

                    End With

                    ' The toolbar is set for "Update" first. The loop that follows then disables
                    ' Save and Delete again.
                    objToolbar.LD_EnableDisableToolBar(brmainmenu, "Update")

                    For Each x In brmainmenu.Items
                        If (x.Caption = "&Save" Or x.Caption = "&Delete") Then
                            x.Enabled = False
                        End If
                    Next
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.ERR0012, My.Resources.Company + " " + Text, MessageBoxButtons.OK)

                End If
            Else
                Dim msgs As DialogResult
                msgs = DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.msgCheckoption, My.Resources.Company + " " + Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the toolbar and grids and leaves the screen in read-only view mode.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GC.Collect()

        ' With the close button disabled and FormClosing depending on CloseFlag, the window cannot
        ' be dismissed by the user.
        objCommon.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try
            ' These control names are passed to LD_ToolBar together with the menu bar.
            Dim aryTxtLists As New ArrayList()
            Dim stTxtLists As String
            stTxtLists = ""

            With aryTxtLists
                .Add("lecourieredit")
                .Add("ctxtrefcode")
                .Add("ctxtDocType")
                .Add("ctxtOperator")
                .Add("ctxtBranch")
                .Add("cmbIOFlag")
                .Add("dtRecgivDate")
                .Add("lblBranchName")
                .Add("grConSelectedCourier")
            End With
            objToolbar.LD_ToolBar(Me, brmainmenu, Bar1, aryTxtLists)

            AddGridCheckColumn()

            objCommon.LD_EnableChange(Me, False)

            ' Enables every item except the one captioned "Save". It also renames each item to its
            ' caption so items can later be found by caption.
            For Each x In brmainmenu.Items
                If x.Caption = "Save" Then
                    x.Enabled = False
                Else
                    x.Enabled = True
                End If
                x.Name = x.Caption
            Next

            'm/13/20/0 - start
            cmbIOFlag.SelectedIndex = 1
            'm/13/20/0 - end

            cmdAccept.Visible = False
            cmdrefresh.Visible = False
            cmdAddnew.Visible = False
            cmdAccept.Enabled = False
            cmdrefresh.Enabled = False

            ' populatecourierDetails runs first. The REC_GIVDATE of grvwDate's first row is then
            ' converted with CDate and passed to GvdateDayExp before FillselectedCourierGrid.
            populatecourierDetails()
            ViewFlag = True
            Me.GvdateDayExp(CDate(Me.grvwDate.GetRowCellValue(0, "REC_GIVDATE")))
            FillselectedCourierGrid()

            Me.grvwcourierDetails.Focus()
            ' The check editor stores 1D for checked and 0D for unchecked or grayed, and shows
            ' nulls as unchecked with text "0". This is what gives the "0"/"1" values tested in
            ' the edit handler.
            With repChkSelect
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = CStr(0D)
                .ValueGrayed = 0D
            End With
            ' Sets the WaitForm instance to False once loading ends.
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Escape asks for confirmation first; only "Yes" discards the current entry.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.body, My.Resources.Company + " " + Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' Repeats Load's view-state steps, then also focuses the first date row and
                    ' hides the add, accept and refresh buttons.
                    strMode = ""
                    objCommon.LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    objCommon.LD_EnableChange(Me, False)
                    For Each x In brmainmenu.Items
                        If x.Caption = "Save" Then
                            x.Enabled = False
                        Else
                            x.Enabled = True
                        End If
                    Next
                    populatecourierDetails()
                    ViewFlag = True
                    Me.GvdateDayExp(CDate(Me.grvwDate.GetRowCellValue(0, "REC_GIVDATE")))
                    FillselectedCourierGrid()
                    grvwDate.FocusedRowHandle = 0
                    cmdAccept.Visible = False
                    cmdrefresh.Visible = False
                    cmdAddnew.Visible = False
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens topic "16" of Form_Tracker.chm from the application's startup folder.
                Help.ShowHelp(Me, Application.StartupPath & "\Form_Tracker.chm", HelpNavigator.TopicId, "16")
            End If
        Catch ex As Exception
            CCMException(ex, Me)
        End Try
    End Sub
End Class
