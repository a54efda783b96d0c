' Maintains ISIC records in a single form. Each record is a local code and description paired with
' a global code and description, shown through a grid, a record navigator and four text boxes.
' Toolbar clicks and keys raise private events handled in this class. Add, edit and delete first
' pass Checkrole, and save and delete write through the stored procedure zensatro.sp_ISICMASTER
' with the mode held in mCucat. moDataTable holds the full list loaded by FillDNFillDisplay, which
' the navigator, the grid and every row lookup index into, while DisplayRecords re-reads one row
' by local code to fill the text boxes. Option Compare Text makes the string comparisons here,
' such as item names and mode letters, ignore case.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Windows.Forms.ToolStripItem
Imports DevExpress.XtraNavBar


Public Class frmISICmaster
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Full ISIC list from FillDNFillDisplay, replaced on every reload. Positions from the
    ''' navigator and from GetFocusedDataSourceRowIndex are used as indexes into its Rows, which
    ''' holds while the grid and navigator stay bound to its DefaultView.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode letter for the form: "I" after Add, "U" after Edit, "D" during Delete, "R" after
    ''' Refresh, "S" after Search and "X" after Save or Cancel. It is sent to the stored procedure
    ''' as iuact, and "I" or "U" blocks the grid and navigation handlers.
    ''' </summary>
    Dim mCucat As String

    ''' <summary>
    ''' Raised by the toolbar and key handlers and caught by this class's own Handles clauses, so a
    ''' button click and an Escape key reach the same code.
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
    ''' Set only by the Exit handler. FormClosing refuses every close until it is True.
    ''' </summary>
    Dim IsExiting As Boolean

    ''' <summary>
    ''' Cancels any close that does not come through the Exit handler, so the Exit confirmation and
    ''' the menu re-enabling always run before the form goes away.
    ''' </summary>
    Private Sub frmISICmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Escape outside an open add or edit raises Refresh, which still asks for confirmation before
    ''' clearing. During add or edit, KeyDown handles Escape instead.
    ''' </summary>
    Private Sub frmISICmaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) AndAlso mCucat <> "I" AndAlso mCucat <> "U" Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Shows the wait form before the controls are built. The Load handler hides it at the end of
    ''' its Try block.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        WaitForm.Instance("Loading...", Me) = True
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner, builds the toolbar, loads the list and shows the first
    ''' record read-only. Only Save is disabled, because nothing is being edited yet.
    ''' </summary>
    Private Sub frmISICmaster_Load(sender As Object, e As EventArgs) Handles Me.Load

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim objArry As ArrayList
            objArry = New ArrayList
            With objArry
                ' Each entry is a caption, a "$" and a number, and the ampersand marks the
                ' access-key letter in the usual Windows Forms way.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, objArry)
            ' Must run before the row check below, because it replaces moDataTable. On an empty
            ' result, the text boxes and grid stay unfilled.
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
                FillGrid()
            End If

            ' Text boxes start read-only. Add and Edit turn editing on, and Save, Cancel and
            ' Refresh turn it off again.
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each objitem In brMainMenu.Items
                If objitem.name = "Save" Then
                    objitem.enabled = False
                Else
                    objitem.enabled = True
                End If
            Next

            ' Reached only when nothing above throws.
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception

            Dim lnLine As Integer

            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    ' The string after the marker is converted implicitly to Integer.
                    lnLine = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & lnLine, "ZENSATRO Error")

        End Try
    End Sub

    ''' <summary>
    ''' Reloads every record into a new moDataTable ordered by local code and rebinds the navigator.
    ''' The grid keeps the old view until FillGrid runs, so callers that change data call FillGrid
    ''' afterwards. Any error text placed in lcerror is not examined here.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcStr As String
            Dim lcerror As String
            lcerror = ""

            lcStr = " "
            lcStr = lcStr & " Select Trim(tblccmclisicmast.CLOCALISICCODE) as CLOCALISICCODE ,Trim(tblccmclisicmast.CLOCALISICDESC) as CLOCALISICDESC ,"
            lcStr = lcStr & " Trim(tblccmclisicmast.CGLOBALISICCODE) as CGLOBALISICCODE ,Trim(tblccmclisicmast.CGLOBALISICDES) as CGLOBALISICDES"
            ' The "@cmldlink" suffix reads the table through a database link.
            lcStr = lcStr & " from tblccmclisicmast@cmldlink"
            lcStr = lcStr & " Order by tblccmclisicmast.CLOCALISICCODE"

            ' gcDataString(0) selects the connection, and the user id and password are the globals
            ' used by every query in this form.
            moDataTable = ModDataCall.LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcerror)

            ' The navigator's Position follows the rows of this view, which is why the code sets
            ' Position to the same index it reads from moDataTable.
            DNFillDisplay.DataSource = moDataTable.DefaultView

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the four text boxes from a fresh query for one local code, instead of from
    ''' moDataTable. An unknown code leaves the boxes unchanged. The lcerror text starts with a
    ''' two-character status, and anything other than "99" is shown with that prefix removed.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim objdatatble As DataTable
            Dim lcSql As String
            Dim lcerror As String
            lcerror = ""
            lcSql = ""

            ' In Visual Basic a string compared with Nothing is also equal when empty, so both
            ' Nothing and "" return without querying.
            If Lcstr = Nothing Then
                Exit Sub
            End If

            lcSql = " "
            lcSql = lcSql & " Select Trim(tblccmclisicmast.CLOCALISICCODE) as CLOCALISICCODE ,Trim(tblccmclisicmast.CLOCALISICDESC) as CLOCALISICDESC ,"
            lcSql = lcSql & " Trim(tblccmclisicmast.CGLOBALISICCODE) as CGLOBALISICCODE ,Trim(tblccmclisicmast.CGLOBALISICDES) as CGLOBALISICDES"
            ' Single quotes are doubled so a code such as O'K stays one SQL literal: 'O''K'. Both
            ' sides are trimmed, matching codes stored with padding.
            lcSql = lcSql & " from tblccmclisicmast@cmldlink Where Trim(tblccmclisicmast.CLOCALISICCODE) =  '" & Lcstr.Trim().Replace("'", "''") & "' "
            objdatatble = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcerror)

            ' Status "99" means success. For example, "01No data" would show "No data".
            If lcerror.Trim.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcerror.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            If objdatatble.Rows.Count > 0 Then
                ctxtisiclocalcode.Text = Trim(objdatatble.Rows(0).Item("CLOCALISICCODE").ToString)
                ctxtisiclocalDesc.Text = Trim(objdatatble.Rows(0).Item("CLOCALISICDESC").ToString)
                ctxtisicglobalcode.Text = Trim(objdatatble.Rows(0).Item("CGLOBALISICCODE").ToString)
                ctxtisicglobalDesc.Text = Trim(objdatatble.Rows(0).Item("CGLOBALISICDES").ToString)
            End If


        Catch ex As Exception

            Dim lnLine As Integer

            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLine = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & lnLine, "ZENSATRO Error")

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by item name to the private events. A name with no matching
    ''' branch, such as "Refresh" if the toolbar never creates it, does nothing.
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

            Dim lnLine As Integer

            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLine = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & lnLine, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' Starts an add. It checks the ISICMASTERADD role, clears every field, sets mode "I" and
    ''' enables editing. Refresh and Exit are disabled so the pending insert can only end through
    ''' Save.
    ''' </summary>
    Private Sub frmISICmaster_frmAdd() Handles Me.frmAdd
        Dim lcerror As String
        lcerror = ""
        Try
            Dim lsFormName As String
            Dim lsModuleName As String

            lsFormName = "ISICMASTERADD"
            lsModuleName = "ISIC Master"


            If Checkrole(lsFormName, lsModuleName) = False Then Exit Sub

            ' Clearing before setting the mode means Save sends empty fields unless the user types
            ' new ones.
            moLdcommFunc.LD_ClearControls(Me)

            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            ' "New" is the toolbar state passed to LD_EnableDisableToolBar. Edit and Save pass
            ' "Edit" and "Save".
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")

            For Each objitem In brMainMenu.Items
                If objitem.name = "Refresh" Or objitem.name = "Exit" Then
                    objitem.enabled = False
                End If
            Next
        Catch ex As Exception

            Dim lnLine As Integer

            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLine = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbNewLine & "Line No : " & lnLine, "ZENSATRO Error")

        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over all records. If a row is chosen, the chosen code is
    ''' loaded and the navigator and grid are moved to the returned position. Closing the dialog
    ''' with an empty return string leaves the form unchanged.
    ''' </summary>
    Private Sub frmISICmaster_frmBrowse() Handles Me.frmBrowse
        Dim mrds As String
        Dim frmBrow As New FrmCommonBrowse
        mrds = ""

        mrds = mrds & " Select Trim(tblccmclisicmast.CLOCALISICCODE) as ""Local ISIC Code"" ,Trim(tblccmclisicmast.CLOCALISICDESC) as ""Local ISIC Desc"" ,"
        mrds = mrds & " Trim(tblccmclisicmast.CGLOBALISICCODE) as ""Global ISIC Code"" ,Trim(tblccmclisicmast.CGLOBALISICDES) as ""Global ISIC Desc"""
        mrds = mrds & " from tblccmclisicmast@cmldlink "
        mrds = mrds & " Order by tblccmclisicmast.CLOCALISICCODE "

        frmBrow.pcBrowFormCap = "Browse : ISIC Master Details"
        ' Column widths go to the browse dialog as a comma-separated list.
        frmBrow.pcColWidth = "100,200"
        frmBrow.pcBrowQuery = mrds
        frmBrow.pcBrowseInputString = "CLOCALISICCODE"
        frmBrow.ShowDialog(Me)

        ' An empty return string means nothing was picked, so the current record and positions
        ' stay as they are.
        If frmBrow.pcBrowRetString = String.Empty Then
            Exit Sub
        End If

        DisplayRecords(frmBrow.pcBrowRetString)
        ' pnNetPosition is used for both the navigator and the grid, on the same row numbering as
        ' moDataTable.
        DNFillDisplay.Position = frmBrow.pnNetPosition
        grVwISICMaster.FocusedRowHandle = frmBrow.pnNetPosition


    End Sub

    ''' <summary>
    ''' Deletes the record shown in the text boxes after checking the ISICMASTERDEL role, confirming
    ''' that records exist and asking the user. It sends mode "D" to the same procedure Save uses,
    ''' then reloads the list and shows its first row, or unbinds the grid if the list is now empty.
    ''' </summary>
    Private Sub frmISICmaster_frmDelete() Handles Me.frmDelete
        Dim lsFormName As String = "ISICMASTERDEL"
        Dim lsModuleName As String = "ISIC Master"
        Dim arrStr() As String
        Dim objArrylist As ArrayList
        Dim Lokstr As String

        ' The role check comes before the empty-list check, so a user without the role sees only
        ' Checkrole's outcome.
        If Checkrole(lsFormName, lsModuleName) = False Then Exit Sub

        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "D"

            WaitForm.Instance("Saving...", Me) = True

            objArrylist = New ArrayList

            objArrylist.Add("oresult¥O¥C¥")
            objArrylist.Add("iuact¥I¥C¥" & mCucat)
            objArrylist.Add("icisiclocalcode¥I¥C¥" & ctxtisiclocalcode.Text.Trim())
            objArrylist.Add("icisiclocaldesc¥I¥C¥" & ctxtisiclocalDesc.Text.Trim())
            objArrylist.Add("icisicglobalcode¥I¥C¥" & ctxtisicglobalcode.Text.Trim())
            objArrylist.Add("icisicglobaldesc¥I¥C¥" & ctxtisicglobalDesc.Text.Trim())

            WaitForm.Instance("Loading...", Nothing) = False
            Lokstr = ModDataCall.LD_ExecProcedure("zensatro.sp_ISICMASTER", objArrylist, gcUserId, gcUserPass, gcDataString(0), 1)


            ' The reply is split on "~", and its first piece holds the status and message shown on
            ' failure. For example, "05In use~x" shows "In use".
            arrStr = Split(Lokstr, "~", , CompareMethod.Text)
            ' Status "99" at the start of the reply means success, and anything else stops before
            ' the list is reloaded.
            If Lokstr.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(arrStr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The reload must come before the row check below, which reads the new moDataTable.
            FillDNFillDisplay()
            If mCucat = "D" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If


            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' FillGrid rebinds the grid to the reloaded table. When no rows are left, the grid's
            ' data source is cleared instead of showing the old view.
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
                FillGrid()

                DNFillDisplay.Enabled = True
            Else
                ' With no rows left, the grid no longer shows the table from before the delete.
                grConISICMaster.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts an edit of the shown record under the ISICMASTEREDIT role, setting mode "U". Only the
    ''' descriptions stay editable, because both codes are disabled. The navigator is disabled and
    ''' the grid handlers ignore clicks, so the record being edited cannot be swapped out before
    ''' Save.
    ''' </summary>
    Private Sub frmISICmaster_frmEdit() Handles Me.frmEdit
        Dim lsFormName As String
        Dim lsModuleName As String

        lsFormName = "ISICMASTEREDIT"
        lsModuleName = "ISIC Master"

        If Checkrole(lsFormName, lsModuleName) = False Then Exit Sub

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"

            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")

            For Each objitem In brMainMenu.Items
                If objitem.name = "Refresh" Or objitem.name = "Exit" Then
                    objitem.enabled = False
                End If
            Next

            ' The codes identify the record sent to the procedure, so they are locked during an
            ' update.
            ctxtisiclocalcode.Enabled = False
            ctxtisicglobalcode.Enabled = False

            ' Save and Cancel re-enable the navigator.
            DNFillDisplay.Enabled = False

            ctxtisiclocalDesc.Focus()
            ctxtisicglobalDesc.Focus()

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The only path that lets the form close. It sets IsExiting before Close so FormClosing does
    ''' not cancel, re-enables the main menu entries, and records an Exit action against the ISIC
    ''' master menu item.
    ''' </summary>
    Private Sub frmISICmaster_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuISICmaster.Enabled = True

                ' The audit entry is keyed to the same menu item used for navigation entries.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], frmMenu.mnuISICmaster)
            End With

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, it drops any pending add or edit by setting mode "R". It clears and
    ''' locks the fields, turns every toolbar item but Save back on, reloads the list and shows its
    ''' first record. The grid is not rebound here.
    ''' </summary>
    Private Sub frmISICmaster_frmRefresh() Handles Me.frmRefresh
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each objitem In brMainMenu.Items
                If objitem.name = "Save" Then
                    objitem.enabled = False
                Else
                    objitem.enabled = True
                End If
            Next

            ' The reload replaces moDataTable, so the first-row lookup below sees current data.
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
            End If

        End If
    End Sub

    ''' <summary>
    ''' Asks Yes, No or Cancel. Yes sends the pending mode and the four trimmed fields to the
    ''' procedure. No returns to editing with the mode kept. Cancel discards the edit and redisplays
    ''' the focused or first record.
    ''' </summary>
    Private Sub frmISICmaster_frmSave() Handles Me.frmSave
        Dim arrStr() As String
        Dim objArrylist As ArrayList
        Dim Lokstr As String

        Dim str As String
        ' CStr turns the DialogResult into its number, so Yes becomes "6", No "7" and Cancel "2",
        ' which the branches below compare.
        str = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))

        ' DialogResult.Yes is 6.
        If str = 6 Then
            WaitForm.Instance("Saving...", Me) = True

            objArrylist = New ArrayList

            objArrylist.Add("oresult¥O¥C¥")
            ' The mode tells the procedure which action to take. After Add it is "I", and after
            ' Edit it is "U".
            objArrylist.Add("iuact¥I¥C¥" & mCucat)
            objArrylist.Add("icisiclocalcode¥I¥C¥" & ctxtisiclocalcode.Text.Trim())
            objArrylist.Add("icisiclocaldesc¥I¥C¥" & ctxtisiclocalDesc.Text.Trim())
            objArrylist.Add("icisicglobalcode¥I¥C¥" & ctxtisicglobalcode.Text.Trim())
            objArrylist.Add("icisicglobaldesc¥I¥C¥" & ctxtisicglobalDesc.Text.Trim())

            WaitForm.Instance("Loading...", Nothing) = False
            Lokstr = ModDataCall.LD_ExecProcedure("zensatro.sp_ISICMASTER", objArrylist, gcUserId, gcUserPass, gcDataString(0), 1)


            arrStr = Split(Lokstr, "~", , CompareMethod.Text)
            If Lokstr.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(arrStr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' On success the reply after the "99" prefix is shown as the message.
            DevExpress.XtraEditors.XtraMessageBox.Show(Lokstr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            ' Reloads the list, then re-reads the saved record by the code still in the text box,
            ' then rebinds the grid to the new table, in that order.
            FillDNFillDisplay()
            DisplayRecords(ctxtisiclocalcode.Text)
            FillGrid()

            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            ' "X" ends the add or edit, so grid clicks and navigation update the text boxes again.
            mCucat = "X"

            DNFillDisplay.Enabled = True

        ElseIf str = 7 Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The local code becomes editable again only when the pending action was an add; the
            ' pending action is kept so the next save still sends it.
            ctxtisiclocalcode.Enabled = IIf(mCucat = "I", True, False)

        ElseIf str = 2 Then
            ' DialogResult.Cancel is 2. The edit is abandoned, the fields are cleared and locked,
            ' and the list is reloaded.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each objitem In brMainMenu.Items
                If objitem.name = "Save" Then
                    objitem.enabled = False
                Else
                    objitem.enabled = True
                End If
            Next

            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                Dim lncurrow As Integer

                ' The grid still shows the view from before the reload. A negative index means no
                ' data row is focused, and in that case the first row is shown.
                lncurrow = grVwISICMaster.GetFocusedDataSourceRowIndex
                If lncurrow >= 0 Then
                    DNFillDisplay.Position = grVwISICMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lncurrow).Item(0).ToString())
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
                End If

                FillGrid()
            End If

            DNFillDisplay.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Hands the grid view to the spreadsheet form for export. The Boolean and Nothing arguments
    ''' are passed through as they stand.
    ''' </summary>
    Private Sub frmISICmaster_frmExcel() Handles Me.frmExcel
        Call FrmSpreadSheet.ShowDocument(grVwISICMaster, Me, True, Nothing, Nothing, False, False, False)

    End Sub

    ''' <summary>
    ''' Opens the shared search dialog over all records and loads the first field of the returned
    ''' row as a local code. The navigator and grid are moved to the returned position.
    ''' </summary>
    Private Sub frmISICmaster_frmSearch() Handles Me.frmSearch
        Try
            ' Runs only when the local code box holds text. After a clear or an empty list, the
            ' "Data does not Exists" message is shown instead.
            If ctxtisiclocalcode.Text.Trim() <> "" Then
                Dim frmSrch As New frmCommonSearch
                Dim strStr As String
                Dim strarry() As String
                mCucat = "S"
                strStr = ""
                strStr = ""
                strStr = strStr & " Select Trim(tblccmclisicmast.CLOCALISICCODE) as ""Local ISIC Code"" ,Trim(tblccmclisicmast.CLOCALISICDESC) as ""Local ISIC Desc"" ,"
                strStr = strStr & " Trim(tblccmclisicmast.CGLOBALISICCODE) as ""Global ISIC Code"" ,Trim(tblccmclisicmast.CGLOBALISICDES) as ""Global ISIC Desc"""
                strStr = strStr & " from tblccmclisicmast@cmldlink "

                With frmSrch
                    pHelpon = ""
                    .Text = "ISIC Details"
                    .StartPosition = FormStartPosition.CenterParent

                    ' Each searchable field is a caption and the SQL expression to filter on,
                    ' joined by §, with fields separated by ¥.
                    .SearchFiledsList = "Local ISIC Code§tblccmclisicmast.CLOCALISICCODE¥Local ISIC Desc§Trim(tblccmclisicmast.CLOCALISICDESC)¥Global ISIC Code§Trim(tblccmclisicmast.CGLOBALISICCODE)¥Global ISIC Desc§Trim(tblccmclisicmast.CGLOBALISICDES)"

                    .SearchSQL = strStr

                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblccmclisicmast.CLOCALISICCODE "
                    .ShowDialog()
                    If .ResultList.Trim() = "" Then
                        Exit Sub
                    End If

                    ' The returned row is split on ¥, and its first piece is the local code, the
                    ' first column of the search query.
                    strarry = Split(frmSrch.pcSearchRetString, "¥")

                    DisplayRecords(strarry(0).ToString())

                    DNFillDisplay.Position = frmSrch.pnNetPosition
                    grVwISICMaster.FocusedRowHandle = frmSrch.pnNetPosition
                End With
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Data does not Exists", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the target row from the navigator button type and loads it from moDataTable.
    ''' Targets outside the list are ignored. For example, with 5 rows at position 4, Next gives 5,
    ''' so nothing is loaded or audited.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lpos As Integer
            lpos = DNFillDisplay.Position

            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    lpos = 0
                Case "Last"
                    lpos = moDataTable.Rows.Count - 1
                Case "Next"
                    lpos = lpos + 1
                Case "Prev"
                    lpos = lpos - 1
            End Select

            ' The bounds check covers both ends: Prev from 0 gives -1, and Last on an empty table
            ' also gives -1.
            If lpos >= 0 And lpos <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lpos).Item(0).ToString())

                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuISICmaster)

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the current moDataTable view and makes it read-only. It must follow each
    ''' FillDNFillDisplay that should be reflected in the grid.
    ''' </summary>
    Private Sub FillGrid()
        grConISICMaster.DataSource = moDataTable.DefaultView
        grVwISICMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Clicking a grid row loads that record and moves the navigator to it, except during an add or
    ''' edit, where the typed values must not be overwritten.
    ''' </summary>
    Private Sub grConISICMaster_Click(sender As Object, e As EventArgs) Handles grConISICMaster.Click
        Dim lncurrow As Integer

        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        lncurrow = grVwISICMaster.GetFocusedDataSourceRowIndex
        If lncurrow >= 0 Then
            DNFillDisplay.Position = grVwISICMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(lncurrow).Item(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Keeps the text boxes and navigator in step with the focused grid row, using the same add and
    ''' edit guard as the click handler.
    ''' </summary>
    Private Sub grVwISICMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwISICMaster.FocusedRowChanged
        Dim lncurrow As Integer
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        lncurrow = grVwISICMaster.GetFocusedDataSourceRowIndex
        If lncurrow >= 0 Then
            DNFillDisplay.Position = lncurrow
            DisplayRecords(moDataTable.Rows(lncurrow).Item(0).ToString())
        End If

    End Sub

    ''' <summary>
    ''' During an add or edit, Escape raises Refresh. Otherwise P and N press the navigator's Prev
    ''' and Next buttons, which run its ButtonClick handler.
    ''' </summary>
    Private Sub frmISICmaster_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent frmRefresh()
                End If

            Else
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
    ''' Loads the focused row on each key press in the grid, outside add and edit.
    ''' </summary>
    Private Sub grConISICMaster_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grConISICMaster.KeyDown
        Try
            Dim lnCurrrow As Integer
            If mCucat = "I" Or mCucat = "U" Then Exit Sub

            ' A negative index means no data row is focused, and it would not be a valid
            ' moDataTable row.
            lnCurrrow = grVwISICMaster.GetFocusedDataSourceRowIndex : If lnCurrrow < 0 Then Exit Sub
            DisplayRecords(moDataTable.Rows(lnCurrrow).Item(0).ToString())
            DNFillDisplay.Position = lnCurrrow
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
