' Keeps the link between IP addresses and firms: dtApp holds the stored address rows shown in the
' left grid, and choosing one fills the address box and ticks that address's firms in the firm
' grid. OnbrMainMenuItemClick routes toolbar clicks by button name into private events, and their
' handlers run browse, edit, save, delete, search, refresh and exit. Edit clears every tick and
' unlocks the controls. Save and Delete then send one LD_SaveRecord call per ticked firm. After
' success, dtApp is reloaded and the first address is shown again. Option Compare Text makes the =
' and Like string tests in this class case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Public Class FrmLdIPMaster
    Dim lDToolBar As New LDToolBar
    Dim dtApp As New DataTable
    Dim cFun As New LDcommonFunctions
    Dim ID As New TORVEDOR.clsLdmasterdetails
    Dim isPcClose As Boolean
    ''' <summary>
    ''' Set to "0" by Edit and "D" by Delete, and sent as the condition item of every save call, so
    ''' Save sends whichever value the latest Edit or Delete left here.
    ''' </summary>
    Dim pcPrevCurrency As String
    ''' <summary>
    ''' These private events are raised only by OnbrMainMenuItemClick, and each one is handled by a
    ''' Handles Me.&lt;event&gt; method below.
    ''' </summary>
    Private Event CallNerwClick()
    Private Event CallEditClick()
    Private Event CallSaveClick()
    Private Event CallSearchClick()
    Private Event CallDeleteClick()
    Private Event CallRefreshClick()
    Private Event CallExitClick()

    Public Sub New()
        ' Shows the wait form before the designer controls are built; FrmLdIPMaster_Load hides it
        ' again once the grids and toolbar are ready.
        WaitForm.Instance(, Me) = True
        InitializeComponent()
    End Sub

    Private Sub ctxtIpAddress_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtIpAddress.KeyPress
        Try
            Dim objValidate As New clsValidate.CustomValidationRule
            Dim blnResult As Boolean

            ' The validation rule gets the control, the typed key and the box's casing setting; a
            ' False result means the key is refused.
            blnResult = objValidate.Validate(sender, e.KeyChar, sender.Properties.CharacterCasing)
            If blnResult = False Then
                ' Replacing the key with Chr(0) swallows the character, so a refused key never
                ' reaches the text box.
                e.KeyChar = Chr(0)

            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub


    Private Sub FrmNew_CallNerwClick() Handles Me.CallNerwClick
        Dim editForm As New FrmCommonBrowse
        Dim pcSelectdirector As String = ""
        ' The query with argument 1 is the same one Search and the refresh view use, so all three
        ' list the same address set.
        pcSelectdirector = ID.getLdIpMaster(pcDbSchema, 1, "", "", pcConAcSel)
        editForm.pcBrowseInputString = "IpAddress"
        With editForm
            .pcBrowFormCap = Me.Text
            .Width = 400
            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = pcSelectdirector
            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New System.Drawing.Point(200, 200)
            .mbmultivalue = True
            Dim editDialog As DialogResult = .ShowDialog(Me)
            ' An empty return string means nothing was picked, for example when the dialog is
            ' closed, so the fields are left untouched.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            ' The browse form joins the picked values with "|". The first piece is taken as the
            ' address and the second is passed as PopulateFields' second argument.
            Dim items() As String = Split(editForm.pcBrowRetString, "|", , CompareMethod.Text)
            If items.Count > 0 Then
                PopulateFields(items(0), items(1))
            End If
        End With
    End Sub

    Private Sub FrmLdIPMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        ' The window's close button is disabled, so the form can only be closed through the Exit
        ' handler, which re-enables the main menu items.
        cFun.LD_DisableCloseButton(Me.Handle)
        ' These names are handed to LD_ToolBar to build the toolbar buttons; the same names are
        ' the keys OnbrMainMenuItemClick dispatches on.
        Dim dtTool As New ArrayList
        Dim I_Item As Object
        Dim pcWorksheet_Group As String = ""
        With dtTool
            .Add("ibtNew")
            .Add("ibtEdit")
            .Add("ibtSave")
            .Add("ibtSearch")
            .Add("ibtDelete")
            .Add("ibtRefresh")
            .Add("ibtExit")
        End With
        Call PopulateAddressGrid()
        If dtApp.Rows.Count > 0 Then
            ' Column 1 of the first address row is passed as the address and column 0 as the
            ' second argument, the same order used by every other caller that reads dtApp.
            PopulateFields(dtApp.Rows(0)(1).ToString, dtApp.Rows(0)(0).ToString)
            Call GridFormating()
        End If
        grconIPMaster.Enabled = True
        lDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, dtTool)

        ' The form starts read-only, and Save stays disabled until Edit enables the controls.
        cFun.LD_EnableChange(Me, False)
        For Each I_Item In brMainMenu.Items
            If I_Item.Name = "ibtSave" Then
                I_Item.Enabled = False
            Else
                I_Item.Enabled = True
            End If
            ' Copying the name into Tag lets toolbar helpers identify each button later.
            I_Item.Tag = I_Item.Name 'button name add in tag for checking

        Next
        With RepositoryItemCheckEdit1
            ' The firm grid's check column stores decimal 1 for ticked and 0 for unticked, and
            ' null shows as grayed. Save and Delete test for the value 1.
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
            .NullText = CType(0D, String)
            .CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        End With
        ' Hides the wait form raised in the constructor, which ends the loading state.
        WaitForm.Instance = False
    End Sub
    Private Sub PopulateFields(ByVal ipadd As String, ByVal nActive As String)
        '#-- Load the address and mark its linked firms --#-- 
        Dim dtIpMaster As New DataTable
        Dim pcSelectQuerry As String = ""
        Dim pcerror As String = ""
        pcSelectQuerry = ""
        ' The address box is cleared first, so it stays empty when the lookup returns no rows.
        ctxtIpAddress.Text = ""
        grconIPMaster.Enabled = True
        'get records to table IpMaster
        pcSelectQuerry = ID.getLdIpMaster(pcDbSchema, 2, ipadd, nActive.Trim, pcConAcSel)
        dtIpMaster = GetDataDetails(pcSelectQuerry, CallType, UserID, gcoConString(0), pcerror, pcConAcSel)
        If dtIpMaster IsNot Nothing Then
            If dtIpMaster.Rows.Count > 0 Then
                ' The box takes the address from the first matching row only; all rows are used
                ' below to tick firms.
                ctxtIpAddress.Text = dtIpMaster.Rows(0)("IpAdress").ToString.Trim
            End If
        End If

        Dim dtFirmMaster As New DataTable
        pcSelectQuerry = ""
        'gets all firms and load 
        pcSelectQuerry = ID.getALLFirmnumber(pcDbSchema, 3, pcConAcSel)
        dtFirmMaster = GetDataDetails(pcSelectQuerry, CallType, UserID, gcoConString(0), pcerror, pcConAcSel)
        If dtFirmMaster IsNot Nothing Then
            If dtFirmMaster.Rows.Count > 0 Then
                grConFirm.DataSource = dtFirmMaster.DefaultView
                ' Column 0 gets the check editor set up in Load, so it shows the 0/1 values as
                ' tick boxes.
                grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                ' Both branches do the same marking. For each linked FirmNO, the firm row whose
                ' column 1 holds that value is located, and its check is set to 1 and Active to
                ' "TRUE".
                If Not nActive Is Nothing And ipadd.Trim = "" Then
                    For i = 0 To dtIpMaster.Rows.Count - 1
                        ' LocateByValue searches from row 0 and gives a negative index when no
                        ' firm row matches, so an unmatched FirmNO is skipped.
                        Dim row As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtIpMaster.Rows(i)("FirmNO").ToString)

                        '-- check if row is found
                        If Not row < 0 Then
                            With grvwFirmDetails
                                ' Editing is switched on only around the two cell writes and off
                                ' again, so the firm grid stays read-only outside Edit.
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(row, grvwFirmDetails.Columns("check"), 1)
                                .SetRowCellValue(row, grvwFirmDetails.Columns("Active"), "TRUE")
                                .OptionsBehavior.Editable = False
                            End With
                        End If


                    Next
                Else
                    For i = 0 To dtIpMaster.Rows.Count - 1
                        Dim row As Integer = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dtIpMaster.Rows(i)("FirmNO").ToString)

                        '-- check if row is found
                        If Not row < 0 Then
                            With grvwFirmDetails
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(row, grvwFirmDetails.Columns("check"), 1)
                                .SetRowCellValue(row, grvwFirmDetails.Columns("Active"), "TRUE")
                                .OptionsBehavior.Editable = False
                            End With
                        End If
                    Next i
                End If
            End If
        End If
    End Sub
    Private Sub PopulateAddressGrid()
        '#-- Load all addresses into the address table --#--
        Try
            Dim pcSelectQuerry As String = ""
            Dim pcerror As String = ""
            ' Passing empty address and second arguments with argument 2 returns every stored
            ' address row. This table backs the left grid and gives the row indexes used by the
            ' focus handler.
            pcSelectQuerry = ID.getLdIpMaster(pcDbSchema, 2, "", "", pcConAcSel)
            dtApp = GetDataDetails(pcSelectQuerry, CallType, UserID, gcoConString(0), pcerror, pcConAcSel)
            ' The status string starts with "OK" on success; otherwise the text after its first
            ' two characters is shown as the message. dtApp has already been replaced by then.
            If pcerror.Trim.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(pcerror.Substring(2), "SOLTATRO " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub GridFormating()
        ' Rebinding is needed after each PopulateAddressGrid, because that call gives dtApp a new
        ' table rather than filling the old one.
        grconIPMaster.DataSource = dtApp.DefaultView
        With grvwIPMaster
            .ColumnPanelRowHeight = 30
            ' Column positions are fixed: 0 is the firm number and 1 the address, matching the
            ' indexes callers read from dtApp rows.
            .Columns(0).Caption = "Firm No"
            .Columns(0).Width = 90
            .Columns(1).Caption = "Ip Address"
            .Columns(1).Width = 145
        End With

    End Sub
    Private Sub FrmNew_CallEditClick() Handles Me.CallEditClick
        Try

            Dim pcInputString = "Ip Address, Active"
            Dim pcInputData = "Text, Text"
            ' LD_ValidInputString gets the field captions and their data types; when it returns
            ' False, the form stays in its current state.
            If Not LD_ValidInputString(pcInputString, pcInputData) Then
                Exit Sub
            End If

            Call cFun.LD_ClearControls(Me)
            cFun.LD_EnableChange(Me, True)
            lDToolBar.LD_EnableDisableToolBar(brMainMenu, "ibtEdit")
            grvwFirmDetails.OptionsBehavior.Editable = True
            ' The address grid is disabled while editing, so a focus change cannot reload the
            ' fields and overwrite the user's entry.
            grconIPMaster.Enabled = False
            For i = 0 To grvwFirmDetails.RowCount - 1
                ' All ticks are cleared, so the user ticks the exact set of firms the coming save
                ' should send.
                grvwFirmDetails.SetRowCellValue(i, "check", 0)


            Next


            For Each I_Item In brMainMenu.Items
                ' Exit is disabled only here. Save and Refresh later call the toolbar helpers,
                ' which reset the button states.
                If I_Item.Name = "ibtExit" Then
                    I_Item.Enabled = False
                End If
            Next

            pcPrevCurrency = "0"

            ctxtIpAddress.Focus()
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try

    End Sub
    '#-- Event to handle SAVE operations --#--
    Private Sub FrmNew_CallSaveClick() Handles Me.CallSaveClick
        Try

            If ctxtIpAddress.Text = "" Then
                Dim dr As DialogResult = XtraMessageBox.Show("IP Address Not Entered", "SOLTATRO " & Me.Text)
                ctxtIpAddress.Focus()
                Exit Sub
            End If
            ' CloseEditor commits a tick still open in the cell editor, so the scan below sees the
            ' user's latest click.
            Me.grvwFirmDetails.CloseEditor()
            Dim flag As Boolean = Me.grvwFirmDetails.ValidateEditor()
            Dim _checkValue As Int32 = 0
            If grvwFirmDetails.RowCount > 0 Then
                ' The scan stops at the first row whose check equals 1; one ticked firm is enough
                ' to allow the save.
                For i = 0 To grvwFirmDetails.RowCount - 1
                    Dim comp As Object = grvwFirmDetails.GetRowCellValue(i, "check")
                    If comp = 1 Then
                        _checkValue = 1
                        Exit For
                    End If
                Next
            End If
            If _checkValue = 0 Then
                XtraMessageBox.Show("Kindly select firm", Me.Text)
                Exit Sub
            End If

            Dim dialogres As String = ""
            Dim pcAns As String

            pcAns = XtraMessageBox.Show("Are you sure you want to Save", "SOLTATRO " & Me.Text, MessageBoxButtons.YesNo)
            If pcAns = DialogResult.Yes Then
                ' The wait form stays up across all the per-firm calls and is hidden before any
                ' result message is shown.
                WaitForm.Instance("Saving...", Me) = True
                Dim FirmNo As String = ""
                If grvwFirmDetails.RowCount > 0 Then
                    For i = 0 To grvwFirmDetails.RowCount - 1
                        Dim comp As Object = grvwFirmDetails.GetRowCellValue(i, "check")
                        If comp = 1 Then
                            FirmNo = grvwFirmDetails.GetRowCellValue(i, "FirmNO").ToString

                            Dim ArrPara As New ArrayList
                            With ArrPara
                                ' One LD_SaveRecord call is made per ticked firm. dialogres keeps
                                ' the first failed result, or the last result if every call
                                ' succeeds, and that is the result checked below.
                                .Add("99069#") 'data other
                                .Add("99072#" & pcPrevCurrency) 'condition
                                .Add("6876#" & FirmNo) 'enter value in firmnumber
                                .Add("3078#" & ctxtIpAddress.Text) 'enter ip address
                            End With
                            Dim pcResult As String = LD_SaveRecord("99756##", ArrPara, CallType, UserID, gcoConString(0), 1)
                            ' Under Option Compare Text, Like "OK*" also matches a lower-case "ok"
                            ' status.
                            If dialogres = "" OrElse dialogres Like "OK*" Then dialogres = pcResult
                        End If
                    Next

                    WaitForm.Instance = False
                    ' An error result may carry several parts joined by "$##$". Only the first
                    ' part is shown, without its two-character status prefix.
                    Dim Arrmsg() = Split(dialogres, "$##$", , CompareMethod.Text)
                    If dialogres.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(Arrmsg(0).Substring(2), "SOLTATRO " & Me.Text, MessageBoxButtons.OK)
                        Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        ' On success the text after "OK" is shown. The address table is then
                        ' reloaded and the first stored address is displayed again.
                        Dim dr As DialogResult = XtraMessageBox.Show(dialogres.Substring(2), "SOLTATRO " & Me.Text, MessageBoxButtons.OK)
                        Call PopulateAddressGrid()
                        PopulateFields(dtApp.Rows(0)(1).ToString, dtApp.Rows(0)(0).ToString)
                        Call GridFormating()
                        Cursor = Cursors.Arrow

                        ' Passing "ibtSave" to the toolbar helper returns the buttons to their
                        ' state after a save, matching the read-only form set on the next lines.
                        lDToolBar.LD_EnableDisableToolBar(brMainMenu, "ibtSave")
                        cFun.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        grvwIPMaster.OptionsBehavior.Editable = False
                    End If
                End If

            Else
                Exit Sub
            End If

        Catch ex As Exception
            ErrorMsg(ex, Me)

        End Try
    End Sub
    Private Sub FrmNew_CallDeleteClick() Handles Me.CallDeleteClick
        Try
            Dim pcSelectQuerry As String
            Dim dialogres As String

            Dim pcInputString = "IpAddress,Active"
            Dim pcInputData = "Text,Text"
            If Not LD_ValidInputString(pcInputString, pcInputData) Then
                Exit Sub
            End If
            pcSelectQuerry = ""


            dialogres = XtraMessageBox.Show("Are you sure you want to Delete ?", "SOLTATRO " & Me.Text, MessageBoxButtons.YesNo)
            If dialogres = DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim FirmNo As String = ""
                ' "D" is sent in the condition item of every call made by this delete, and it
                ' stays in pcPrevCurrency until the next Edit.
                pcPrevCurrency = "D"
                If grvwFirmDetails.RowCount > 0 Then
                    For i = 0 To grvwFirmDetails.RowCount - 1
                        Dim comp As Object = grvwFirmDetails.GetRowCellValue(i, "check")
                        ' Only ticked firms are sent, one LD_SaveRecord call each, so deleting
                        ' removes the links for the ticked firms at this address.
                        If comp = 1 Then
                            FirmNo = grvwFirmDetails.GetRowCellValue(i, "FirmNO").ToString
                            Dim ArrPara As New ArrayList
                            With ArrPara
                                .Add("99069#") 'data other
                                .Add("99072#" & pcPrevCurrency) 'condition
                                .Add("6876#" & FirmNo) 'enter value in firmnumber
                                .Add("3078#" & ctxtIpAddress.Text) 'enter ip address
                            End With
                            Dim pcResult As String = LD_SaveRecord("99756##", ArrPara, CallType, UserID, gcoConString(0), 1)
                            ' Like Save, this keeps the first result that does not start with
                            ' "OK", or the last result when all succeed. pcSelectQuerry is reused
                            ' to hold that result.
                            If pcSelectQuerry = "" OrElse pcSelectQuerry Like "OK*" Then pcSelectQuerry = pcResult

                        End If

                    Next
                    ' The result stays empty when no firm row has its check equal to 1, because no
                    ' call was made.
                    If pcSelectQuerry = "" Then
                        XtraMessageBox.Show("Kindly select firm", Me.Text)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    Dim Arrmsg() = Split(pcSelectQuerry, "$##$", , CompareMethod.Text)
                    If pcSelectQuerry.Substring(0, 2) <> "OK" Then
                        Dim dr As DialogResult = XtraMessageBox.Show(Arrmsg(0).Substring(2), "SOLTATRO " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        ' On success the text after the two-character status is shown. The address
                        ' table is then reloaded, because the deleted links should no longer
                        ' appear.
                        XtraMessageBox.Show(pcSelectQuerry.Substring(2), "SOLTATRO " & Me.Text, MessageBoxButtons.OK)

                        Call PopulateAddressGrid()
                        ' After a delete, the screen reselects the first address when dtApp
                        ' still holds at least one row.
                        If dtApp.Rows.Count > 0 Then
                            PopulateFields(dtApp.Rows(0)(1).ToString, dtApp.Rows(0)(0).ToString)
                        End If
                        Call GridFormating()
                        Me.Cursor = Cursors.Arrow

                        ' The same "ibtSave" toolbar state is used here, and the address grid is
                        ' re-enabled in case Edit had disabled it.
                        lDToolBar.LD_EnableDisableToolBar(brMainMenu, "ibtSave")
                        cFun.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        grconIPMaster.Enabled = True
                    End If
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)

        End Try
    End Sub

    Private Sub grvwIPMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwIPMaster.FocusedRowChanged
        Try
            ' GetFocusedDataSourceRowIndex gives the row's index in dtApp even when the grid is
            ' sorted or filtered, so dtApp.Rows(_row) matches the focused row.
            Dim _row As Int32 = grvwIPMaster.GetFocusedDataSourceRowIndex

            ' A negative index means no data row has focus, for example right after the source is
            ' rebound, and the fields are then left as they are.
            If Not _row < 0 Then


                PopulateFields(dtApp.Rows(_row)(1).ToString, dtApp.Rows(_row)(0).ToString)
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Buttons are matched by name; under Option Compare Text the match ignores case.
    ''' </summary>
    Private Sub OnbrMainMenuItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try

            If e.Item.Name = "ibtEdit" Then
                RaiseEvent CallEditClick()
            ElseIf e.Item.Name = "ibtSave" Then
                RaiseEvent CallSaveClick()
            ElseIf e.Item.Name = "ibtDelete" Then
                RaiseEvent CallDeleteClick()
            ElseIf e.Item.Name = "ibtExit" Then
                RaiseEvent CallExitClick()
            ElseIf e.Item.Name = "ibtSearch" Then
                RaiseEvent CallSearchClick()
            ElseIf e.Item.Name = "ibtNew" Then
                RaiseEvent CallNerwClick()
            ElseIf e.Item.Name = "ibtRefresh" Then
                ' The Refresh button raises CallRefreshClick, which FrmLdIPMaster_CallRefreshClick
                ' handles. FrmNew_CallRefreshClick has no Handles clause and runs only from the
                ' Escape key.
                RaiseEvent CallRefreshClick()

            End If

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub FrmNew_CallExitClick() Handles Me.CallExitClick
        Try
            If XtraMessageBox.Show("Are you sure you want to close?", "SOLTATRO " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                isPcClose = True
                ' These main menu items are re-enabled before the form closes.
                Dim _FrmMenu As frmMenu = My.Forms.frmMenu
                _FrmMenu.mnucompparameter.Enabled = True
                _FrmMenu.mnCompany.Enabled = True
                _FrmMenu.mnumandatory.Enabled = True
                _FrmMenu.mnuResetDisplay.Enabled = True
                _FrmMenu.mnuIpMaster.Enabled = True
                _FrmMenu = Nothing
                cFun = Nothing
                lDToolBar = Nothing
                ' cFun and lDToolBar are already Nothing at this point, so nothing after Close may
                ' use them.
                Me.Close()
                ResetFormColor()
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the form to its loaded state: the controls are cleared and locked, Save is disabled,
    ''' and dtApp is reloaded. When rows exist, the grid is rebound and the first address is shown.
    ''' </summary>
    Private Sub FrmNew_CallRefreshClick()

        Try

            Call cFun.LD_ClearControls(Me)
            cFun.LD_EnableChange(Me, False)
            For Each I_Item In brMainMenu.Items
                If I_Item.Name = "ibtSave" Then
                    I_Item.Enabled = False
                Else
                    I_Item.Enabled = True
                End If

            Next

            Call PopulateAddressGrid()
            If dtApp.Rows.Count > 0 Then
                'file data populate
                Call GridFormating()
                PopulateFields(dtApp.Rows(0)(1).ToString, dtApp.Rows(0)(0).ToString)
            End If
            Me.Cursor = Cursors.Arrow
            grvwIPMaster.OptionsBehavior.Editable = False
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try

    End Sub

    Private Sub FrmLdIPMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks for confirmation and then runs the same reset as a fresh load.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Are you sure you want to Reset ?", "SOLTATRO " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    FrmNew_CallRefreshClick()
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                Dim pcfilepath As String = Application.StartupPath & "\Help\Company-Master-IP-Master.htm"
                ' F1 on the form opens the IP master help file at one topic, while F1 in the
                ' address box opens another topic in the same file.
                Help.ShowHelp(Me, pcfilepath, HelpNavigator.TopicId, "5402058")
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub FrmLdIPMaster_KeyDown1(sender As Object, e As KeyEventArgs) Handles ctxtIpAddress.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim pcfilepath As String = Application.StartupPath & "\Help\Company-Master-IP-Master.htm"
            Help.ShowHelp(Me, pcfilepath, HelpNavigator.TopicId, "5402067")
        End If
    End Sub
    Private Sub FrmNew_CallSearchClick() Handles Me.CallSearchClick

        Dim editForm As New frmCommonSearch
        Dim pcSelectdirector As String = ""

        pcSelectdirector = ""
        ' The query with argument 1 is passed to the search form as the SQL to search.
        pcSelectdirector = ID.getLdIpMaster(pcDbSchema, 1, "", "", pcConAcSel)
        ' When pcConAcSel is "70", the query text is first decrypted with DecryptSql, and only the
        ' part before the separator string is kept as the search SQL.
        If pcConAcSel = "70" Then
            pcSelectdirector = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSelectdirector, "8name=2duid=1lmac=0dmac=0captchar=0")
            Dim ArSelect() = Split(pcSelectdirector, "5nname=0duid=", , CompareMethod.Text)
            pcSelectdirector = ArSelect(0)
        End If

        ' The shared search return string is cleared so that an old result cannot be read as a new
        ' choice.
        pcSearchRetString = ""
        With editForm
            .pcSearchFormCap = "SOLTATRO " + Me.Text
            .StartPosition = FormStartPosition.CenterParent
            .SearchSQL = pcSelectdirector
            ' The search results are ordered and filtered on the IpAdress column, spelled as the
            ' query returns it.
            .OrderBy = "IpAdress"
            .SearchFiledsList = "IpAdress"
        End With

        editForm.grvwSearch.OptionsView.ShowAutoFilterRow = True
        Dim editDialog As DialogResult = editForm.ShowDialog(Me)
        If editForm.pcSearchRetString = "" Then

            Exit Sub
        Else
            ' The search form joins values with "||", unlike the "|" used by the browse form. Both
            ' pieces are trimmed before lookup.
            Dim items() As String = Split(editForm.pcSearchRetString, "||", , CompareMethod.Text)
            PopulateFields(items(0).Trim, items(1).Trim)
        End If


    End Sub

    Private Sub FrmLdIPMaster_CallRefreshClick() Handles Me.CallRefreshClick
        Try
            Dim dtTemp As DataTable
            Dim pcSelectQuerry As String = ""
            Dim pcerror As String = ""

            'get records to table
            pcSelectQuerry = ID.getLdIpMaster(pcDbSchema, 1, "", "", pcConAcSel)

            ' This view uses GetQueryData instead of GetDataDetails. The returned rows are shown
            ' in a separate data form, and the entry fields are left untouched.
            dtTemp = GetQueryData(pcSelectQuerry, pcConAcSel)

            If dtTemp IsNot Nothing Then
                ' When the query returns no rows, nothing is shown.
                If Not dtTemp.Rows.Count > 0 Then
                    Exit Sub
                End If
                ShowFormwithData(dtTemp, Me, True, Nothing, Nothing, False, True, False)
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

End Class
