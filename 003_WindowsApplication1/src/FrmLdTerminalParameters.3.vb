' Drives a terminal-parameters maintenance form: toolbar events raised on the form run handlers
' that put it into add, modify or delete mode, open shared browse and search dialogs, export the
' parameter grid, or close it. Each mode change follows one pattern: write the mode to
' VstrForm_Access, enable or disable controls through objCommonFunctions, reset the toolbar
' through LDToolBar, then unlock or lock columns of the firm-number grid. Browse and search both
' pass a two-part result to LD_ShowRecord. Load runs first: it builds the toolbar, fills the
' lookups and shows the first row of dtGridData read-only. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declartaion"
    ''' <summary>
    ''' Toolbar helper used by Load to build the bar and by every mode change to switch which bar
    ''' items are enabled.
    ''' </summary>
    Dim LDToolBar As LDToolBar
    ''' <summary>
    ''' Clears the form's controls and toggles whether they accept edits; Add, Modify and Load rely
    ''' on it to switch between editable and read-only states.
    ''' </summary>
    Dim objCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Load reads its first row to pick the record shown on opening, so it must hold at least one
    ''' row by then.
    ''' </summary>
    Dim dtGridData As System.Data.DataTable
#End Region

#Region "Button Events"
    ''' <summary>
    ''' Private events raised inside this class; the Handles clauses below tie each one to its
    ''' Button_* handler.
    ''' </summary>
    Private Event btnSearchClick As btnSearchClickEventHandler

    Private Event btnBrowseClick As btnBrowseClickEventHandler

    Private Event btnExitClick As btnExitClickEventHandler

