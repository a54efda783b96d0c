' Runs the CTCL terminal activation form: its toolbar clicks raise the form's own events, and the
' handlers in this file run browse, find, edit, delete, save, Excel export and exit. Browse and
' Find both query tblctclactivation@cmldlink through a common dialog and take the firm number and
' CTCL ID from its return string. They then call DisplayRecord(firm, CTCL ID) and
' GetFirmNumberGrid(CTCL ID, firm), which take the two keys in opposite order. Edit, Save and
' Delete share state through mcUserAct, which is set before the common GetProcedure call. Option
' Compare Text makes every string comparison here case-insensitive, including the toolbar item
' names and the empty-string checks.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the common browse grid over all activation columns and loads the row the user picks.
    ''' Firm Number and CTCL ID are the first two columns, so the comma-split return string holds
    ''' them at index 0 and 1.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcQuery As String
            Dim laBrow() As String
            lcQuery = ""
            Dim loBrow As New FrmCommonBrowse
            lcQuery += " select tblctclactivation.cfirmnumber as ""Firm Number"","
            lcQuery += " tblctclactivation.cctclidnoalloted as ""CTCL ID No"","
            lcQuery += " tblctclactivation.cmarketsegment as ""Market Segement"","
            lcQuery += " tblctclactivation.cvsatleasedlineid as ""VSAT/Leased Line ID"","
            lcQuery += " tblctclactivation.cuserid as ""User ID"","
            lcQuery += " tblctclactivation.cctcladdress1 as ""Address"","
            lcQuery += " tblctclactivation.cctcladdress2 as ""Address"","
            lcQuery += " tblctclactivation.cctcladdress3 as ""Address"","
            lcQuery += " tblctclactivation.cctclcity as ""City"","
            lcQuery += " tblctclactivation.nctclpincode as ""Pincode"","
            lcQuery += " tblctclactivation.cstate as ""State"","
            lcQuery += " tblctclactivation.ctelephoneno1 as ""Telephone"","
            lcQuery += " tblctclactivation.cfaxnumber as ""Fax Number"","
            lcQuery += " tblctclactivation.cemailid as ""Email ID"","
            lcQuery += " tblctclactivation.ccontactperson as ""Contact Person"","
            lcQuery += " tblctclactivation.cdesignation as ""Designation"","
            lcQuery += " tblctclactivation.cconnectivitymode as ""Connectivity Mode"","
            lcQuery += " tblctclactivation.capprovedpersonusingctcl as ""Approved Person"","
            lcQuery += " tblctclactivation.cfathername as ""Father Name"","
            lcQuery += " tblctclactivation.ddateofbirth as ""Date of Birth"","
            lcQuery += " tblctclactivation.cresidentialaddress1 as ""Residential Address"","
            lcQuery += " tblctclactivation.cresidentialaddress2 as ""Residencial Address"","
            lcQuery += " tblctclactivation.cresidentialaddress3 as ""Residencial Address"","
            lcQuery += " tblctclactivation.cresidentialaddress4 as ""City"","
            lcQuery += " tblctclactivation.nresidentialpincode as ""Pincode"","
            lcQuery += " tblctclactivation.cpermanentaddress1 as ""Pemanent Address"","
            lcQuery += " tblctclactivation.cpermanentaddress2 as ""Permanent Address"","
            lcQuery += " tblctclactivation.cpermanentaddress3 as ""Permanent Address"","
            lcQuery += " tblctclactivation.cpermanentaddress4 as ""City"","
            lcQuery += " tblctclactivation.npermanentpincode as ""Pincode"","
            lcQuery += " tblctclactivation.ctradingmemberrelation as ""Relation"","
            lcQuery += " tblctclactivation.dctclidallotementdate as ""CTCL ID Allotement Date"","
            lcQuery += " tblctclactivation.cctclidstatus as ""ID Status"","
            lcQuery += " tblctclactivation.dctcliddisabledate as ""Disable Date"","
            lcQuery += " tblctclactivation.cnatureofpayment as ""Nature of Payment"","
            lcQuery += " tblctclactivation.cncfmregistration as ""NCFM Reg"","
            lcQuery += " tblctclactivation.dncfmvalidupto as ""Valid Upto"","
            lcQuery += " tblctclactivation.cctclidpurpose as ""Purpose"","
            lcQuery += " tblctclactivation.cnameofsubbroker as ""Name of Sub-Broker"","
            lcQuery += " tblctclactivation.csubbrokersebiregno as ""Sebi Regn #"","
            lcQuery += " tblctclactivation.cauthorisedpersonname as ""Authorised Person"","
            lcQuery += " tblctclactivation.cmapindetails as ""Mapin Details"""
            lcQuery += " from tblctclactivation@cmldlink"

            ' ShowDialog(Me) is modal, so pcBrowRetString is read only after the user closes the
            ' browse form.
            With loBrow
                .pcBrowFormCap = " Browse : CTCL Terminal"
                .pcBrowQuery = lcQuery
                .mbmultivalue = True
                .ShowDialog(Me)
            End With
            ' Split runs before the empty check, which is harmless because an empty return is
            ' never indexed. A non-empty return without a comma makes laBrow(1) throw, and
            ' CatchOperations handles it.
            laBrow = Split(loBrow.pcBrowRetString, ",")

            If loBrow.pcBrowRetString <> "" Then
                ' DisplayRecord takes (firm, CTCL ID) while GetFirmNumberGrid takes (CTCL ID,
                ' firm), so the two calls pass the same values in swapped order.
                DisplayRecord(laBrow(0), laBrow(1))
                GetFirmNumberGrid(laBrow(1), laBrow(0))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the current record once the LdBackTerminalDel role check passes, either for all
    ''' firms or by sending the user to pick a firm row. The actual delete is GetProcedure run with
    ''' mcUserAct set to "D".
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmDelete() Handles Me.frmDelete

        Try
            Dim StrMsg As String
            If Checkrole("LdBackTerminalDel", " ") = True Then

                ' When lcDeleteRow holds "7", the all-firms prompt is skipped and the delete goes
                ' straight to GetProcedure.
                If lcDeleteRow = "7" Then
                    mcUserAct = "D"
                    GetProcedure()
                    Exit Sub
                End If
                ' StrMsg is a String that receives the DialogResult. The checks below compare it
                ' numerically with the Windows Forms enum values Yes = 6, No = 7 and Cancel = 2.
                StrMsg = XtraMessageBox.Show("Do You want Delete this Record from all Firms.", "ZENSATRO - CTCL Activation Details ", Windows.Forms.MessageBoxButtons.YesNoCancel)
                If StrMsg = 6 Then
                    mcUserAct = "D"
                    GetProcedure()

                ElseIf StrMsg = 7 Then
                    ' Answering No makes the firm grid editable and rebinds it to moDTFirmNumber
                    ' so a single firm row can be chosen. No delete happens on this path.
                    If XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - CTCL Activation Details ", Windows.Forms.MessageBoxButtons.OK) = DialogResult.OK Then
                        grVwFirm.OptionsBehavior.Editable = True
                        grConFirm.DataSource = moDTFirmNumber
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                ElseIf StrMsg = 2 Then
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Switches the form into update mode (mcUserAct "U") behind the LdBackTerminalEdit role check.
    ''' Save later relies on this value because it does not set mcUserAct itself.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmEdit() Handles Me.frmEdit
        Try
            If Checkrole("LdBackTerminalEdit", " ") = True Then
                grVwFirm.OptionsBehavior.Editable = True
                mcUserAct = "U"
                moldCommonFun.LD_EnableChange(Me, True)
                moldTool.LD_EnableDisableToolBar(LDBarManager, "Edit")
                ' Exit is disabled while editing, so leaving the form has to wait until the
                ' toolbar state changes again. Option Compare Text makes the "Exit" match
                ' case-insensitive.
                For Each lcItem As Object In LDBarManager.Items
                    If lcItem.name = "Exit" Then
                        lcItem.enabled = False
                    End If
                Next
                ' These disables come after LD_EnableChange(Me, True), so they override it. Firm
                ' number, market segment, leased line ID, user ID and CTCL ID number stay
                ' read-only during an edit.
                CmbFirmNumber.Enabled = False
                CboMarketSegment.Enabled = False
                cTxtLeasedLineID.Enabled = False
                cTxtUserID.Enabled = False
                XtraTabControl1.SelectedTabPageIndex = 0
                Call GetAllFirmNumber()
                ' The data navigator is disabled so the current record cannot change while it is
                ' being edited.
                dnFillDisplay.Enabled = False
                cTxtAddress1.Focus()
                cTxtODCtclNo.Enabled = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Sends the CTCL terminal grid view to the shared spreadsheet form.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmExcel() Handles Me.frmExcel
        Try
            FrmSpreadSheet.ShowDocument(grVwCTCLTerminal, Me, True, Nothing, Nothing, False, False, False)
            Exit Sub

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then sets mbclose before Me.Close so the flag is already True while
    ''' the form closes. It also re-enables the main menu items, including mnuLdCTCLTerminal.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You want to Exit", "ZENSATRO - CTCL Activation Details", Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbclose = True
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
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common search dialog on a smaller column set and jumps to the chosen record in the
    ''' fields, the navigator and the grid.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmFind() Handles Me.frmFind
        Try
            Dim lcQuery As String
            Dim loSearch As New frmCommonSearch
            Dim laSearch() As String

            lcQuery = ""
            lcQuery += " select tblctclactivation.cfirmnumber as ""Firm Number"","
            lcQuery += " tblctclactivation.cctclidnoalloted as ""CTCL ID"","
            lcQuery += " tblctclactivation.cmarketsegment as ""Market Segment"","
            lcQuery += " tblctclactivation.cuserid as ""User ID"","
            lcQuery += "  tblctclactivation.cexchcode as ""Exchange Code"""
            lcQuery += " from tblctclactivation@cmldlink"

            With loSearch
                .pcSearchFormCap = "Find : CTCL Terminal  "
                .StartPosition = FormStartPosition.CenterScreen
                ' Each entry is "caption§column" and entries are separated by "¥". For example,
                ' "User ID§tblctclactivation.cuserid" lets the user search by User ID on that
                ' column.
                .SearchFiledsList = "Firm Number§tblctclactivation.cfirmnumber¥Exchange Code§tblctclactivation.cexchcode¥Market Segment§tblctclactivation.cmarketsegment¥User ID§tblctclactivation.cuserid¥CTCL ID§tblctclactivation.cctclidnoalloted"
                .SearchSQL = lcQuery
                .ShowDialog()
            End With
            ' The search result is split on "¥" rather than on a comma. Index 0 is the firm number
            ' and index 1 is the CTCL ID, matching the column order of the query.
            laSearch = Split(loSearch.pcSearchRetString, "¥")

            If loSearch.pcSearchRetString <> "" Then
                DisplayRecord(laSearch(0), laSearch(1))
                GetFirmNumberGrid(laSearch(1), laSearch(0))
                ' pnNetPosition moves the navigator, and LocateByValue on the "CTCL ID" column
                ' moves the grid focus to the row whose CTCL ID matches the search result.
                dnFillDisplay.Position = loSearch.pnNetPosition
                grVwCTCLTerminal.FocusedRowHandle = grVwCTCLTerminal.LocateByValue("CTCL ID", laSearch(1))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes confirmation, checks the required fields one at a time in screen order. The
    ''' first empty field gets an exclamation tooltip and the save stops, so only one missing field
    ''' is reported per attempt.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_frmSave() Handles Me.frmSave
        Try
            If XtraMessageBox.Show("Do You want to Save", "ZENSATRO - CTCL Activation Details", Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' The checks compare Text with "" only, so a field holding spaces counts as
                ' filled.
                If cTxtLeasedLineID.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtLeasedLineID, "VSAT/Leased Line ID Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtUserID.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtUserID, "User ID cannot be left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAddress1.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAddress1, "Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAddress2.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAddress2, "Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAddress3.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAddress3, " Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If LeCity.Text = "" Then
                    moCcmToolTip.ShowToolTip(LeCity, "City Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtPinCode.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtPinCode, "Pincode Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If LeCTCLState.Text = "" Then
                    moCcmToolTip.ShowToolTip(LeCTCLState, "State Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtTelephone.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtTelephone, "Telephone No Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtContactPerson.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtContactPerson, "Contact Person Name Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPSName.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPSName, "Approved Person Using CTCL Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPSFatherName.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPSFatherName, "Approved Person's Father Name cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If DtAPSDOF.Text = "" Then
                    moCcmToolTip.ShowToolTip(DtAPSDOF, "Approved Person's date Of Birth Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPSResidential.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPSResidential, "Residential Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPSAdderess1.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPSAdderess1, "Residential Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPSAddress2.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPSAddress2, "Residential Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPSCity.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPSCity, "Residential Address City Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPDPincode.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPincode, "Residential Address  Pincode Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPDPermanentAdd1.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPermanentAdd1, "Permanent Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtPermanentAdd2.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtPermanentAdd2, "Permanent Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If

                If cTxtAPDPermanentAdd3.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPermanentAdd3, "Permanent Address Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPDPermCity.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPermCity, "Permanent Address City Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtAPDPermntPincode.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtAPDPermntPincode, "Permanent Address Pincode Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If cTxtODCtclNo.Text = "" Then
                    moCcmToolTip.ShowToolTip(cTxtODCtclNo, "CTCL ID No Alloted Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                If DtODAlloted.Text = "" Then
                    moCcmToolTip.ShowToolTip(DtODAlloted, "CTCL Id Alloted Date Cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
                    Exit Sub
                End If
                ' Reached only when every check above passes. GetProcedure then runs with whatever
                ' mcUserAct Edit or Add last set.
                GetProcedure()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reruns GetState each time the form gets focus, on top of the call in Load.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        GetState()
    End Sub
    Private Sub FrmLDCTCLTerminal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown


        ' Escape only repaints the form through Refresh. It does not cancel an edit or reload any
        ' data.
        If e.KeyCode = Keys.Escape Then
            Me.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Builds the toolbar, fills the lookups, puts the form in view mode and shows the first
    ''' navigator record. Any failure goes to CatchOperations.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.Left = 0
            Me.Top = 0
            Dim laButton As New ArrayList
            ' Each button entry is "caption$index", with & marking the access key in the caption.
            ' For example, "&Save$3" is Save at position 3.
            laButton.Add("&Add" + "$" + "0")
            laButton.Add("&Edit" + "$" + "1")
            laButton.Add("&Delete" + "$" + "2")
            laButton.Add("&Save" + "$" + "3")
            laButton.Add("Ex&cel" + "$" + "4")
            laButton.Add("&Find" + "$" + "5")
            laButton.Add("&Browse" + "$" + "6")
            laButton.Add("E&xit" + "$" + "7")

            ' GetState and GetAllFirmNumber run before the toolbar and display calls, so their
            ' lists are filled before the first record is shown.
            Call GetState()
            Call GetAllFirmNumber()

            grVwFirm.OptionsBehavior.Editable = False
            moldTool.LD_ToolBar(Me, LDBarManager, Bar1, laButton)
            ' Controls are disabled and the toolbar is put in its "Save" state, so the form opens
            ' read-only until Edit is pressed.
            moldTool.LD_EnableDisableToolBar(LDBarManager, "Save")
            moldCommonFun.LD_EnableChange(Me, False)

            Call GetDataNavigator()
            ' Rows(0) assumes GetDataNavigator returned at least one row. With an empty table this
            ' throws, CatchOperations runs, and the WaitForm close on the last line of the Try is
            ' skipped.
            DisplayRecord(moDataNavigator.Rows(0).Item("Firm Number").ToString, moDataNavigator.Rows(0).Item("CTCL ID").ToString)
            Call GetCTCLGrid()
            ' Nothing is passed for the firm argument here, unlike Browse and Find, which pass the
            ' selected firm number.
            Call GetFirmNumberGrid(moDataNavigator.Rows(0).Item("CTCL ID").ToString, Nothing)
            CmbFirmNumber.Focus()


            XtraTabControl1.SelectedTabPage = XtraTabPage1
            ' Setting WaitForm.Instance to False is the last step, so the wait form stays up until
            ' every load step above has succeeded.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Maps each toolbar item to one of the form's events by item name, so adding a button needs
    ''' both a laButton entry in Load and a branch here. Names are compared case-insensitively under
    ''' Option Compare Text, and an unmatched name does nothing.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
End Class
