' Maintains the rows of tblcipscorebranch, each keyed by an age criterion and a branch code, with
' eight Y/N score flags and a destination branch code. Load reads every row into moDataTable,
' binds it to the DNFillDisplay navigator and the grid, and shows the first row in the edit
' controls. Toolbar clicks are routed by item name to private events whose handlers add, edit,
' delete, save, browse, export or exit. The shared mode flag mCucat ("I" insert, "U" update, "D"
' delete, "R", "X" or "" otherwise) makes grid, navigator and key handlers leave the fields alone
' while a record is being entered or edited. Save and delete both send the same parameter list to
' zensatro.sp_cipscorebranch and check whether the reply starts with "99". Option Compare Text
' makes every string comparison here case-insensitive, so item names and "Y" flags match in any
' case.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class frmcipscorebranchmaster
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds every row from the last full reload. Its row indexes are the positions used by the
    ''' navigator and the grid, so Item(0) and Item(1) of a row are always the age criterion and
    ''' branch code passed to DisplayRecords.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Set only by the exit handler; until then FormClosing cancels every close request.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean
    Dim lcSql As String = String.Empty
    Dim lcResult As String = String.Empty
    Dim lcReturnMsg As String = String.Empty
    Dim loArrayList As New ArrayList
    ''' <summary>
    ''' Current mode: "I" and "U" mark an edit in progress and block row changes from the grid,
    ''' navigator and P/N keys.
    ''' </summary>
    Dim mCucat As String
    Private Event frmRefresh()
    Private Event frmSearch()
    Public Sub New()

        ' The wait form is shown before the controls are built and is hidden at the end of Load,
        ' once the data and the first record are in place.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Cancels any close that does not come through the exit handler, which sets IsExiting first
    ''' and then calls Close.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Escape refreshes only when no insert or update is in progress; during an edit the KeyDown
    ''' handler deals with Escape instead.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = (ChrW(Keys.Escape)) And mCucat <> "I" And mCucat <> "U" Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub frmcipscorebranchmaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The close button is disabled as well, so the toolbar Exit item is the normal way out.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try


            Dim ArMenuList As New ArrayList

            ' The click handler compares item names with "Add", "Edit", "Delete", "Save", "Excel",
            ' "Browse" and "Exit", so these entries must produce items with those names.
            With ArMenuList
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Browse$5")
                .Add("E&xit$6")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, ArMenuList)
            FillDNFillDisplay()
            ' A record is shown only when the table has rows; with an empty table the controls
            ' stay blank and the grid is left unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString, moDataTable.Rows(0).Item(1).ToString)
                FillGrid()
            End If
            ' The form opens read-only, and only Save is disabled because nothing has been edited
            ' yet.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each itm In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Reloads all rows, ordered by age criterion, into a new table and binds the navigator to it.
    ''' The grid still points at the previous table's view until FillGrid is called, so callers call
    ''' FillGrid afterwards. Columns are selected with the two key fields first, which the rest of
    ''' the form relies on through Item(0) and Item(1).
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim RetStr As String = ""
            Dim lcQry As String = " "
            lcQry += " Select Trim(tblcipscorebranch.cagecriteria) as CAGECRITERIA ,Trim(tblcipscorebranch.CBRANCHCODE) as CBRANCHCODE ,"
            lcQry += "  Trim(tblcipscorebranch.CSCOREBLANK) as CSCOREBLANK, Trim(tblcipscorebranch.CSCORE0) as CSCORE0 ,"
            lcQry += "  Trim(tblcipscorebranch.CSCORE1) as CSCORE1, Trim(tblcipscorebranch.CSCORE2) as CSCORE2 ,"
            lcQry += "  Trim(tblcipscorebranch.CSCORE3) as CSCORE3, Trim(tblcipscorebranch.CSCORE4) as CSCORE4 ,"
            lcQry += "  Trim(tblcipscorebranch.CSCORE5) as CSCORE5, Trim(tblcipscorebranch.CSCORE6) as CSCORE6 ,"
            lcQry += "  Trim(tblcipscorebranch.CDESTBRANCHCODE) as CDESTBRANCHCODE "
            lcQry += " from tblcipscorebranch "
            lcQry += " Order by tblcipscorebranch.cagecriteria"
            moDataTable = ModDataCall.LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), RetStr)

            DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the single row that matches both keys and copies it into the edit controls. Both
    ''' values are trimmed and their quotes doubled, so a criterion of A'B is matched as 'A''B'.
    ''' Comparing a String with Nothing also treats an empty string as Nothing, so an empty
    ''' criterion returns before any query runs. When no row matches, the controls keep whatever
    ''' they showed before.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lagecriteria As String, ByVal lbranchcode As String)
        Try

            Dim dt As System.Data.DataTable
            Dim RetStr As String = ""
            Dim lcQry As String = ""
            If lagecriteria = Nothing Then
                Exit Sub
            End If
            lcQry = " "
            lcQry += " Select Trim(tblcipscorebranch.cagecriteria) as CAGECRITERIA ,Trim(tblcipscorebranch.CBRANCHCODE) as CBRANCHCODE ,"
            lcQry += "  Trim(tblcipscorebranch.CSCOREBLANK) as CSCOREBLANK, Trim(tblcipscorebranch.CSCORE0) as CSCORE0 ,"
            lcQry += "  Trim(tblcipscorebranch.CSCORE1) as CSCORE1, Trim(tblcipscorebranch.CSCORE2) as CSCORE2 ,"
            lcQry += "  Trim(tblcipscorebranch.CSCORE3) as CSCORE3, Trim(tblcipscorebranch.CSCORE4) as CSCORE4 ,"
            lcQry += "  Trim(tblcipscorebranch.CSCORE5) as CSCORE5, Trim(tblcipscorebranch.CSCORE6) as CSCORE6 ,"
            lcQry += "  Trim(tblcipscorebranch.CDESTBRANCHCODE) as CDESTBRANCHCODE "
            lcQry += " from tblcipscorebranch "
            lcQry += " Where Trim(tblcipscorebranch.cagecriteria) =  '" & lagecriteria.Trim.Replace("'", "''") & "' "
            lcQry += " and Trim(tblcipscorebranch.CBRANCHCODE) =  '" & lbranchcode.Trim.Replace("'", "''") & "' "
            dt = ModDataCall.LD_DataTable(lcQry, gcUserId, gcUserPass, gcDataString(0), RetStr)
            ' A message is shown whenever the returned status does not begin with "99"; the text
            ' after the two-character prefix is displayed.
            If RetStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(RetStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            If dt.Rows.Count > 0 Then
                Me.leage.EditValue = Trim(dt.Rows(0).Item("CAGECRITERIA").ToString)
                Me.lebranchtype.EditValue = Trim(dt.Rows(0).Item("CBRANCHCODE").ToString)
                ' Only a stored "Y" (in either case, under Option Compare Text) checks a box; any
                ' other value, including an empty one, leaves it unchecked.
                If dt.Rows(0).Item("CSCOREBLANK").ToString = "Y" Then
                    Me.chkscoreblank.CheckState = CheckState.Checked
                Else
                    Me.chkscoreblank.CheckState = CheckState.Unchecked
                End If
                If dt.Rows(0).Item("CSCORE0").ToString = "Y" Then
                    Me.chkscore0.CheckState = CheckState.Checked
                Else
                    Me.chkscore0.CheckState = CheckState.Unchecked
                End If

                If dt.Rows(0).Item("CSCORE1").ToString = "Y" Then
                    Me.chkscore1.CheckState = CheckState.Checked
                Else
                    Me.chkscore1.CheckState = CheckState.Unchecked
                End If

                If dt.Rows(0).Item("CSCORE2").ToString = "Y" Then
                    Me.chkscore2.CheckState = CheckState.Checked
                Else
                    Me.chkscore2.CheckState = CheckState.Unchecked
                End If
                If dt.Rows(0).Item("CSCORE3").ToString = "Y" Then
                    Me.chkscore3.CheckState = CheckState.Checked
                Else
                    Me.chkscore3.CheckState = CheckState.Unchecked
                End If
                If dt.Rows(0).Item("CSCORE4").ToString = "Y" Then
                    Me.chkscore4.CheckState = CheckState.Checked
                Else
                    Me.chkscore4.CheckState = CheckState.Unchecked
                End If
                If dt.Rows(0).Item("CSCORE5").ToString = "Y" Then
                    Me.chkscore5.CheckState = CheckState.Checked
                Else
                    Me.chkscore5.CheckState = CheckState.Unchecked
                End If
                If dt.Rows(0).Item("CSCORE6").ToString = "Y" Then
                    Me.chkscore6.CheckState = CheckState.Checked
                Else
                    Me.chkscore6.CheckState = CheckState.Unchecked
                End If
                Me.leDestBranchType.EditValue = Trim(dt.Rows(0).Item("CDESTBRANCHCODE").ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Names that match none of the branches are ignored, and any exception raised by a handler
    ''' reaches the Catch here.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try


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
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
    Private Event frmAdd()
    ''' <summary>
    ''' Starts a new record: after the role check it clears the controls, sets mode "I", enables
    ''' editing and puts the toolbar into its "New" state. Refresh and Exit are then disabled, so
    ''' the user must save or press Escape. The eight flags are unchecked explicitly after the
    ''' clear, so a new record starts with every score flag at "N".
    ''' </summary>
    Private Sub frmcipscorebranchmaster_frmAdd() Handles Me.frmAdd
        Dim lcResult As String = ""
        Dim lcuserid As String = "CIPSCOREBRANCHADD"
        Dim lcmodule As String = "CIP Score Branch Master"
        Try
            ' When Checkrole returns False, the handler exits without changing the mode or the
            ' controls.
            If Checkrole(lcuserid, lcmodule) = False Then
                Exit Sub
            End If
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            For Each itm In brMainMenu.Items
                If itm.name = "Refresh" Or itm.name = "Exit" Then
                    itm.enabled = False
                End If
            Next
            Me.chkscoreblank.CheckState = CheckState.Unchecked
            Me.chkscore0.CheckState = CheckState.Unchecked
            Me.chkscore1.CheckState = CheckState.Unchecked
            Me.chkscore2.CheckState = CheckState.Unchecked
            Me.chkscore3.CheckState = CheckState.Unchecked
            Me.chkscore4.CheckState = CheckState.Unchecked
            Me.chkscore5.CheckState = CheckState.Unchecked
            Me.chkscore6.CheckState = CheckState.Unchecked
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Event frmBrowse()
    ''' <summary>
    ''' Opens the shared browse dialog over all rows of the table, asking for the listed columns.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_frmBrowse() Handles Me.frmBrowse
        Dim lcquery As String

        lcquery = "SELECT CAGECRITERIA,CBRANCHCODE,CSCOREBLANK,CSCORE0,CSCORE1,CSCORE2,CSCORE3,CSCORE4,CSCORE5,CSCORE6,CDESTBRANCHCODE FROM TBLCIPSCOREBRANCH "

        Dim loBrowse As New FrmCommonBrowse
        Dim loBrwEnt = loBrowse

        With loBrwEnt
            .pcBrowFormCap = "Browse : " & Me.Text       'browse form Caption  

            .pcColWidth = "100,100,200,200"

            .pcBrowQuery = lcquery

            .pcBrowseInputString = "CAGECRITERIA,CBRANCHCODE,CDESTBRANCHCODE,CSCOREBLANK,CSCORE0,CSCORE1,CSCORE2,CSCORE3,CSCORE4,CSCORE5,CSCORE6"
            .mbmultivalue = True

            loBrowse.ShowDialog(Me)

            ' A return string of Nothing means the dialog closed without a selection, and the
            ' handler stops there.
            If Not .pcBrowRetString Is Nothing Then
            Else
                Exit Sub
            End If
            loBrwEnt = Nothing
        End With '.pcBrowRetString holds the value of the selected record as a comma seperated string

        Dim lcpcBrowRetStringInArray() As String

        ' The selected values are split on commas, so a value that itself holds a comma would be
        ' split into two pieces.
        lcpcBrowRetStringInArray = Split(loBrowse.pcBrowRetString, ",")

    End Sub
    Private Event frmEdit()
    ''' <summary>
    ''' Switches to mode "U" when at least one row is loaded. The navigator is disabled, and the
    ''' grid handlers ignore row changes in this mode, so the record on screen cannot change during
    ''' the edit.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_frmEdit() Handles Me.frmEdit
        Dim lcuserid As String = "CIPSCOREBRANCHEDIT"
        Dim lcmodule As String = "CIP Score Branch Master"
        If Checkrole(lcuserid, lcmodule) = False Then
            Exit Sub
        End If

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each itm In brMainMenu.Items
                If itm.name = "Refresh" Or itm.name = "Exit" Then
                    itm.enabled = False
                End If
            Next
            DNFillDisplay.Enabled = False
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
    Private Event frmDelete()
    ''' <summary>
    ''' Deletes the record shown in the controls after the role check, a row-count check and a
    ''' Yes/No confirmation. It sends the same thirteen parameters as save, with action "D", so
    ''' every control must hold a value; a lookup with no EditValue raises on ToString. After a
    ''' reply that does not start with "99", the table is reloaded and the form returns to
    ''' read-only, showing the first remaining row or an empty grid.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_frmDelete() Handles Me.frmDelete

        Dim lcResult As String = ""
        Dim lcuserid As String = "CIPSCOREBRANCHDEL"
        Dim lcmodule As String = "CIP Score Branch Master"
        Dim lcErrorCode As String
        Dim lcreturnArr As String()

        If Checkrole(lcuserid, lcmodule) = False Then
            Exit Sub
        End If
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True
            Dim lcParam As New ArrayList
            With lcParam
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mCucat)
                .Add("icagecriteria¥I¥C¥" & Me.leage.EditValue.ToString.Trim)
                .Add("icbranchcode¥I¥C¥" & Me.lebranchtype.EditValue.ToString.Trim)
                ' Each checkbox is sent as "Y" when checked and "N" otherwise.
                .Add("icscoreblank¥I¥C¥" & IIf(Me.chkscoreblank.Checked = True, "Y", "N"))
                .Add("icscore0¥I¥C¥" & IIf(Me.chkscore0.Checked = True, "Y", "N"))
                .Add("icscore1¥I¥C¥" & IIf(Me.chkscore1.Checked = True, "Y", "N"))
                .Add("icscore2¥I¥C¥" & IIf(Me.chkscore2.Checked = True, "Y", "N"))
                .Add("icscore3¥I¥C¥" & IIf(Me.chkscore3.Checked = True, "Y", "N"))
                .Add("icscore4¥I¥C¥" & IIf(Me.chkscore4.Checked = True, "Y", "N"))
                .Add("icscore5¥I¥C¥" & IIf(Me.chkscore5.Checked = True, "Y", "N"))
                .Add("icscore6¥I¥C¥" & IIf(Me.chkscore6.Checked = True, "Y", "N"))
                .Add("icDestBranchCode¥I¥C¥" & Me.leDestBranchType.EditValue.ToString.Trim)
            End With

            WaitForm.Instance("Loading...", Nothing) = False
            lcReturnMsg = moLdconn.LD_ExecProcedure("zensatro.sp_cipscorebranch", lcParam, gcUserId, gcUserPass, gcDataString(0), 1, lcErrorCode)
            ' The reply may hold several "~"-separated parts. A reply beginning with "99" shows
            ' the first part without its two-character prefix, and the form keeps its current
            ' state.
            lcreturnArr = Split(lcReturnMsg, "~")
            If lcReturnMsg.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcreturnArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Else
                FillDNFillDisplay()
                If mCucat = "D" Then
                    XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                ' When the last row has been deleted, the grid is unbound because moDataTable now
                ' has no rows to show.
                If Not moDataTable.Rows.Count = 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString, moDataTable.Rows(0).Item(1).ToString)
                    FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    GrConMain.DataSource = Nothing
                End If
            End If

        End If
    End Sub
    Private Event frmExcel()
    Private Sub frmcipscorebranchmaster_frmExcel() Handles Me.frmExcel
        ' Exports the rows currently shown in the grid view to a spreadsheet.
        FrmSpreadSheet.ShowDocument(GrVwMain, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Event frmExit()
    Private Sub frmcipscorebranchmaster_frmExit() Handles Me.frmExit
        ' On Yes it sets IsExiting, so the FormClosing handler lets Close go through. It then
        ' re-enables the listed menu items on frmMenu, including this form's own entry, and
        ' records the exit for that entry.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsExiting = True


            With My.Forms.frmMenu

                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuCIPScoreBranchMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, My.Forms.frmMenu.mnuCIPScoreBranchMaster)
            End With

            Me.Close()

        Else
            Exit Sub
        End If
    End Sub
    Private Event frmSave()
    ''' <summary>
    ''' Saves the record shown in the controls, using mCucat ("I" or "U") as the action code for the
    ''' procedure.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_frmSave() Handles Me.frmSave
        Dim lcErrorCode As String
        Dim lcreturnArr As String()

        ' The DialogResult is stored as its number in a String: Yes gives "6", which equals vbYes
        ' (6); Cancel gives "2" and No gives "7", matching vbCancel and vbNo.
        Dim lcResult As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcResult = vbYes Then

            WaitForm.Instance("Saving...", Me) = True
            Dim lcParam As New ArrayList
            With lcParam
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mCucat)
                .Add("icagecriteria¥I¥C¥" & Me.leage.EditValue.ToString.Trim)
                .Add("icbranchcode¥I¥C¥" & Me.lebranchtype.EditValue.ToString.Trim)
                .Add("icscoreblank¥I¥C¥" & IIf(Me.chkscoreblank.Checked = True, "Y", "N"))
                .Add("icscore0¥I¥C¥" & IIf(Me.chkscore0.Checked = True, "Y", "N"))
                .Add("icscore1¥I¥C¥" & IIf(Me.chkscore1.Checked = True, "Y", "N"))
                .Add("icscore2¥I¥C¥" & IIf(Me.chkscore2.Checked = True, "Y", "N"))
                .Add("icscore3¥I¥C¥" & IIf(Me.chkscore3.Checked = True, "Y", "N"))
                .Add("icscore4¥I¥C¥" & IIf(Me.chkscore4.Checked = True, "Y", "N"))
                .Add("icscore5¥I¥C¥" & IIf(Me.chkscore5.Checked = True, "Y", "N"))
                .Add("icscore6¥I¥C¥" & IIf(Me.chkscore6.Checked = True, "Y", "N"))
                .Add("icDestBranchCode¥I¥C¥" & Me.leDestBranchType.EditValue.ToString.Trim)
            End With

            WaitForm.Instance("Loading...", Nothing) = False
            lcReturnMsg = moLdconn.LD_ExecProcedure("zensatro.sp_cipscorebranch", lcParam, gcUserId, gcUserPass, gcDataString(0), 1, lcErrorCode)
            lcreturnArr = Split(lcReturnMsg, "~")
            ' A reply beginning with "99" leaves the form in edit mode so the user can correct the
            ' values and save again. Any other reply is shown without its prefix, and the mode is
            ' cleared.
            If lcReturnMsg.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcreturnArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(lcReturnMsg.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                mCucat = ""
                ' The table is reloaded and the grid rebound so both show the saved row. The
                ' record in the controls stays as entered.
                FillDNFillDisplay()
                FillGrid()
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                Me.DNFillDisplay.Enabled = True
            End If
        ElseIf lcResult = vbCancel Then
            moLdcommFunc.LD_EnableChange(Me, True)
        ElseIf lcResult = vbNo Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each itm In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Dim lnPos As Integer

                ' The grid's focused index is read before FillGrid rebinds it, so the form returns
                ' to the row that was focused. An index of -1, meaning no focused row, falls back
                ' to the first row.
                lnPos = GrVwMain.GetFocusedDataSourceRowIndex
                If lnPos >= 0 Then
                    Me.DNFillDisplay.Position = GrVwMain.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString, moDataTable.Rows(lnPos).Item(1).ToString)
                Else
                    Me.DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString, moDataTable.Rows(0).Item(1).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Works out the target row itself from the button type and the current navigator position. For
    ''' example, with 5 rows, Last gives 4, and Prev at position 0 gives -1, which the range check
    ''' drops without redisplaying or auditing. Other button types keep the current position and
    ''' redisplay that row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim tmPos As Integer
            tmPos = Me.DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    tmPos = 0
                Case "Last"
                    tmPos = moDataTable.Rows.Count - 1
                Case "Next"
                    tmPos = tmPos + 1
                Case "Prev"
                    tmPos = tmPos - 1
            End Select
            If tmPos >= 0 And tmPos <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(tmPos).Item(0).ToString, moDataTable.Rows(tmPos).Item(1).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Forms.frmMenu.mnuCIPScoreBranchMaster)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator, so grid data-source indexes and
    ''' navigator positions refer to the same moDataTable rows.
    ''' </summary>
    Private Sub FillGrid()
        GrConMain.DataSource = moDataTable.DefaultView
        GrVwMain.OptionsBehavior.Editable = False
    End Sub
    ''' <summary>
    ''' The focused data-source index is a row of the unsorted DefaultView, and therefore a row
    ''' index of moDataTable. It is ignored during insert or update so the user's entry is not
    ''' overwritten.
    ''' </summary>
    Private Sub GrConMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrConMain.Click
        Dim lnPos As Integer
        lnPos = GrVwMain.GetFocusedDataSourceRowIndex
        If lnPos >= 0 And mCucat <> "I" And mCucat <> "U" Then
            Me.DNFillDisplay.Position = GrVwMain.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString, moDataTable.Rows(lnPos).Item(1).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the navigator and the edit controls in step with the grid when the focus moves by any
    ''' means, except during insert or update.
    ''' </summary>
    Private Sub GrVwMain_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwMain.FocusedRowChanged
        Dim lnPos As Integer
        lnPos = GrVwMain.GetFocusedDataSourceRowIndex
        If lnPos >= 0 And mCucat <> "I" And mCucat <> "U" Then
            Me.DNFillDisplay.Position = lnPos
            DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString, moDataTable.Rows(lnPos).Item(1).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Arrow and other keys in the grid redisplay the focused row unless an insert or update is in
    ''' progress or no row is focused.
    ''' </summary>
    Private Sub GrConMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrConMain.KeyDown
        Try


            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            Dim lnPos As Integer
            lnPos = GrVwMain.GetFocusedDataSourceRowIndex
            If lnPos < 0 Then
                Exit Sub
            End If
            Call DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString, moDataTable.Rows(lnPos).Item(1).ToString)
            Me.DNFillDisplay.Position = lnPos
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Fills the age lookup the first time its handle is created; the DataSource check stops a
    ''' recreated handle from querying again. Its two rows come from Oracle's dual: 'Age &lt; 65'
    ''' with flag N and 'Age &gt;= 65' with flag Y. The criterion text is displayed, the flag is the
    ''' value, and the flag column is hidden. With the text editor hidden, a value can only be
    ''' chosen from the list; typing autocompletes without opening the popup, and Space closes it.
    ''' </summary>
    Private Sub leage_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leage.HandleCreated

        Dim retstr As String = ""
        Dim Ousercode As String = ""

        Try


            If sender.Properties.DataSource Is Nothing Then
                Ousercode += " Select 'Age < 65' as CAGECRITERIA , 'N' as CSINIORCITIZENFLAG from dual "
                Ousercode += " union all select 'Age >= 65' as CAGECRITERIA , 'Y' as CSINIORCITIZENFLAG  from dual"
                sender.Properties.DataSource = ModDataCall.LD_DataTable(Ousercode, gcUserId, gcUserPass, gcDataString(0), retstr).DefaultView
                sender.Properties.ShowPopupShadow = False
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                sender.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CAGECRITERIA", 20, "Age"))
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSINIORCITIZENFLAG", 10, "A/c Code"))
                sender.Properties.DisplayMember = "CAGECRITERIA"
                sender.Properties.ValueMember = "CSINIORCITIZENFLAG"
                sender.Properties.Columns("CSINIORCITIZENFLAG").Visible = False
                sender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the branch and destination-branch lookups, so each one gets its own table on first
    ''' handle creation. Branches are read from ldbo.branchho over the cmldlink database link, and
    ''' the branch code is both the displayed text and the value.
    ''' </summary>
    Private Sub lebranchtype_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchtype.HandleCreated, leDestBranchType.HandleCreated

        Dim retstr As String = ""
        Dim Ousercode As String = ""

        Try


            If sender.Properties.DataSource Is Nothing Then
                Ousercode = "select BRANCHCODE , BRANCHNAME from ldbo.branchho@cmldlink "
                sender.Properties.DataSource = ModDataCall.LD_DataTable(Ousercode, gcUserId, gcUserPass, gcDataString(0), retstr).DefaultView
                sender.Properties.ShowPopupShadow = False
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                sender.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHCODE", 20, "Branch Code"))
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHNAME", 20, "Branch name"))
                sender.Properties.DisplayMember = "BRANCHCODE"
                sender.Properties.ValueMember = "BRANCHCODE"
                sender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' During an insert or update, every key returns early, so P and N cannot move the record.
    ''' Escape asks whether to clear the form; Yes discards the entry, sets mode "R" and unlocks the
    ''' navigator. Because KeyDown runs before KeyPress, the same Escape then reaches the KeyPress
    ''' handler with mode "R" and also raises frmRefresh.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = vbKeyEscape Then

                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                        If e.KeyCode = vbKeyEscape Then

                            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                            moLdcommFunc.LD_ClearControls(Me)
                            moLdcommFunc.LD_EnableChange(Me, False)
                            mCucat = "R"
                            DNFillDisplay.Enabled = True

                        End If
                    Else
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If

            ' Outside editing, P and N click the navigator's Prev and Next buttons, which run
            ' through DNFillDisplay_ButtonClick and its range check.
            If e.KeyCode = vbKeyP Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = vbKeyN Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub
End Class
