' Maintains the RM master records held in tblrmutimaster, with one shared table, moDataTable,
' feeding both the record navigator DNFillDisplay and the grid GrVwRmMaster. FillDNFillDisplay
' reloads that table, and it must run before FillGrid and before any handler indexes
' moDataTable.Rows. The mode in mCucat decides what the handlers do: while it is "I" or "U" the
' grid and key handlers stop moving the record, and a save sends the mode to the stored procedure.
' After a Yes save the mode becomes "R", and after a No it becomes "X". Because of Option Compare
' Text, every string comparison here ignores case, so "i" matches "I".
Option Compare Text
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Yes checks required fields, then saves through the procedure and reloads, Cancel keeps the
    ''' entries editable, and No discards them and returns to browsing.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmSave() Handles Me.frmSave
        Dim lnResponse As String
        ' The answer is taken before the empty-field checks, which run only for Yes. A failed
        ' check exits without saving.
        lnResponse = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
        ' The presence checks run in a fixed order (type, name, PAN, branch, zone, department,
        ' joining date, relieving date). The first empty field shows one message, takes focus and
        ' ends the save, so only one problem is reported per attempt.
        If lnResponse = vbYes Then
        If ctxtEmployeeType.Text = "" Then
            XtraMessageBox.Show("Employee Type cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            ctxtEmployeeType.Focus()
            Exit Sub
        End If
        If ctxtEmployeeName.Text = "" Then
            XtraMessageBox.Show("Employee Name cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            ctxtEmployeeName.Focus()
            Exit Sub
        End If
        If ctxtPANNumber.Text = "" Then
            XtraMessageBox.Show("PAN Number cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            ctxtPANNumber.Focus()
            Exit Sub
        End If
        If CbBranchcode.Text = "" Then
            XtraMessageBox.Show("Branch Code cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            CbBranchcode.Focus()
            Exit Sub
        End If
        If CbZone.Text = "" Then
            XtraMessageBox.Show("Zone cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            CbZone.Focus()
            Exit Sub
        End If
        If ctxtDepartment.Text = "" Then
            XtraMessageBox.Show("Department cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            ctxtDepartment.Focus()
            Exit Sub
        End If
        ' Only the two date edits are trimmed before comparing. A text field holding just spaces
        ' passes its check above but reaches the procedure as an empty value after the Trim calls
        ' below.
        If dtxtJoiningDate.Text.Trim = "" Then
            XtraMessageBox.Show("Joining Date cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            dtxtJoiningDate.Focus()
            Exit Sub
        End If
        If dtxtRelievingdate.Text.Trim = "" Then
            XtraMessageBox.Show("Relieving date cannot be Left Empty", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            dtxtRelievingdate.Focus()
            Exit Sub
        End If
        End If

        ' The content checks come after all the presence checks. A True result from Code_NoJunk
        ' rejects the value, first for the code and then for the name.
        If lnResponse = vbYes Then
            If Code_NoJunk(ctxtEmployeeCode.Text) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Employee Code Contains Junk Characters", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtEmployeeCode.Focus()
                Exit Sub
            End If
            ' This parses as (Trim = Nothing) = False, and Nothing compares equal to an empty
            ' string, so it holds only for a non-blank name. That guard keeps Substring(0, 1) from
            ' running on an empty string. For example, "7Ravi" is rejected because "7" is numeric.
            If ctxtEmployeeName.Text.Trim = Nothing = False Then
                If IsNumeric(ctxtEmployeeName.Text.Trim.Substring(0, 1)) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Employee Name Cannot Start with Number", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtEmployeeName.Text) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Employee Name Cannot Contains Junk Characters", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtEmployeeName.Focus()
                Exit Sub
            End If
            ' The wait form stays up while the parameters are built and the procedure runs, and it
            ' is hidden straight after the call returns.
            WaitForm.Instance("Saving...", Me) = True
            Dim lcsql As String
            Dim larr_Input As New ArrayList

            ' Each entry joins a parameter name, a direction letter, a type letter and a value
            ' with ¥. oresult is the only entry marked O, and it carries no value.
            With larr_Input
                .Add("oresult¥O¥C¥")
                ' The current mode goes to the procedure as icuact, so the same call serves each
                ' mode the form sends.
                .Add("icuact¥I¥C¥" + mCucat)
                ' The code is sent as the trimmed text, the same value the form displays.
                .Add("icrmcode¥I¥C¥" & ctxtEmployeeCode.Text.ToString.Trim)
                .Add("icrmname¥I¥C¥" + ctxtEmployeeName.Text.Trim)
                .Add("icrmtype¥I¥C¥" + ctxtEmployeeType.Text.Trim)
                .Add("icpannumber¥I¥C¥" + ctxtPANNumber.Text.Trim)
                .Add("icbranchname¥I¥C¥" + CbBranchcode.Text.Trim)
                .Add("iczone¥I¥C¥" + CbZone.Text.Trim)
                .Add("icdepartment¥I¥C¥" + ctxtDepartment.Text.Trim)
                ' An empty date text sends the parameter with nothing after the last ¥. Otherwise
                ' the DateTime is written as a two-digit day, an abbreviated month name and a
                ' four-digit year, joined by dashes.
                If dtxtJoiningDate.Text = "" Or IsDBNull(dtxtJoiningDate.Text) Then
                    .Add("idjoiningdate¥I¥C¥")
                Else
                    .Add("idjoiningdate¥I¥C¥" + dtxtJoiningDate.DateTime.ToString("dd-MMM-yyyy"))
                End If
                If dtxtRelievingdate.Text = "" Or IsDBNull(dtxtRelievingdate.Text) Then
                    .Add("idreleiveddate¥I¥C¥")
                Else
                    .Add("idreleiveddate¥I¥C¥" + dtxtRelievingdate.DateTime.ToString("dd-MMM-yyyy"))
                End If

            End With
            ' The procedure answers with one string whose first two characters are a status. "99"
            ' means success and anything else is a failure.
            lcsql = LD_ExecProcedure("ZENSATRO.sp_utiRmMaster", larr_Input, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            Dim larr_result() As String
            ' On failure only the first "~" segment is shown, minus its two-character prefix:
            ' "01Bad PAN~x" shows "Bad PAN". On success the whole string minus the prefix is
            ' shown, so "99Saved" shows "Saved".
            larr_result = Split(lcsql, "~")
            If lcsql.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(larr_result(0).Substring(2), "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
                Exit Sub
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(lcsql.Substring(2), "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
            ' Empcode takes the saved code for every mode except "D".
            If mCucat <> "D" Then Empcode = ctxtEmployeeCode.Text
            ' The table is reloaded first so DisplayRecords and FillGrid see the saved row. Then
            ' the toolbar is reset, the controls are locked and the mode returns to "R".
            FillDNFillDisplay()
            DisplayRecords(ctxtEmployeeCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            mCucat = "R"

        ElseIf lnResponse = vbCancel Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The mode is kept, so the code field stays editable only when the mode is "I".
            ctxtEmployeeCode.Enabled = IIf(mCucat = "I", True, False)

        ElseIf lnResponse = vbNo Then
            ' The mode is set to "X" before the reload, so the grid handlers fired by the
            ' rebinding are not blocked by an "I" or "U" mode.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' The items are used late-bound through name and enabled, so Save is switched off and
            ' every other toolbar item is switched on.
            For Each lComponent As Object In brMainMenu.Items
                If lComponent.name = "Save" Then
                    lComponent.enabled = False
                Else
                    lComponent.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Dim lnPosition As Integer
                ' A negative index means no grid row is focused, and the first table row is shown
                ' instead.
                lnPosition = GrVwRmMaster.GetFocusedDataSourceRowIndex
                If lnPosition >= 0 Then
                    DNFillDisplay.Position = GrVwRmMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnPosition).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If

                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Reads every RM row ordered by code into moDataTable. Column 0 holds the employee code, which
    ''' callers pass to DisplayRecords.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Try
            Dim lcsql As String
            Dim error_g As String = ""
            lcsql = lcsql + ""
            lcsql = lcsql + "select tblrmutimaster.crmcode as ""Employee code"",tblrmutimaster.crmname as ""Employee Name"",tblrmutimaster.crmtype as ""Employee Type"","
            lcsql = lcsql + "tblrmutimaster.cpannumber as ""Pan Number"",tblrmutimaster.cbranchname as ""Branch Name"",tblrmutimaster.czone as ""Zone"", "
            lcsql = lcsql + "tblrmutimaster.cdepartment as ""Department"",tblrmutimaster.djoiningdate as ""Joinning Date"",tblrmutimaster.dreleiveddate as ""Releived date"""
            lcsql = lcsql + " from tblrmutimaster order by tblrmutimaster.crmcode"
            moDataTable = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), error_g)
            ' error_g comes back with the same two-character status as the procedure result. On
            ' anything but "99" the message is shown and the navigator keeps its previous data
            ' source.
            If error_g.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(error_g.Substring(2).Trim, "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is bound to the new view even when the result is empty.
            DNFillDisplay.DataSource = moDataTable.DefaultView
            If (moDataTable.Rows.Count > 0) Then
                DNFillDisplay.Refresh()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Opens the shared search dialog over the same columns. The ORDER BY is passed separately from
    ''' the query, and the searchable fields are given as caption§column pairs separated by ¥.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmFind() Handles Me.frmFind
        Dim lcsql As String
        Dim larr_return() As String
        Dim lfrmFind As New frmCommonSearch
        lcsql = lcsql + ""
        lcsql = lcsql + "select tblrmutimaster.crmcode as ""Employee code"",tblrmutimaster.crmname as ""Employee Name"",tblrmutimaster.crmtype as ""Employee Type"","
        lcsql = lcsql + "tblrmutimaster.cpannumber as ""Pan Number"",tblrmutimaster.cbranchname as ""Branch Name"",tblrmutimaster.czone as ""Zone"", "
        lcsql = lcsql + "tblrmutimaster.cdepartment as ""Department"",tblrmutimaster.djoiningdate as ""Joinning Date"",tblrmutimaster.dreleiveddate as ""Releived date"""
        lcsql = lcsql + " from tblrmutimaster "
        pHelpon = ""
        With lfrmFind
            ' There are nine widths, one per selected column.
            .pcColWidth = "100,200,100,100,200,200,100,100,300"
            .pcSearchFormCap = "Find : RM Master Details "
            .Height = 348
            .SearchSQL = lcsql
            .OrderBy = "Order by tblrmutimaster.crmcode"
            .SearchFiledsList = "Employee Code§tblrmutimaster.crmcode¥Employee Name§tblrmutimaster.crmname"
            .ShowDialog(Me)

        End With
        ' The first ¥ piece is the chosen code. If the dialog returns an empty string, Split
        ' yields a single empty element and DisplayRecords receives "".
        larr_return = Split(lfrmFind.pcSearchRetString, "¥")
        DisplayRecords(larr_return(0))


        ' A position of 0 is treated as "find the row by code": the grid is searched on the
        ' Employee code column and focus moves only when a row handle is found. Any other position
        ' is applied directly to both the navigator and the grid.
        If lfrmFind.pnNetPosition = 0 Then
            Dim rowHandle As Integer = GetRowHandleByColumnValue(GrVwRmMaster, "Employee code", larr_return(0))
            If rowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                GrVwRmMaster.FocusedRowHandle = rowHandle
            End If
        Else
            DNFillDisplay.Position = lfrmFind.pnNetPosition
            GrVwRmMaster.FocusedRowHandle = lfrmFind.pnNetPosition
        End If
    End Sub
    ''' <summary>
    ''' Checks the name only while inserting or updating and not while exiting, in the order blank,
    ''' leading digit, then junk. Each failure puts the focus back on the field, and the blank test
    ''' comes first so Substring(0, 1) always has a character to read.
    ''' </summary>
    Private Sub ctxtEmployeeName_Leave(sender As Object, e As EventArgs)
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtEmployeeName.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Employee Name Cannot be Blank", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeName.Focus()
                    Exit Sub
                End If
                If IsNumeric(ctxtEmployeeName.Text.Trim.Substring(0, 1)) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Employee Name Cannot Start with Number", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeName.Focus()
                    Exit Sub
                Else
                    If Code_NoJunk(ctxtEmployeeName.Text) = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Employee Name Cannot Contains Junk Characters", "ZENSATRO - " + (Me.Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtEmployeeName.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A missing table leaves the grid bound to whatever it showed before.
    ''' </summary>
    Private Sub FillGrid()
        If moDataTable IsNot Nothing Then
            ' The grid binds to the same DefaultView as the navigator, so a navigator position and
            ' a grid data-source index refer to the same table row.
            GrConRmMaster.DataSource = moDataTable.DefaultView
            If moDataTable.Rows.Count > 0 Then
                GrVwRmMaster.OptionsBehavior.Editable = False
                SetGridFeatures(GrVwRmMaster)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks the user first, then starts the file with the Open verb so the shell picks the
    ''' associated application. A failure to start shows its own message, and the outer handler
    ''' covers the question dialog itself.
    ''' </summary>
    Private Sub OpenFile(ByVal fileName As String)
        Try
            If XtraMessageBox.Show("Do you want to Open this file?", "Export To...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Try
                    ' Open the created XLS file with the default application.
                    Dim MYProcess As New Process
                    MYProcess.StartInfo.FileName = fileName
                    MYProcess.StartInfo.Verb = "Open"
                    MYProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    MYProcess.Start()
                Catch
                    XtraMessageBox.Show(Me, "Cannot find an application on your system suitable for openning the file with exported data.", System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Returns the main menu's item for this form, as IMenuDetails requires.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Menu = frmMenu.mnuUTIRMMaster
        End Get
    End Property
    ''' <summary>
    ''' Maximizing sends the main menu's logo, its panel and its motto label behind other controls.
    ''' The Normal and Minimized branch changes nothing.
    ''' </summary>
    Private Sub FrmutiRmmaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub
    Private Sub FrmutiRmmaster_frmExcel() Handles Me.frmExcel
        ' Hands the grid view to the spreadsheet form for export.
        FrmSpreadSheet.ShowDocument(Me.GrVwRmMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub FrmutiRmmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' P and N act as previous and next by clicking the navigator's own buttons, and F1 opens a
        ' help topic. None of these run while inserting or updating, so typing those letters into
        ' a field does not move the record.
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2980")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the browse dialog over the same columns with DISTINCT. There are six widths for nine
    ''' columns. An empty return exits without changing anything; otherwise the chosen code is
    ''' displayed and the navigator and grid move to the returned position.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmBrowse() Handles Me.frmBrowse
        Dim lsSqlsb As String
        Dim FrmBrow As New FrmCommonBrowse
        lsSqlsb += ""
        lsSqlsb += " select DISTINCT tblrmutimaster.crmcode as ""Employee code"",tblrmutimaster.crmname as ""Employee Name"",tblrmutimaster.crmtype as ""Employee Type"","
        lsSqlsb += " tblrmutimaster.cpannumber as ""Pan Number"",tblrmutimaster.cbranchname as ""Branch Name"",tblrmutimaster.czone as ""Zone"", "
        lsSqlsb += " tblrmutimaster.cdepartment as ""Department"",tblrmutimaster.djoiningdate as ""Joinning Date"",tblrmutimaster.dreleiveddate as ""Releived date"""
        lsSqlsb += " from tblrmutimaster order by tblrmutimaster.crmcode"

        With FrmBrow
            .pcBrowFormCap = "Browse : RM Master Details"
            .pcColWidth = "100,200,100,100,200,300"
            .pcBrowQuery = lsSqlsb
            .pcBrowseInputString = "crmcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(FrmBrow.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
            GrVwRmMaster.FocusedRowHandle = .pnNetPosition
        End With
    End Sub

    Private Sub CbBranchcode_HandleCreated(sender As Object, e As EventArgs) Handles CbBranchcode.HandleCreated
        Dim lcsql As String
        Dim error_g As String
        Try
            lcsql = ""
            error_g = ""
            With CbBranchcode
                ' The lookup is filled only while it has no data source, so a later HandleCreated
                ' keeps the list and does not add a second column. The distinct branch codes come
                ' over a database link, one column serves as both display and value, and error_g
                ' is not inspected here.
                If .Properties.DataSource Is Nothing Then
                    lcsql = lcsql + "select DISTINCT CBRANCHCODE from ldbo.tblbranchclientlimit@cmldlink"
                    .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), error_g).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBRANCHCODE", 20, "CBRANCHCODE"))
                    .Properties.DisplayMember = "CBRANCHCODE"
                    .Properties.ValueMember = "CBRANCHCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CbZone_HandleCreated(sender As Object, e As EventArgs) Handles CbZone.HandleCreated
        Dim lcsql As String
        Dim error_g As String
        Try
            lcsql = ""
            error_g = ""
            With CbZone
                ' The zone lookup follows the branch lookup, filled once from the distinct zone
                ' codes with one column serving as both display and value.
                If .Properties.DataSource Is Nothing Then
                    lcsql = lcsql + "select DISTINCT CZOCODE from ldbo.tblzonalmaster@cmldlink"
                    .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), error_g).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CZOCODE", 20, "CZOCODE"))
                    .Properties.DisplayMember = "CZOCODE"
                    .Properties.ValueMember = "CZOCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a row shows that record and moves the navigator to the same index. It is skipped
    ''' while inserting or updating so the entries being edited are not overwritten.
    ''' </summary>
    Private Sub GrVwRmMaster_Click(sender As Object, e As EventArgs) Handles GrVwRmMaster.Click
        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            Dim lnPosition As Integer
            lnPosition = GrVwRmMaster.GetFocusedDataSourceRowIndex
            If lnPosition >= 0 Then
                DisplayRecords(moDataTable.Rows(lnPosition).Item(0).ToString)
                DNFillDisplay.Position = lnPosition
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The focus-change handler keeps the navigator and the displayed record on the focused row. It
    ''' uses the data-source index, which lines up with moDataTable.Rows because both controls share
    ''' its DefaultView.
    ''' </summary>
    Private Sub GrVwRmMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwRmMaster.FocusedRowChanged
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim lnPosition As Integer
        lnPosition = GrVwRmMaster.GetFocusedDataSourceRowIndex
        If lnPosition >= 0 Then
            DNFillDisplay.Position = lnPosition
            DisplayRecords(moDataTable.Rows(lnPosition).Item(0).ToString)
        End If

    End Sub

End Class
