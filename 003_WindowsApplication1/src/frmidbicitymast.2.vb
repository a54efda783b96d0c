' Maintains city master records, each joined to its region. FillDNFillDisplay loads every city
' into moDataTable, which drives the grid, the data navigator and the first record shown in the
' edit boxes; DisplayRecords re-reads a single city by code to fill those boxes. Toolbar clicks
' and keys raise private events handled in this class, and mCucat records the current mode ("I"
' after Add, "U" after Edit, "D" during Delete, "R" after Refresh, "X" after Save or Cancel),
' which the leave validators, the grid click and the key navigation all check. Add, Edit and
' Delete all write through one stored procedure that takes the mode as its action code, and Option
' Compare Text makes every string "=" test here case-insensitive.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Linq

Public Class frmidbicitymast
    Dim moLDToolBar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Rows are ordered by cCityCode, and a row index is used as the navigator position and the
    ''' grid data-source index, so every Rows(i)(0) read expects column 0 to be the city code.
    ''' </summary>
    Dim moDataTable As DataTable = New DataTable
    Dim moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Mode flag that the leave handlers, the grid click and the key navigation test; it is also
    ''' passed as the action code to the stored procedure.
    ''' </summary>
    Dim mCucat As String

    ''' <summary>
    ''' Raised by BarManager_ItemClick and the Escape key, and handled in this same class, so the
    ''' toolbar and the keyboard share one handler for each action.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmPrint()
    Private Event frmExcel()
    Private Event frmExit()
    ' to identify form is in closing mode or not
    Dim IsExiting As Boolean

    Public Sub New()
        ' The wait form is shown before the controls are built, and Load turns it off once the
        ' data and toolbar are in place.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

    End Sub

    Private Sub frmNORBENOCityMast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close request is cancelled until frmExit sets IsExiting after the user confirms, so
        ' Exit is the only way this form closes.
        If (Not IsExiting) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview lets Escape from any control reach this handler. The refresh sets mCucat to "R"
    ''' only after confirmation.
    ''' </summary>
    Private Sub frmNORBENOCityMast_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmNORBENOCityMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window close box is disabled as well, which leaves the Exit command as the only way
        ' out.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Space closes the region lookup's drop-down, so the user can pick a region from the
        ' keyboard.
        leNORBENORegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim Lcarraydata As New ArrayList
            With Lcarraydata
                ' Entries are caption, "$" and an image index. The numbers follow the key order in
                ' imgNORBENOCityMaster, 0 ADD.png through 7 NEW EXIT 24-1.png. "&" marks the
                ' access-key letter.
                .Add("&Add" & Chr(36) & "0")
                .Add("&Edit" & Chr(36) & "1")
                .Add("&Delete" & Chr(36) & "2")
                .Add("&Save" & Chr(36) & "3")
                .Add("&Find" & Chr(36) & "4")
                .Add("&Browse" & Chr(36) & "5")
                .Add("Ex&cel" & Chr(36) & "6")
                .Add("E&xit" & Chr(36) & "7")
            End With
            ' Bar items are later matched by Name ("Save", "Refresh", "Exit" and so on), both in
            ' the click dispatcher and in the enable loops.
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, Lcarraydata)
            ' The list must be loaded before the row count is checked; with no cities, no record
            ' is shown and the grid stays unbound.
            FillDNFillDisplay()
            FillComboBox()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
            End If
            ' Controls stay read-only until Add or Edit, and every item except Save is enabled, so
            ' nothing can be saved until one of those runs.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each BarItm In brMainMenu.Items
                If BarItm.name = "Save" Then
                    BarItm.enabled = False
                Else
                    BarItm.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads moDataTable with every city joined to its region by region code, so a city whose
    ''' region code has no match in tblNORBENORegion is left out. The error string is treated as
    ''' success when its first two characters are "99"; otherwise the text after them is shown. The
    ''' navigator is rebound only when rows come back, so on an empty result it keeps its previous
    ''' source.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcErrStr As String
        Dim lcQuery As String
        Try
            lcErrStr = ""
            lcQuery = ""
            lcQuery = lcQuery & " Select tblNORBENOCity.cCityCode as cCityCode,tblNORBENOCity.cCityname as cCityName, "
            lcQuery = lcQuery & " tblNORBENOCity.cRegioncode as cRegioncode,tblNORBENORegion.cRegionname as cRegionName "
            lcQuery = lcQuery & " from tblNORBENOCity tblNORBENOCity, tblNORBENORegion tblNORBENORegion "
            lcQuery = lcQuery & " Where tblNORBENOCity.cRegioncode=tblNORBENORegion.cRegioncode Order by tblNORBENOCity.cCityCode "
            moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then
                Me.DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one city and fills the code, name, region code and region name boxes; the four columns
    ''' are the same as in FillDNFillDisplay.
    ''' </summary>
    Private Sub DisplayRecords(Lcstr As String)
        Dim Lcquery As String
        Dim Lcerrstr As String
        Dim rsTemp As DataTable
        Try
            Lcquery = ""
            ' In VB an empty string equals Nothing, so both "" and Nothing leave the boxes
            ' untouched.
            If Lcstr = Nothing Then Exit Sub
            Lcerrstr = ""
            Lcquery = ""
            Lcquery = Lcquery & " Select tblNORBENOCity.cCityCode as cCityCode,tblNORBENOCity.cCityname as cCityName, "
            Lcquery = Lcquery & " tblNORBENOCity.cRegioncode as cRegioncode,tblNORBENORegion.cRegionname as cRegionName "
            Lcquery = Lcquery & " from tblNORBENOCity tblNORBENOCity, tblNORBENORegion tblNORBENORegion Where tblNORBENOCity.cRegioncode=tblNORBENORegion.cRegioncode "
            ' Both sides are trimmed, so the argument "C01 " still finds a stored "C01". Single
            ' quotes are doubled, so O'X is sent as 'O''X'.
            Lcquery = Lcquery & " and Trim(tblNORBENOCity.cCityCode) = '" & Lcstr.Trim.Replace("'", "''") & "'"
            rsTemp = LD_DataTable(Lcquery, gcUserId, gcUserPass, gcDataString(0), Lcerrstr)
            If Lcerrstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Lcerrstr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' When no row matches, the boxes keep whatever they showed before.
            If rsTemp.Rows.Count = 0 Then Exit Sub

            ctxtNORBENOCityCode.Text = Trim(rsTemp(0)("cCityCode").ToString())
            ctxtNORBENOCityName.Text = Trim(rsTemp(0)("cCityName").ToString())
            ' DataTable column lookup falls back to a case-insensitive match, so "CREGIONCODE"
            ' finds the cRegioncode column.
            leNORBENORegionCode.Text = rsTemp(0)("CREGIONCODE").ToString()

            ctxtNORBENORegionName.Text = Trim(rsTemp(0)("cRegionName").ToString())
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        ' Item names are compared case-insensitively (Option Compare Text), and a name with no
        ' matching branch does nothing.
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmNORBENOCityMast_frmAdd() Handles Me.frmAdd
        ' Needs the role check to pass; otherwise the form is left exactly as it was.
        If Not Checkrole("BANKMASTERADD", "Bank Add") Then Exit Sub
        moLdcommFunc.LD_ClearControls(Me)

        ' Insert mode: ctxtNORBENOCityCode_Leave validates the new code only in this mode.
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        ' Refresh and Exit are disabled, so insert mode can be left only through Save's Yes or
        ' Cancel.
        For Each BarItm In brMainMenu.Items
            If BarItm.name = "Refresh" Or BarItm.name = "Exit" Then
                BarItm.enabled = False
            End If
        Next
        ' The navigator and the grid click are blocked while editing, so browsing cannot overwrite
        ' the unsaved boxes. The region name is filled from the lookup in
        ' leNORBENORegionCode_LostFocus, so it stays disabled.
        DNFillDisplay.Enabled = False
        ctxtNORBENORegionName.Enabled = False
        ctxtNORBENOCityName.Text = ""
        ctxtNORBENOCityCode.Focus()
    End Sub

    Private Sub frmNORBENOCityMast_frmBrowse() Handles Me.frmBrowse
        ' The browse dialog runs the same city/region join and returns the chosen city code and a
        ' position. Using disposes the dialog on every path, including the early Exit Sub.
        Using frmBrow As FrmCommonBrowse = New FrmCommonBrowse
        Dim enqcustom As String
        enqcustom = ""
        enqcustom = enqcustom & " Select tblNORBENOCity.cCityCode as ""City-Code"",tblNORBENOCity.cCityName as ""City Name"", "
        enqcustom = enqcustom & " tblNORBENOCity.cRegioncode as ""Region Code"", tblNORBENORegion.cRegionname as ""Region Name"" "
        enqcustom = enqcustom & " from tblNORBENOCity tblNORBENOCity, tblNORBENORegion tblNORBENORegion "
        enqcustom = enqcustom & " Where tblNORBENOCity.cRegioncode=tblNORBENORegion.cRegioncode "
        enqcustom = enqcustom & " Order by tblNORBENOCity.cCityCode "
        With frmBrow
            .pcBrowFormCap = "Browse : NORBENO-City Master Details"
            ' One width for each of the four selected columns, in order.
            .pcColWidth = "100,200,100,200"
            .pcBrowQuery = enqcustom
            .pcBrowseInputString = "cCityCode"
            .ShowDialog(Me)
            ' An empty return string means nothing was chosen, and the form is left unchanged.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            DisplayRecords(frmBrow.pcBrowRetString)
            ' The returned position is used as both the navigator position and the grid row
            ' handle. That works because the browse query and moDataTable are both ordered by
            ' cCityCode.
            DNFillDisplay.Position = .pnNetPosition
            grVwNORBENOCityMaster.FocusedRowHandle = .pnNetPosition
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the record currently shown in the boxes, using the same stored procedure as Save
    ''' with action "D". It needs the role check and at least one loaded city.
    ''' </summary>
    Private Sub frmNORBENOCityMast_frmDelete() Handles Me.frmDelete
        Dim pcarr() As String
        Dim pcstr As String
        If Not Checkrole("BANKMASTERDEL", "Bank Delete") Then Exit Sub
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance("Deleting...", Me) = True
            Dim lcarraydata As New ArrayList
            With lcarraydata
                ' Each entry is a parameter name, two single-letter fields and a value, joined by
                ' "¥"; "oresult" is passed with no value.
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("iccitycode¥I¥C¥" & ctxtNORBENOCityCode.Text.Trim)
                .Add("iccityname¥I¥C¥" & ctxtNORBENOCityName.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leNORBENORegionCode.Text.Trim)
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            pcstr = LD_ExecProcedure("ZENSATRO.SP_IDBICITYMAST", lcarraydata, gcUserId, gcUserPass, gcDataString(0), 1)
            ' The result is split on "~"; on failure the message is the first part without its
            ' two-character status code.
            pcarr = Split(pcstr, "~")
            If pcstr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(pcarr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                FillDNFillDisplay()
                FillGrid()
            End If
            ' mCucat is still "D" at this point, so the message appears after every successful
            ' delete.
            If mCucat = "D" Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' With no cities left the grid is unbound; otherwise the first city is shown and
            ' navigation is re-enabled.
            If moDataTable.Rows.Count = 0 Then
                grConNORBENOCityMaster.DataSource = Nothing
            Else
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
                DNFillDisplay.Enabled = True
            End If
        End If
    End Sub

    Private Sub frmNORBENOCityMast_frmEdit() Handles Me.frmEdit
        ' Edit needs the role check and at least one loaded city.
        If Not Checkrole("BANKMASTEREDIT", "Bank Edit") Then Exit Sub
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each BarItm In brMainMenu.Items
                If BarItm.name = "Refresh" Or BarItm.name = "Exit" Then
                    BarItm.enabled = False
                End If
            Next
            ' The code is locked because the procedure is given the code shown to identify which
            ' city to update.
            ctxtNORBENOCityCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtNORBENORegionName.Enabled = False
            ctxtNORBENOCityName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
    End Sub

    Private Sub frmNORBENOCityMast_frmExit() Handles Me.frmExit
        ' IsExiting also stops the leave validators from popping messages while the form closes.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            ' Re-enables these menu items on the parent menu form as this form closes.
            With frmMenu
                .mnucompparameter.enabled = True
                .mnCompany.enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoCity.Enabled = True
            End With
            Me.Close()
        End If
    End Sub
    Private Sub frmNORBENOCityMast_frmRefresh() Handles Me.frmRefresh
        ' After confirmation the form returns to browse state: controls cleared and locked, only
        ' Save disabled, and the first city shown.
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' With the mode no longer "I" or "U", the grid click and the P/N keys work again.
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each barItm12 In brMainMenu.Items
                If barItm12.name = "Save" Then
                    barItm12.enabled = False
                Else
                    barItm12.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a three-way prompt. Yes validates the boxes and sends the current mode ("I" or "U")
    ''' to the stored procedure; No goes back to editing; Cancel drops the changes and returns to
    ''' browse state.
    ''' </summary>
    Private Sub frmNORBENOCityMast_frmSave() Handles Me.frmSave
        Dim lcValidation As String
        Dim pcarr() As String
        Dim pcstr As String
        lcValidation = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcValidation = vbYes Then
            ' Rejects a code that has any character other than a letter or digit, so "C-01" fails
            ' at the "-". An empty code passes this check.
            If Code_NoJunk(ctxtNORBENOCityCode.Text) Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Comparing a String with Nothing treats Nothing as "", so this test keeps
            ' Substring(0, 1) away from an empty name.
            If ctxtNORBENOCityName.Text.Trim <> Nothing Then
                ' A name that starts with a digit, such as "1st Avenue", is refused.
                If IsNumeric(ctxtNORBENOCityName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtNORBENOCityName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtNORBENOCityName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True

            Dim lcarraydata As New ArrayList
            With lcarraydata
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("iccitycode¥I¥C¥" & ctxtNORBENOCityCode.Text.Trim)
                .Add("iccityname¥I¥C¥" & ctxtNORBENOCityName.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leNORBENORegionCode.Text.Trim)
            End With
            WaitForm.Instance("Loading...", Nothing) = False
            pcstr = LD_ExecProcedure("ZENSATRO.SP_IDBICITYMAST", lcarraydata, gcUserId, gcUserPass, gcDataString(0), 1)
            pcarr = Split(pcstr, "~")
            If pcstr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(pcarr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On success the text after the two-character code is shown, then the list is
                ' reloaded and the saved code is displayed again.
                XtraMessageBox.Show(pcstr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                FillDNFillDisplay()
                FillGrid()
                DisplayRecords(ctxtNORBENOCityCode.Text)
            End If
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Mode "X" re-enables the grid click and the key navigation.
            mCucat = "X"
            DNFillDisplay.Enabled = True
            ' Focus moves to the last grid row; if that changes the focus, FocusedRowChanged then
            ' shows that last row in the boxes, and the navigator is set to match.
            grVwNORBENOCityMaster.MoveLast()
            DNFillDisplay.Position = grVwNORBENOCityMaster.FocusedRowHandle
        ElseIf lcValidation = vbNo Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The code box is unlocked only when the mode is "I". The mode is kept so the next save
            ' still adds or edits.
            ctxtNORBENOCityCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcValidation = vbCancel Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each barItm1 In brMainMenu.Items
                If barItm1.name = "Save" Then
                    barItm1.enabled = False
                Else
                    barItm1.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' A negative index means no grid row is focused, so the first city is shown
                ' instead.
                Dim FocusRowHandle As Integer = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex()
                If FocusRowHandle >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(FocusRowHandle)(0).ToString())
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0)(0).ToString())
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a search dialog over the city table and then shows the city it returns. The first
    ''' "¥"-separated part of the returned string is taken as the city code.
    ''' </summary>
    Private Sub frmNORBENOCityMast_frmFind() Handles Me.frmFind
        Dim frmSrch As frmCommonSearch = New frmCommonSearch
        Dim enqcustom As String
        Dim pcarr() As String
        frmSrch.pcSearchFormCap = "Find : NORBENO-City Master Details "
        enqcustom = ""
        enqcustom = enqcustom & " Select tblNORBENOCity.cCityCode as ""City-Code"",tblNORBENOCity.cCityName as ""City Name"" "
        enqcustom = enqcustom & " from tblNORBENOCity tblNORBENOCity "
        pHelpon = ""
        With frmSrch
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = enqcustom
            .OrderBy = "Order by tblNORBENOCity.cCityCode"
            ' Each searchable field is written as "caption§column", and the fields are separated
            ' by "¥".
            .SearchFiledsList = "NORBENO-City Code§tblNORBENOCity.cCityCode¥NORBENO-City Name§tblNORBENOCity.cCityName"
            .ShowDialog(Me)
        End With
        ' An empty result gives one empty element from Split, so DisplayRecords leaves the boxes
        ' unchanged.
        pcarr = Split(frmSrch.pcSearchRetString, "¥")
        DisplayRecords(pcarr(0))
        ' A position of 0 is not trusted. The grid row is found by its CCITYCODE value instead,
        ' and focus is skipped when the lookup returns Int32.MinValue.
        If frmSrch.pnNetPosition = 0 Then
            Dim rowHandle As Integer
            rowHandle = GetRowHandleByColumnValue(grVwNORBENOCityMaster, "CCITYCODE", pcarr(0))
            If rowHandle <> Int32.MinValue Then
                grVwNORBENOCityMaster.FocusedRowHandle = rowHandle
            End If
        Else
            DNFillDisplay.Position = frmSrch.pnNetPosition
            grVwNORBENOCityMaster.FocusedRowHandle = frmSrch.pnNetPosition
        End If

    End Sub

    ''' <summary>
    ''' Works out the target index from the button type and ignores targets outside the table. With
    ''' 5 rows, Last gives 4, and Next at 4 gives 5, which is ignored, as is Prev at 0 (which gives
    ''' -1).
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim lcCurPos As Integer = DNFillDisplay.Position
            ' Any other button type leaves the index at the current position, so the current
            ' record is simply shown again.
            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    lcCurPos = 0
                Case "Last"
                    lcCurPos = moDataTable.Rows.Count - 1
                Case "Next"
                    lcCurPos = lcCurPos + 1
                Case "Prev"
                    lcCurPos = lcCurPos - 1

            End Select

            If lcCurPos >= 0 And lcCurPos <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lcCurPos)(0).ToString())
                grVwNORBENOCityMaster.FocusedRowHandle = lcCurPos
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtNORBENOCityCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtNORBENOCityCode.KeyDown, ctxtNORBENORegionName.KeyDown, ctxtNORBENOCityName.KeyDown
        Try
            ' F1 opens the help topic for whichever box has focus. The sender is matched by
            ' control name through late binding.
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case Is = "ctxtNORBENOCityCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2339")
                    Case Is = "ctxtNORBENOCityName" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2340")
                    Case Is = "ctxtNORBENORegionName" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2341")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtNORBENOCityCode_Leave(sender As Object, e As System.EventArgs) Handles ctxtNORBENOCityCode.Leave
        ' Runs only in insert mode and checks the new code for blank, junk characters and an
        ' existing duplicate. Each failure puts focus back in the code box, and the IsExiting
        ' check keeps these messages from appearing while the form closes.
        If IsExiting Then Exit Sub
        If mCucat = "I" Then
            If ctxtNORBENOCityCode.Text.Trim = "" Then
                XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtNORBENOCityCode.Focus()
                Exit Sub
            End If
            If Code_NoJunk(ctxtNORBENOCityCode.Text) Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtNORBENOCityCode.Focus()
                Exit Sub
            End If

            ' 0 means the code is taken; CityCodeExist has already shown its message in that case.
            If CityCodeExist(ctxtNORBENOCityCode.Text) = 0 Then
                Me.ctxtNORBENOCityCode.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 and shows an error when a city with exactly this code exists, and -1 when the code
    ''' is free. Unlike DisplayRecords, the stored code is not trimmed here.
    ''' </summary>
    Function CityCodeExist(ByVal cCityCode As String) As Integer
        Dim lcErrStr As String = ""

        Dim lcQuery As Object = ""
        lcQuery = lcQuery & " Select tblNORBENOCity.cCityCode as cCityCode from tblNORBENOCity tblNORBENOCity "
        lcQuery = lcQuery & " Where tblNORBENOCity.cCityCode = '" & cCityCode.Replace("'", "''") & "' "

        Dim rsTemp As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

        If rsTemp.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtNORBENOCityCode.Focus()
            Return 0
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Fills the region lookup with region codes and names from tblidbiregion.
    ''' leNORBENORegionCode_LostFocus reads the CREGIONNAME column back from it.
    ''' </summary>
    Private Sub FillComboBox()
        Dim lcErrStr As String
        Dim lcquery As String
        lcquery = ""
        lcquery = lcquery & " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME "
        lcquery = lcquery & " from tblidbiregion tblidbiregion "
        lcErrStr = LD_FillLookUpCombo(leNORBENORegionCode, lcquery, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub

    ''' <summary>
    ''' Binds the grid to the current moDataTable's default view and makes it read-only. It must be
    ''' called again whenever moDataTable is replaced, or the grid keeps showing the old table.
    ''' </summary>
    Private Sub FillGrid()
        Dim xrptTest As New RptProductMaster
        xrptTest.DataSource = moDataTable
        With xrptTest
            .ctxtProductCode.DataBindings.Add("Text", moDataTable, "CCITYCODE")
            .ctxtProductName.DataBindings.Add("Text", moDataTable, "CCITYNAME")
            .ctxtStartDate.DataBindings.Add("Text", moDataTable, "CREGIONCODE")
            .ctxtEndDate.DataBindings.Add("Text", moDataTable, "CREGIONNAME")
        End With
        grConNORBENOCityMaster.DataSource = moDataTable.DefaultView
        grVwNORBENOCityMaster.OptionsBehavior.Editable = False
    End Sub

    Private Sub grConNORBENOCityMaster_Click(sender As System.Object, e As System.EventArgs) Handles grConNORBENOCityMaster.Click
        Dim FocusRowHandle As Integer
        ' Ignored while adding or editing, so a click cannot overwrite unsaved boxes.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        ' The data-source index, not the visible row handle, is used, so it points at the matching
        ' moDataTable row even when the grid is sorted.
        FocusRowHandle = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex()
        If FocusRowHandle >= 0 Then
            DNFillDisplay.Position = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(FocusRowHandle)(0).ToString())
        End If
    End Sub

    Private Sub ctxtNORBENOCityName_Leave(sender As Object, e As System.EventArgs) Handles ctxtNORBENOCityName.Leave
        If IsExiting Then Exit Sub
        ' The name is checked for blank, a leading digit and junk characters, in that order. The
        ' blank check comes first, which keeps Substring(0, 1) from running on an empty name.
        If mCucat = "I" Or mCucat = "U" Then
            If ctxtNORBENOCityName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtNORBENOCityName.Focus()
                Exit Sub
            End If
            If IsNumeric(ctxtNORBENOCityName.Text.Trim.Substring(0, 1)) Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtNORBENOCityName.Focus()
                Exit Sub
            End If
            If Code_NoJunk(ctxtNORBENOCityName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtNORBENOCityName.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub leNORBENORegionCode_Leave(sender As Object, e As System.EventArgs) Handles leNORBENORegionCode.Leave
        If IsExiting Then Exit Sub
        ' The region code must be chosen while adding or editing.
        If mCucat = "I" Or mCucat = "U" Then
            If leNORBENORegionCode.Text.Trim = "" Then
                XtraMessageBox.Show("Region Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.leNORBENORegionCode.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grid focus drives both the navigator position and the edit boxes. A negative index means a
    ''' non-data row, such as a group row, or no row at all, and is skipped.
    ''' </summary>
    Private Sub grVwNORBENOCityMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOCityMaster.FocusedRowChanged
        Dim FocusRowHandle As Integer
        FocusRowHandle = grVwNORBENOCityMaster.GetFocusedDataSourceRowIndex()
        If FocusRowHandle >= 0 Then
            DNFillDisplay.Position = FocusRowHandle
            DisplayRecords(moDataTable.Rows(FocusRowHandle)(0).ToString())
        End If
    End Sub

    Private Sub leNORBENORegionCode_LostFocus(sender As Object, e As System.EventArgs) Handles leNORBENORegionCode.LostFocus
        ' Copies the region name from the lookup's selected row into the display box, which stays
        ' read-only.
        ctxtNORBENORegionName.Text = leNORBENORegionCode.GetColumnValue("CREGIONNAME")
        ctxtNORBENORegionName.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns True at the first character that is neither a letter nor a digit. "AB12" gives False
    ''' and "AB 12" gives True at the space. An empty string never enters the loop, so the
    ''' function's default, False, is returned. Char.IsLetter also accepts letters outside A–Z.
    ''' </summary>
    Public Function Code_NoJunk(ByVal lcCode As String) As Boolean
        Dim ind As Integer
        For ind = 0 To lcCode.Length - 1
            If Char.IsDigit(lcCode(ind)) Or Char.IsLetter(lcCode(ind)) Then
                Code_NoJunk = False
            Else
                Return True
            End If
        Next
    End Function

    Private Sub frmidbicitymast_frmExcel() Handles Me.frmExcel
        ' Opens the grid view's current contents in the shared spreadsheet form.
        FrmSpreadSheet.ShowDocument(grVwNORBENOCityMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub frmidbicitymast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the logo controls on the parent menu form are sent behind
        ' it.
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

    Private Sub frmidbicitymast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside add and edit modes, P and N press the navigator's Prev and Next buttons, and F1
        ' opens the help topic for the form.
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2982")
            End If
        End If
    End Sub
End Class
