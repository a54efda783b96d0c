' Toolbar and keyboard handlers for the LDC telephone / CTCL terminal registration form: browse,
' search, delete, modify, export, save and close. Browse and search each build a query with
' getLDCtclTerminal, show a picker dialog and split its delimited return string. They then pass
' the first two fields to FetchDataOnDispalayByTerminalNo and to PopulatePKFieldsForSelection, in
' swapped order. Delete and modify set the shared pcopmode field ("D" or "M"), which stays in
' place for the next CallOnSave call. Save checks required fields in a fixed order and stops at
' the first blank one. Option Compare Text makes the string comparisons here case-insensitive,
' including the shortcut test in modify and the company check in delete.
Option Compare Text

Imports CCMService.Common.Logger
Imports CCMService.Common.CommonRoutine
Imports CCMService.Common

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.Xpo
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text.Json

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Browse: query mode 1 with empty filters feeds a multi-value browse dialog, and the selection
    ''' loads the record.
    ''' </summary>
    Private Sub CmdBrowse_Click() Handles Me.BrowseClick
        Try
            Dim cLDCtclTerminalQry As String = ""
            Dim RetArray() As String

            Dim frmBrowse As New FrmCommonBrowse

            cLDCtclTerminalQry = getLDCtclTerminal(gstrUserID, 1, "", "", gstrSQLFormate)
            With frmBrowse
                .pcBrowFormCap = "Browse: LDC Telephone Registration"
                .pcBrowseoption = ""
                .pcBrowQuery = cLDCtclTerminalQry
                ' The returned string is read as at least two fields joined by Cons_Delimeter, and
                ' indexes 0 and 1 are used below.
                .mbmultivalue = True
                .ShowDialog(Me)
            End With

            ' Split runs before the empty check. An empty return gives a one-element array, so the
            ' guard below is what keeps RetArray(1) from being read out of range. A non-empty
            ' return without a delimiter still throws, and the Catch reports it.
            RetArray = Split(frmBrowse.pcBrowRetString, Cons_Delimeter)

            If frmBrowse.pcBrowRetString <> "" Then
                ' The two fields go to the fetch in the order (0, 1) and to the key population in
                ' the order (1, 0); keep the order when changing either call.
                Call FetchDataOnDispalayByTerminalNo(RetArray(0), RetArray(1))
                Call PopulatePKFieldsForSelection(RetArray(1), RetArray(0))
            End If
        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Delete: runs only when CommonValidateNumb accepts the caption with "-". It then sets
    ''' pcopmode to "D" before CallOnSave.
    ''' </summary>
    Private Sub CmdDelete_Click() Handles Me.DeleteClick
        Try
            Dim Num_UnParsedSerCaption As String = "Continuous Term Contract (CTCL)No*"
            Dim mbResult As String

            If CommonValidateNumb(Num_UnParsedSerCaption, "-") Then

                ' For this company reference, the delete goes ahead with no confirmation, no
                ' success message and no grid reset.
                If pcCompanyRefID = "Contoso Brokerage" Then
                    pcopmode = "D"
                    Call CallOnSave()
                    Exit Sub
                End If

                ' Yes deletes. Cancel exits explicitly, and No falls through the If without
                ' deleting, so both leave the record alone.
                mbResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to delete the record?", "LDC Telephone Registration", MessageBoxButtons.YesNoCancel)

                If mbResult = vbYes Then

                    pcopmode = "D"
                    Call CallOnSave()

                    ' Only after the success box returns OK does the firm grid become editable
                    ' again and get rebound to dsErr.
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Record deleted successfully", "LDC Telephone Registration", MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirm.OptionsBehavior.Editable = True
                        grConFirm.DataSource = dsErr
                    Else
                        Exit Sub
                    End If

                ElseIf mbResult = vbCancel Then
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Modify: after validation, it switches the form to mode "M" and unlocks editing. Nothing is
    ''' written until save calls CallOnSave.
    ''' </summary>
    Private Sub CmdModify_Click() Handles Me.ModifyClick
        Try
            Dim UnParsedSerCaption As String = "LDC Telephone No*"

            If CommonValidateNumb(UnParsedSerCaption, "-") Then

                grVwFirm.OptionsBehavior.Editable = True
                pcopmode = "M"

                ' Controls are enabled for editing and the toolbar is disabled, so other actions
                ' cannot start mid-edit.
                Call LD_EnableChange(Me, True)
                Call LD_EnableDisableToolBar(LDBarManager, False)

                ' Any bar item whose shortcut reads as "Enter" is also disabled while editing.
                For Each item In LDBarManager.Items
                    If item.ItemShortcut = "Enter" Then item.Enabled = False
                Next
                ' These fields stay locked during a modify, so the firm, segment, leased line,
                ' user and OD CTCL values of the loaded record cannot change. The navigator is
                ' locked so the current record cannot be switched.
                CmbFirmNumber.Enabled = False
                CboMarketSegment.Enabled = False
                cTxtLeasedLineID.Enabled = False
                cTxtUserID.Enabled = False
                ' Editing starts on the first tab with the cursor in branch address 1.
                XtraTabControl1.SelectedTabPageIndex = 0
                dnFillDisplay.Enabled = False
                cTxtAddress1.Focus()
                cTxtODCtclNo.Enabled = False
            End If
        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub CmdExport_Click() Handles Me.ExportClick
        Try
            ' Exports the CTCL terminal grid view through the shared ExportGrid routine.
            Call ExportGrid(grVwCTCLTerminal, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Close: only on Yes does it mark the form as closing, re-enable the main menu entries
    ''' (including this form's own), then close.
    ''' </summary>
    Private Sub frmterminal_Close() Handles Me.ExitClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close the form?", constMessBoxCaption, MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' The flag is set before Me.Close, so it is already True when the closing events
                ' run.
                mbFormCloseOn = True

                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLdCTCLTerminal.Enabled = True
                End With

                Me.Close()
            End If
        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Search: uses query mode 3, shows the criteria dialog over the three listed fields, then
    ''' loads the selection and positions the navigator and grid on it.
    ''' </summary>
    Private Sub ButtonOnClick() Handles Me.SearchClick

        Try
            Dim frmBrwSeleCriteria As New frmCommonSearch
            Dim LDCtclQry As String = ""
            Dim SearchArray() As String
            Dim searchArr() As String

            LDCtclQry = getLDCtclTerminal(gstrUserID, 3, "", "", gstrSQLFormate)
            ' When gstrSQLFormate is "D", the query is decrypted and only the part before the
            ' first constComplexSep is used. Browse does not do this step.
            If gstrSQLFormate = "D" Then
                LDCtclQry = CCMService.Common.CommonCryptoEngine.DecryptSql(LDCtclQry, "Tclterm")
                searchArr = Split(LDCtclQry, constComplexSep)
                LDCtclQry = searchArr(0)
            End If

            With frmBrwSeleCriteria
                .pcSearchFormCap = "Search Criteria: LDC Telephone Registration"
                .StartPosition = FormStartPosition.CenterScreen
                .SearchFiledsList = "Firm Number,Telephone No,Description"

                .SearchSQL = LDCtclQry
                .ShowDialog()
            End With

            SearchArray = Split(frmBrwSeleCriteria.pcSearchRetString, Cons_Delimeter)


            If frmBrwSeleCriteria.pcSearchRetString <> "" Then
                Call FetchDataOnDispalayByTerminalNo(SearchArray(0), SearchArray(1))
                Call PopulatePKFieldsForSelection(SearchArray(1), SearchArray(0))
            End If
            ' The navigator position is taken from the dialog even when nothing was selected.
            dnFillDisplay.Position = frmBrwSeleCriteria.pnNetPosition

            If frmBrwSeleCriteria.pcSearchRetString <> "" Then
                ' The second returned field is matched against the telephoneno column to focus the
                ' grid row of the loaded record.
                grVwCTCLTerminal.FocusedRowHandle = grVwCTCLTerminal.LocateByValue("telephoneno", SearchArray(1))
            End If
        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Save: after confirmation, each required control is tested in turn. The first empty one gets
    ''' a tooltip and ends the save, so only one problem is shown per attempt.
    ''' </summary>
    Private Sub CmdSave_Click() Handles Me.SaveClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save the record?", constMessBoxCaption, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ' Only an empty Text fails a check. A value made only of spaces passes.
                If cTxtLeasedLineID.Text = "" Then
                    tliTips.ShowToolTip(cTxtLeasedLineID, "Leased Line ID can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtUserID.Text = "" Then
                    tliTips.ShowToolTip(cTxtUserID, "User ID can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAddress1.Text = "" Then
                    tliTips.ShowToolTip(cTxtAddress1, "Branch Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub


                ElseIf cTxtAddress2.Text = "" Then
                    tliTips.ShowToolTip(cTxtAddress2, "Branch Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub


                ElseIf cTxtAddress3.Text = "" Then
                    tliTips.ShowToolTip(cTxtAddress3, "Branch Address 3 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub


                ElseIf LeCity.Text = "" Then
                    tliTips.ShowToolTip(LeCity, "Branch City can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtPinCode.Text = "" Then
                    tliTips.ShowToolTip(cTxtPinCode, "Pincode can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf LeCTCLState.Text = "" Then
                    tliTips.ShowToolTip(LeCTCLState, "Branch State can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtTelephone.Text = "" Then
                    tliTips.ShowToolTip(cTxtTelephone, "Branch Telephone can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtContactPerson.Text = "" Then
                    tliTips.ShowToolTip(cTxtContactPerson, "Contact Person Name can not be Blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPSName.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPSName, "Authorised person name can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPSFatherName.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPSFatherName, "Parents,Spouse Name can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf DtAPSDOF.Text = "" Then
                    ' The date editors are checked through their Text, so an unset date counts as
                    ' blank.
                    tliTips.ShowToolTip(DtAPSDOF, "Validity Date can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPSResidential.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPSResidential, "Residential Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPSAdderess1.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPSAdderess1, "Residential Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub


                ElseIf cTxtAPSAddress2.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPSAddress2, "Residential Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPSCity.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPSCity, "Residential City can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPDPincode.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPDPincode, "Residential Pincode can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPDPermanentAdd1.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPDPermanentAdd1, "Permanent Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtPermanentAdd2.Text = "" Then
                    tliTips.ShowToolTip(cTxtPermanentAdd2, "Permanent Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPDPermanentAdd3.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPDPermanentAdd3, "Permanent Address 1 can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPDPermCity.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPDPermCity, "Permanent City can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtAPDPermntPincode.Text = "" Then
                    tliTips.ShowToolTip(cTxtAPDPermntPincode, "Permanent Pincode can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtODCtclNo.Text = "" Then
                    ' The OD CTCL number and allotted date are checked last, after all address and
                    ' authorised-person fields.
                    tliTips.ShowToolTip(cTxtODCtclNo, "OD Ctcl No can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                ElseIf DtODAlloted.Text = "" Then
                    tliTips.ShowToolTip(DtODAlloted, "OD Allotted Date can not be blank", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    Exit Sub
                Else
                    ' pcopmode is not set here, so the mode already in effect (for example "M"
                    ' from modify) applies to this save.
                    Call CallOnSave()
                End If
            End If

        Catch ex As Exception
            DisplayExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDCTCLTerminal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Each time the form gets focus, the status bar is reset.
        Call ResetStatusBar()
    End Sub

    Private Sub FrmLDCTCLTerminal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape on the form goes to ExitForm.
        If e.KeyCode = Keys.Escape Then Call ExitForm()
    End Sub
End Class