#End Region
#Region "Private Declaration"
    ''' <summary>
    ''' Written by Add, Delete and Modify with a mode value, so it holds whichever of those actions
    ''' was started last.
    ''' </summary>
    Private VstrForm_Access As String

    ''' <summary>
    ''' Set to True just before the form closes through the Exit button, so close handling can tell
    ''' that path apart from other ways of closing.
    ''' </summary>
    Private blnFormExitclick As Boolean
    ''' <summary>
    ''' Shows the warning tooltips next to empty required fields in Button_DefaultTerminalClick.
    ''' </summary>
    Private ctoolTipCtrl As CCMToolTipCtrl
#End Region

#Region "Controls"
#End Region

#Region "Functions"

    ''' <summary>
    ''' Puts the form into add mode: unlike Modify, it first clears every control and rebuilds the
    ''' firm-number grid from an empty data source.
    ''' </summary>
    Private Sub Button_AddClick() Handles Me.btnAddClick
        Try
            VstrForm_Access = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(135876)
            objCommonFunctions.LD_ClearControls(Me)
            objCommonFunctions.LD_EnableChange(Me, True)
            LDToolBar.LD_EnableDisableToolBar(LDBarManager, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1884))
            ' Bar items are reached late-bound through CallByName, so any item type works; the
            ' first call reads a property by name, and the match is case-insensitive because of
            ' Option Compare Text. Matching items then have another property set to False.
            For Each MnuItem As Object In LDBarManager.Items
                If CallByName(MnuItem, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71271), CallType.Get) = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289) Then
                    CallByName(MnuItem, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67266), CallType.Let, False)
                End If
            Next
            dnFillDisplay.Enabled = False
            ' Clearing the data source before GetFirmNumberGrid ensures no rows from the
            ' previously shown record are left in the grid.
            GrConFirmNumber.DataSource = Nothing
            GetFirmNumberGrid()
            GrVwFirmNumber.OptionsBehavior.Editable = True
            GrVwFirmNumber.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)).OptionsColumn.AllowEdit = True
            GrVwFirmNumber.Focus()
            GrVwFirmNumber.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)).OptionsColumn.AllowFocus = True
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    Private Sub Button_BrowseClick() Handles Me.btnBrowseClick
        Try
            ' Opens the shared browse dialog modally with a query built from four stored
            ' fragments, allowing several values to be returned.
            Dim BrowF As New FrmCommonBrowse
            Dim BrowString As String = ""
            BrowString &= A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5452537)
            BrowString &= A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5452753)
            BrowString &= A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5452995)
            BrowString &= A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5453301)
            Dim Brow() As String
            With BrowF
                .pcBrowFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5165971)
                .mbmultivalue = True
                .pcBrowQuery = BrowString
                .ShowDialog()
            End With

            ' Split runs before the empty check; on an empty return it gives a single empty
            ' element, which is never indexed. A non-empty return such as "A" + separator + "B"
            ' gives Brow(0) = "A" and Brow(1) = "B". A return with no separator yields one
            ' element, so Brow(1) throws and the catch reports it.
            Brow = Split(BrowF.pcBrowRetString, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386))
            If BrowF.pcBrowRetString <> "" Then
                LD_ShowRecord(Brow(0), Brow(1))
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    Private Sub Button_DeleteClick() Handles Me.btnDeleteClick
        Try
            ' Only a Yes answer continues; the wait indicator is switched on with this form as
            ' owner before LD_Delete runs, and the toolbar is moved into its delete state first.
            If XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4713965), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280714), MessageBoxButtons.YesNo) = vbYes Then
                WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1332259), Me) = True
                Dim VArParam As New ArrayList
                Dim VstrGuid As String = ""
                VstrForm_Access = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68899)
                LDToolBar.LD_EnableDisableToolBar(LDBarManager, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1280714))
                LD_Delete()
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Modify mode keeps the current values in place, unlike Add: it only makes controls editable,
    ''' switches the toolbar and unlocks the same grid column that Add unlocks.
    ''' </summary>
    Private Sub Button_ModifyClick() Handles Me.btnModifyClick
        Try
            VstrForm_Access = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(149407)
            objCommonFunctions.LD_EnableChange(Me, True)
            LDToolBar.LD_EnableDisableToolBar(LDBarManager, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71262))
            For Each MnuItem As Object In LDBarManager.Items
                If CallByName(MnuItem, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71271), CallType.Get) = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289) Then
                    CallByName(MnuItem, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67266), CallType.Let, False)
                End If
            Next
            dnFillDisplay.Enabled = False
            GrVwFirmNumber.OptionsBehavior.Editable = True
            GrVwFirmNumber.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)).OptionsColumn.AllowEdit = True
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block, so an exception from the export propagates to the caller.
    ''' </summary>
    Private Sub Button_ExportToExcelClick() Handles Me.btnExportToExcelButtonClick
        Dim VstrTitle As String = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5453422)
        ' Joins a fixed title, the current local time formatted with a stored pattern, and a fixed
        ' suffix, so each export gets a time-stamped title.
        Dim VstrTitleStandard As String = VstrTitle + Now.ToString(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1233793)) + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1233901)
        A.FrmSpreadsheetExport _
            .ShowSpreadsheetDocument(grVwTerminalParam, Me, True, VstrTitleStandard, Nothing, False, False, False)
    End Sub

    Private Sub Button_ExitClick() Handles Me.btnExitClick
        Try
            ' After a Yes, the main menu entries are re-enabled before Close, so they are usable
            ' again once this form is gone.
            If XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5118825), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71289), MessageBoxButtons.YesNo) = vbYes Then
                blnFormExitclick = True

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLdBackOfficeTerminal.Enabled = True
                End With

                Me.Close()

            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog centred and modal, with its SQL and field list; the return
    ''' string is handled the same way as in Browse, and its first two parts go to LD_ShowRecord.
    ''' </summary>
    Private Sub Button_SearchClick() Handles Me.btnSearchClick
        Try
            Dim searchF As New frmCommonSearch
            Dim search() As String
            Dim SearchString As String = ""
            SearchString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5453461)
            With searchF
                .pcSearchFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166309)
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = SearchString
                .SearchFiledsList = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5453701)
                .ShowDialog()
            End With

            search = Split(searchF.pcSearchRetString, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304))
            If searchF.pcSearchRetString <> "" Then
                LD_ShowRecord(search(0), search(1))
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

