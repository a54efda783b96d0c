' Handles the toolbar actions of a product scheme maintenance form: validating and saving,
' deleting, clearing, exiting, record navigation and the Escape key. The toolbar click handler
' raises form events by button name, and the handlers here carry them out. Save and delete build
' the same ordered list of ¥-separated parameters from the form controls and the lcPlatform to
' lcSms fields, and pass it to one stored procedure with mCucat as the user action. The reply's
' first two characters decide success. mCucat is shared mode state, and Option Compare Text makes
' every string comparison here case-insensitive, including button names and mode letters.
Option Compare Text

Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    '************************************************************
    'variable declaration
    '************************************************************

    '************************************************************
    'to save the record
    'Modf : for adding icFinancialyear 
    '************************************************************

    Private Sub frmProductSchemeMaster_frmSave() Handles Me.frmSave
        ' The checks run in a fixed order and stop at the first empty field. Each one shows a
        ' message and moves focus to that field, so nothing is sent until every check passes.
        Try


            If ctxtProductCode.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Product Code", Me.Text, MessageBoxButtons.OK)
                ctxtProductCode.Focus()
                Exit Sub
            End If
            If ctxtProductName.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Product Name", Me.Text, MessageBoxButtons.OK)
                ctxtProductName.Focus()
                Exit Sub
            End If
            If ctxtValidityPeriod.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Validity Period", Me.Text, MessageBoxButtons.OK)
                ctxtValidityPeriod.Focus()
                Exit Sub
            End If
            If lefirmType.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Firmtype", Me.Text, MessageBoxButtons.OK)
                lefirmType.Focus()
                Exit Sub
            End If
            If leAccountType.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Account Type", Me.Text, MessageBoxButtons.OK)
                leAccountType.Focus()
                Exit Sub
            End If
            If ddpFromdate.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Select From date", Me.Text, MessageBoxButtons.OK)
                ddpFromdate.Focus()
                Exit Sub
            End If
            If ddpTodate.Text.ToString.Trim = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Select To Date", Me.Text, MessageBoxButtons.OK)
                ddpTodate.Focus()
                Exit Sub
            End If
            ' The subscription box and the amount must agree: a checked box needs an amount, and
            ' an amount with the box unchecked is refused.
            If chkSubscription.Checked = True And ntxtSubscription.Text = "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Subscription amount", Me.Text, MessageBoxButtons.OK)
                ntxtSubscription.Focus()
                Exit Sub
            End If
            If chkSubscription.Checked = False And ntxtSubscription.Text <> "" Then
                Call DevExpress.XtraEditors.XtraMessageBox.Show("Please Check Subscription checkbox", Me.Text, MessageBoxButtons.OK)
                chkSubscription.Focus()
                Exit Sub
            End If
            ' Runs before the parameter list is built. The list reads lcPlatform, lcDpscheme,
            ' lcCharges, lcEmail and lcSms after this call, so whatever the call leaves in them is
            ' what gets saved.
            fillgrvwdetails()

            Dim lcAction As String
            Dim lcErrStr As String
            ' The DialogResult is turned into a string and compared with MsgBoxResult values. This
            ' works because both enumerations give Yes, No and Cancel the same numbers.
            lcAction = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "Product Scheme Master", MessageBoxButtons.YesNoCancel))
            If lcAction = MsgBoxResult.Yes Then
                'Save Records
                Dim lcArray As ArrayList
                Dim lcArr As New ArrayList
                lcArray = lcArr
                ' Each entry is a name, a direction letter, a type letter and a value, joined by
                ' ¥. Oresult is the only O entry and has an empty value. The inputs are marked I,
                ' with N for the numeric-named ones and C for text, dates included as formatted
                ' strings. The delete handler builds the same list in the same order.
                lcArray.Add("Oresult¥O¥C¥")
                lcArray.Add("icUseraction¥I¥C¥" & mCucat)
                ' Val reads the first four characters of gcFinancialyear as a number. A string
                ' shorter than four characters throws and goes to the Catch, and non-digit text
                ' gives 0.
                lcArray.Add("inFinancialyear¥I¥N¥" & Val(gcFinancialyear.Substring(0, 4)))
                lcArray.Add("icProductcode¥I¥C¥" & ctxtProductCode.Text.ToString.Trim)
                lcArray.Add("icProductname¥I¥C¥" & ctxtProductName.Text.ToString.Trim)
                lcArray.Add("inValidityperiod¥I¥N¥" & ctxtValidityPeriod.Text.ToString.Trim)
                ' The dd-MMM-yyyy format uses the current culture's month abbreviations, so the
                ' text sent depends on the machine's regional settings.
                lcArray.Add("idFromdate¥I¥C¥" & ddpFromdate.DateTime.ToString("dd-MMM-yyyy"))
                lcArray.Add("idEnddate¥I¥C¥" & ddpTodate.DateTime.ToString("dd-MMM-yyyy"))
                ' An unchecked subscription sends 0. The validation above has already refused a
                ' non-empty amount box in that case.
                lcArray.Add("inSubscriptionamt¥I¥N¥" & If(chkSubscription.Checked, ntxtSubscription.Text.Trim, 0))
                lcArray.Add("icAccounttype¥I¥C¥" & leAccountType.Text.ToString.Trim)
                lcArray.Add("icFirmtype¥I¥C¥" & lefirmType.Text.ToString.Trim)
                lcArray.Add("inReversal¥I¥N¥" & If(chkReversal.Checked, 1, 0))
                lcArray.Add("insendtomargschedule¥I¥N¥" & If(chkSendToMargin.Checked, 1, 0))
                lcArray.Add("icPlatformfile¥I¥C¥" & lcPlatform)
                lcArray.Add("icDpschemefile¥I¥C¥" & lcDpscheme)
                lcArray.Add("icChargesfile¥I¥C¥" & lcCharges)
                lcArray.Add("icEmailfile¥I¥C¥" & lcEmail)
                lcArray.Add("icSmsfile¥I¥C¥" & lcSms)
                ' Only the local name is cleared. lcArray still refers to the same list, so the
                ' parameters passed below are intact.
                lcArr = Nothing
                lcErrStr = LD_ExecProcedure("ZENSATRO.sp_Productschememasterccm", lcArray, gcUserId, gcUserPass, gcDataString(0), 1)
                ' Only a reply starting with "99" counts as success; a failure is "98Error" and its
                ' message, shown from character 7. A reply shorter than two characters throws here and
                ' is handled by the Catch.
                If lcErrStr.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcErrStr.Substring(7), "Product Scheme Master Save", MessageBoxButtons.OK)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcErrStr.Substring(2), "Product Scheme Master Save", MessageBoxButtons.OK)
                    ' Saves the navigator position and restores it after the reload, so the user
                    ' stays at the same row index.
                    mnrecpos = dnFillDisplay.Position
                    Call FillDNFillDisplay()
                    dnFillDisplay.Position = mnrecpos
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    dnFillDisplay.Enabled = True
                    grvwTradePlatform.OptionsBehavior.Editable = False
                    grvwDpscheme.OptionsBehavior.Editable = False
                    grvwCharge.OptionsBehavior.Editable = False
                    grvwEmail.OptionsBehavior.Editable = False
                    grvwSms.OptionsBehavior.Editable = False
                    ' Clearing the mode marks the form as idle, so Escape no longer raises a
                    ' refresh.
                    mCucat = ""
                End If
            ElseIf lcAction = MsgBoxResult.No Then
                'No Changes should be made; an add stays an add, with its code box open
                If mCucat <> "I" Then mCucat = "U"
                ' Answering No keeps the edits on screen and editable. Any mode other than add
                ' becomes "U", and the product code box is enabled only when adding, so an
                ' existing record's code stays locked.
                moLdcommFunc.LD_EnableChange(Me, True)
                ctxtProductCode.Enabled = (mCucat = "I")
            ElseIf lcAction = MsgBoxResult.Cancel Then
                'cancel and undo the changes to previous values in the save
                mCucat = ""
                ' Cancel discards the edits: editing is switched off for the controls and the
                ' grids, every toolbar button except Save is enabled, and the list is reloaded.
                moLdcommFunc.LD_EnableChange(Me, False)
                grvwTradePlatform.OptionsBehavior.Editable = False
                grvwDpscheme.OptionsBehavior.Editable = False
                grvwCharge.OptionsBehavior.Editable = False
                grvwEmail.OptionsBehavior.Editable = False
                grvwSms.OptionsBehavior.Editable = False
                For Each cobjbutton As Object In brMainMenu.Items
                    If cobjbutton.name = "Save" Then
                        cobjbutton.enabled = False
                    Else
                        cobjbutton.enabled = True
                    End If
                Next
                mnrecpos = dnFillDisplay.Position
                Call FillDNFillDisplay()
                dnFillDisplay.Position = mnrecpos
                ' If rows remain, the first record is shown; if none remain, the controls are
                ' cleared so no stale values stay on screen.
                If moDatatable.Rows.Count <> 0 Then
                    Call DisplayRecords(Me.moDatatable.Rows(0).Item(0))
                Else
                    moLdcommFunc.LD_ClearControls(Me)
                End If
                dnFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            ' Any failure goes to CatchOperations with this form, including a server reply too
            ' short for the Substring calls.
            CatchOperations(ex, Me)
        End Try
    End Sub
    '*********************************************************************
    'To Delete Records 
    'Modf : for adding icFinancialyear 
    '*********************************************************************

    Private Sub frmProductSchemeMaster_frmDelete() Handles Me.frmDelete
        ' The role check runs before the Try, so an exception from Checkrole is not handled by
        ' this method's Catch.
        If Not (Checkrole("DELETEPRODUCTSCHEMEMASTER", "Product Scheme Master Delete")) Then Exit Sub
        Try
            ' Only an empty product code box stops the delete. This check uses the raw text, not
            ' trimmed as in the save checks.
            If ctxtProductCode.Text <> "" Then
                ' Called as in save, because the delete also sends the full parameter list,
                ' including the five detail fields.
                fillgrvwdetails()
                Dim lcErrStr As String
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "Product SchemeMaster Details", MessageBoxButtons.YesNo) = MsgBoxResult.Yes Then
                    ' The mode is set only after the user confirms, so answering No leaves it
                    ' unchanged.
                    mCucat = "D"
                    'Delete Record
                    Dim lcArray As ArrayList

                    Dim lcArr As New ArrayList
                    lcArray = lcArr

                    lcArray.Add("Oresult¥O¥C¥")
                    lcArray.Add("icUseraction¥I¥C¥" & mCucat)
                    lcArray.Add("inFinancialyear¥I¥N¥" & Val(gcFinancialyear.Substring(0, 4)))
                    lcArray.Add("icProductcode¥I¥C¥" & ctxtProductCode.Text.ToString.Trim)
                    lcArray.Add("icProductname¥I¥C¥" & ctxtProductName.Text.ToString.Trim)
                    lcArray.Add("inValidityperiod¥I¥N¥" & ctxtValidityPeriod.Text.ToString.Trim)
                    lcArray.Add("idFromdate¥I¥C¥" & ddpFromdate.DateTime.ToString("dd-MMM-yyyy"))
                    lcArray.Add("idEnddate¥I¥C¥" & ddpTodate.DateTime.ToString("dd-MMM-yyyy"))
                    lcArray.Add("inSubscriptionamt¥I¥N¥" & If(chkSubscription.Checked, ntxtSubscription.Text.Trim, 0))
                    lcArray.Add("icAccounttype¥I¥C¥" & leAccountType.Text.ToString.Trim)
                    lcArray.Add("icFirmtype¥I¥C¥" & lefirmType.Text.ToString.Trim)
                    lcArray.Add("inReversal¥I¥N¥" & If(chkReversal.Checked, 1, 0))
                    lcArray.Add("insendtomargschedule¥I¥N¥" & If(chkSendToMargin.Checked, 1, 0))
                    lcArray.Add("icPlatformfile¥I¥C¥" & lcPlatform)
                    lcArray.Add("icDpschemefile¥I¥C¥" & lcDpscheme)
                    lcArray.Add("icChargesfile¥I¥C¥" & lcCharges)
                    lcArray.Add("icEmailfile¥I¥C¥" & lcEmail)
                    lcArray.Add("icSmsfile¥I¥C¥" & lcSms)
                    lcArr = Nothing

                    lcErrStr = LD_ExecProcedure("ZENSATRO.sp_Productschememasterccm", lcArray, gcUserId, gcUserPass, gcDataString(0), 1)
                    ' Both branches show the reply after its two-character status prefix, trimmed.
                    ' Only success reloads and resets the form.
                    If lcErrStr.Substring(0, 2) <> "99" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcErrStr.Substring(2)), "Product Scheme Master Delete", MessageBoxButtons.OK)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcErrStr.Substring(2)), "Product Scheme Master Delete", MessageBoxButtons.OK)
                        Call FillDNFillDisplay()
                        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                        ' Controls are cleared before the first remaining record is shown again,
                        ' so the form stays blank when no rows are left.
                        moLdcommFunc.LD_ClearControls(Me)
                        moLdcommFunc.LD_EnableChange(Me, False)
                        If moDatatable.Rows.Count <> 0 Then
                            Call DisplayRecords(Me.moDatatable.Rows(0).Item(0))
                            Call FillGridDetails(Me.moDatatable.Rows(0).Item(0))
                        End If
                        dnFillDisplay.Enabled = True
                    End If

                Else
                    Exit Sub
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Data does not Exists for Deletion", "Delete Data Problem", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    '*********************************************************************
    'To Exit the Form
    '*********************************************************************

    Private Sub frmProductSchemeMaster_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = MsgBoxResult.Yes Then
                ' The helper references are released here, and the form closes straight after.
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                ' Re-enables this screen's entry on the main menu before the form closes.
                frmMenu.mnuProductschememaster.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    '*********************************************************************
    ' Raises the form event for the toolbar button clicked
    '********************************************************************* 

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Buttons are matched by Name, without regard to case. A name not listed here raises
            ' no event.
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
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit() 'screen exit
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    '*********************************************************************
    ' To copy the account type into the grids
    '*********************************************************************

    Private Sub leAccountType_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAccountType.EditValueChanged
        ' Copies the trimmed account type into the second column (index 1) of every row in the
        ' trade platform, DP scheme and charge grids. The email and SMS grids are left alone, and
        ' a grid with no rows is skipped.
        For i As Integer = 0 To grvwTradePlatform.RowCount - 1
            grvwTradePlatform.SetRowCellValue(i, Me.grvwTradePlatform.Columns(1), leAccountType.Text.ToString.Trim)
        Next
        For i As Integer = 0 To grvwDpscheme.RowCount - 1
            grvwDpscheme.SetRowCellValue(i, Me.grvwDpscheme.Columns(1), leAccountType.Text.ToString.Trim)
        Next
        For i As Integer = 0 To grvwCharge.RowCount - 1
            grvwCharge.SetRowCellValue(i, Me.grvwCharge.Columns(1), leAccountType.Text.ToString.Trim)
        Next

    End Sub

    '*********************************************************************
    ' Form is refreshed when datanavigator is pressed
    '********************************************************************* 

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnRecpos As Integer
        Dim lcStr As String
        Try
            lnRecpos = dnFillDisplay.Position
            ' The button type name chooses the target index. Any other button type keeps the
            ' current position and shows that record again.
            lcStr = e.Button.ButtonType.ToString()
            If lcStr = "First" Then
                lnRecpos = 0
            ElseIf lcStr = "Next" Then
                lnRecpos = lnRecpos + 1
            ElseIf lcStr = "Prev" Then
                lnRecpos = lnRecpos - 1
            ElseIf lcStr = "Last" Then
                lnRecpos = moDatatable.Rows.Count - 1
            End If
            ' Out-of-range targets are ignored. With 5 rows at position 4, Next gives 5, which
            ' fails the check, and Prev at position 0 gives -1.
            If lnRecpos >= 0 And lnRecpos <= moDatatable.Rows.Count - 1 Then
                ' Item(0) of the row is the key passed both to the header display and to the grid
                ' detail fill.
                Call DisplayRecords(moDatatable.Rows(lnRecpos).Item(0).ToString)
                Call FillGridDetails(moDatatable.Rows(lnRecpos).Item(0).ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    '*********************************************************************
    'to clear the form
    '*********************************************************************

    Private Sub frmProductSchemeMaster_frmRefresh() Handles Me.frmRefresh
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = MsgBoxResult.Yes Then
                ' Sets the mode to "R". Escape then stops raising refreshes, since only "I" and
                ' "U" trigger one.
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each cobjbutton As Object In brMainMenu.Items
                    If cobjbutton.name = "Save" Then
                        cobjbutton.enabled = False
                    Else
                        cobjbutton.enabled = True
                    End If
                Next
                mnrecpos = dnFillDisplay.Position
                Call FillDNFillDisplay()
                dnFillDisplay.Position = mnrecpos
                ' The first record is shown only when rows exist. Otherwise the controls stay
                ' cleared and the navigator's enabled state is left as it was.
                If moDatatable.Rows.Count > 0 Then
                    dnFillDisplay.Enabled = True
                    Call DisplayRecords(moDatatable.Rows(0).Item(0).ToString)
                    Call FillGridDetails(moDatatable.Rows(0).Item(0).ToString)
                End If
                grvwTradePlatform.OptionsBehavior.Editable = False
                grvwDpscheme.OptionsBehavior.Editable = False
                grvwCharge.OptionsBehavior.Editable = False
                grvwEmail.OptionsBehavior.Editable = False
                grvwSms.OptionsBehavior.Editable = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    '*********************************************************************
    'to set the form refresh when the Esc is pressed
    '*********************************************************************

    Private Sub frmProductSchemeMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape acts only while adding or editing, and the refresh it raises still asks for
            ' confirmation before clearing.
            If e.KeyCode = Keys.Escape Then
                If mCucat = "I" Or mCucat = "U" Then
                    RaiseEvent frmRefresh()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