#Region "Element Events"

    ''' <summary>
    ''' Checks six required inputs in a fixed order; the first empty one gets a warning tooltip and
    ''' the handler exits, so the wait indicator and LD_Delete run only when all six have text.
    ''' </summary>
    Private Sub Button_DefaultTerminalClick() Handles Me.btnDefaultTerminalClick
        Try
            If XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166520), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280), MessageBoxButtons.YesNo) = vbYes Then
                If LeExchange.Text = "" Then
                    ctoolTipCtrl.ShowToolTip(LeExchange, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166583), SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If cTxtTerminalNo.Text = "" Then
                    ctoolTipCtrl.ShowToolTip(cTxtTerminalNo, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166642), SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If cTxtIncludeExcludeCode.Text = "" Then
                    ctoolTipCtrl.ShowToolTip(cTxtIncludeExcludeCode, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166711), SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If cTxtJobbingClient.Text = "" Then
                    ctoolTipCtrl.ShowToolTip(cTxtJobbingClient, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166784), SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If cTxtDeliveryCode.Text = "" Then
                    ctoolTipCtrl.ShowToolTip(cTxtDeliveryCode, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166784), SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                If LeProductCategory.Text = "" Then
                    ctoolTipCtrl.ShowToolTip(LeProductCategory, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5166843), SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                End If
                WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1256281), Me) = True
                LD_Delete()
            End If
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Relies on KeyPreview, set in Load, so Escape reaches the form even while a child control has
    ''' focus; a Yes answer runs Button_CancelClick.
    ''' </summary>
    Private Sub FrmLdTerminalParameters_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If XtraMessageBox.Show(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5172078), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71298), MessageBoxButtons.YesNo) = vbYes Then
                Call Button_CancelClick()
            End If
        End If
    End Sub

#End Region

#End Region

    Private Sub FrmLdTerminalParameters_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' KeyPreview must be on for the form-level KeyDown handler to see Escape.
            Me.KeyPreview = True
            Me.Left = 0
            Me.Top = 0

            'Toolbar status
            Dim MnuItemCol As New ArrayList

            ' The eight stored entries define the toolbar items that LD_ToolBar builds on Bar1.
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331368))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331381))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331417))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1331436))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1897656))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1897673))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1897688))
            MnuItemCol.Add(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1897707))

            LDToolBar.LD_ToolBar(Me, LDBarManager, Bar1, MnuItemCol)
            LDToolBar.LD_EnableDisableToolBar(LDBarManager, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(71280))
            ' The display and lookup fills run before LD_ShowRecord, so the shown record lands in
            ' editors that already hold their lists.
            LD_FillDisplay()

            LD_FillExchange()
            LD_FillTerminal()
            LD_FillProductCat()

            ' Takes two columns of the first row of dtGridData as the record key. With no rows,
            ' Rows(0) throws, the catch reports it, and the steps below are skipped, including the
            ' wait-indicator call.
            LD_ShowRecord(CStr(dtGridData.Rows(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5266143))), CStr(dtGridData.Rows(0)(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5165644))))
            ' The first record opens read-only; editing starts only through Add or Modify.
            objCommonFunctions.LD_EnableChange(Me, False)
            GrConFirmNumber.Focus()
            GetFirmNumberGrid(0)


            ' Locks the column that Add and Modify unlock, plus one more, so the grid opens
            ' read-only as well.
            GrVwFirmNumber.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213572)).OptionsColumn.AllowEdit = False
            GrVwFirmNumber.Columns(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(968118)).OptionsColumn.AllowEdit = False

            WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Nothing) = False
        Catch ex As Exception
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the product-category popup each time the editor gains focus, whether by mouse or
    ''' keyboard.
    ''' </summary>
    Private Sub LeProductCategory_GotFocus(sender As Object, e As System.EventArgs) Handles LeProductCategory.GotFocus
        ShowProductCategoryPopup()
    End Sub
End Class
