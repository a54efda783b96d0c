' Runs the toolbar commands of a debarred-entity master form, where each bar button click raises a
' form event whose handler checks the role, sets mcUserAction ("D", "U" or "R") and, for Delete
' and Save, calls GetProcedure. Records are browsed through moDataTable, with mncount as the
' current row index kept in step with the dnFillDisplay navigator. Each displayed record is shown
' by calling DisplayRecords and then GetFirmNumberGrid, which fills the firm grid for that
' debarred code. When company setting 16 equals "0022", Load shows different fields and Edit and
' Save apply extra rules. Option Compare Text makes every string comparison here case-insensitive,
' including button names and the "Debarment action by" values.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid


Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Events"
    ''' <summary>
    ''' Deleting takes two passes when the user wants to choose firms. Assigning a DialogResult to a
    ''' String stores its numeric value, so a No answer leaves lcDeleteRow holding "7"
    ''' (DialogResult.No). The next Delete click then skips the prompt and deletes straight away,
    ''' using the rows ticked in the firm grid.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_frmDelete() Handles Me.frmDelete
        Dim lcMessageBoxResult As String
        Try
            ' Nothing happens unless Checkrole grants the delete right, and no message is shown
            ' here when it is refused.
            If Checkrole("LdDebarredmasterDel", " ") Then
                If lcDeleteRow = "7" Then
                    mcUserAction = "D"
                    GetProcedure()
                Else


                    lcMessageBoxResult = XtraMessageBox.Show("Do You want to Delete this Record From Selected Firm", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNoCancel)
                    ' The stored string is compared with the enum after conversion, so Yes, No and
                    ' Cancel each still match their own branch.
                    If lcMessageBoxResult = DialogResult.Yes Then
                        mcUserAction = "D"
                        ' The toolbar is switched to its Delete state before GetProcedure runs, so
                        ' the buttons reflect the pending delete even if the call fails.
                        moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Delete")
                        GetProcedure()

                    ElseIf lcMessageBoxResult = DialogResult.No Then

                        ' This is the only place lcDeleteRow is set in this file. The grid is then
                        ' made editable and rebound to moDTFirmNumber so rows can be ticked before
                        ' Delete is pressed again.
                        lcDeleteRow = lcMessageBoxResult
                        If XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.OK) = DialogResult.OK Then
                            grVwFirmNumber.OptionsBehavior.Editable = True
                            grConFirm.DataSource = moDTFirmNumber
                        Else
                            Exit Sub
                        End If

                    ElseIf lcMessageBoxResult = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Edit enables the form's controls but locks the key fields (firm number, entity name, PAN and
    ''' its verify button), so only the other details and the firm selection can change.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_frmEdit() Handles Me.frmEdit
        Try
            If Checkrole("LdDebarredmasterEdit", " ") Then
                mcUserAction = "U"
                moLDCommonFunction.LD_EnableChange(Me, True)
                grVwFirmNumber.OptionsBehavior.Editable = True

                ' The "Select" column lets firms be ticked while editing. Refresh turns this off
                ' again together with the "Firm" column.
                grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                CmbFirmNumber.Enabled = False
                cTxtEntityName.Enabled = False
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                dnFillDisplay.Enabled = False
                cTxtOtherActionBy.Enabled = False
                cTxtEntityName.Focus()
                ' Exit is disabled while editing. Refresh re-enables every bar item except Save,
                ' so leaving edit mode goes through Save or Refresh.
                For Each myCommand As Object In LDBarManager.Items
                    If myCommand.name = "Exit" Then
                        myCommand.enabled = False
                    End If
                Next
                If gCompanyinfo(16) = "0022" Then
                    cTxtPinCode.Enabled = False
                End If

                ' The firm grid is reloaded for the row at mncount, and the record is then
                ' redisplayed by entity name. After that, the navigator is set back to mncount so
                ' it still points at the row being edited.
                GetFirmNumberGrid(moDataTable.Rows(mncount)("cdebarredcode"), Nothing, Nothing)
                Call DisplayRecords(Nothing, Nothing, cTxtEntityName.Text)


                dnFillDisplay.Position = mncount


                cTxtPan.Enabled = False
                BtnPanVerify.Enabled = False

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    Private Sub frmLDDebarredEntityMaster_frmExcel() Handles Me.frmExcel
        Dim lcSql As String
        Try
            lcSql = ""
            ' Every column is given a readable alias that becomes the spreadsheet header. The rows
            ' are read through the cmldlink database link, and no filter is applied, so the export
            ' holds all debarred entities.
            lcSql += " select  cfirmnumber as ""FirmNumber"",caccountname as ""Account Name"", " _
                    & " caddress1 as ""Address1"", caddress2 as ""Address2"", " _
                    & "caddress3 as ""Address3"", " _
                    & "ccity as ""City"", " _
                    & " npincode as ""Pincode"", " _
                    & "ctelephone1 as ""Telephone1"", " _
                    & "ctelephone2 as ""Telephone2"", " _
                    & "dstartdate As ""Start Date"", " _
                    & " denddate as ""End Date"", CPANNUMBER as ""Pan Number"", CFIRSTNAME as ""First Name"", CSECONDNAME as ""Second Name"", " _
                    & " CLASTNAME as ""Last Name "", CREASONFORDEBARRED as ""Reason"", CDEBARMENTACTIONBY as ""Debarment Action By"", " _
                    & " COTHERDEBARMENTACTIONBY as ""Other Debarment Action By"", CDEBARREDENTRYBASIS AS ""Debarred Entry Basis"", " _
                    & " CORDERSOURCE as ""Order Source"", CORDERNO as ""Order No"", DORDERDATE as ""Order Date"", CPENALTY as ""Penalty"", " _
                    & "CCLIENTCODE as ""Client Code"", CBANKACCOUNTNUMBER AS ""Bank Ac No"", CREGISTRATIONNUMBER AS ""Registration No"" , DDATEOFBIRTH as ""DOB"", " _
                    & " CRAISEDBY as ""Raised By"", CAPPROVEDBY as ""Aprroved By"", CREMARKS " _
                    & " as ""Remarks"" " _
                    & "from tbldebarredentity@cmldlink "
            Dim dt = New DataTable
            dt = GetDataTable(lcSql)
            FrmSpreadSheet.ShowDocument(dt, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' The menu entries in frmMenu are enabled again before closing. mbFormClose is set first, so
    ''' any close handling can tell that the user confirmed the exit.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You want to Exit", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldDebarredEntityMast.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub frmLDDebarredEntityMaster_frmFind() Handles Me.frmFind
        Try
            Dim lcSearchForm As New frmCommonSearch
            Dim lcSql As String
            Dim lcStr() As String
            lcSql = ""
            lcSql += " SELECT"
            lcSql += " tbldebarredentity.CDEBARREDCODE AS ""Debarred Code"","
            lcSql += " tbldebarredentity.cfirmnumber   AS ""Firm Number"","
            lcSql += " tbldebarredentity.caccountname  AS ""Entity Name"",cpannumber as ""Pan Number"""
            ' This query lists the entities for the search dialog, and the dialog adds the user's
            ' criteria and the ORDER BY clause.
            lcSql += " from tbldebarredentity@cmldlink"


            With lcSearchForm
                .pcSearchFormCap = "Find : Debarred Master Details"
                .StartPosition = FormStartPosition.CenterParent
                ' Each search field is written as "caption§column", and the fields are separated
                ' by "¥". The returned row uses the same "¥" separator.
                .SearchFiledsList = "Debarred Code§TBLDEBARREDENTITY.CDEBARREDCODE" + "¥" + _
                                    "Firm Number§TBLDEBARREDENTITY.cfirmnumber" + "¥" + _
                                    "Account Name§TBLDEBARREDENTITY.caccountname" + "¥" + _
                                    "Pan Number§TBLDEBARREDENTITY.cpannumber"
                .SearchSQL = lcSql
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = " order by caccountname"
                .ShowDialog()
            End With
            ' The returned string is split into debarred code, firm number and entity name, in the
            ' order of the SELECT. For example, "D01¥F1¥ABC" gives lcStr(0) = "D01", lcStr(1) =
            ' "F1" and lcStr(2) = "ABC".
            lcStr = Split(lcSearchForm.pcSearchRetString, "¥")
            ' The navigator is moved to the dialog's position before the result is checked, so it
            ' moves even when nothing was chosen.
            Me.dnFillDisplay.Position = lcSearchForm.pnNetPosition
            ' The fields are read only when the search returned a row, because an empty string
            ' splits into a single element and lcStr(1) would fail.
            If lcSearchForm.pcSearchRetString <> "" Then
                Call DisplayRecords(lcStr(0), lcStr(1), lcStr(2))
                GetFirmNumberGrid(lcStr(0), Nothing, lcStr(1))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Refresh gets the confirmation prompt from both the Refresh event and the Escape key. It
    ''' clears and disables the controls, then returns to the first row of moDataGrid.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_frmRefresh() Handles Me.frmRefresh
        Try
            If XtraMessageBox.Show("Do You Want to Refresh", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mcUserAction = "R"
                moLDCommonFunction.LD_ClearControls(Me)
                moLDCommonFunction.LD_EnableChange(Me, False)
                ' Save stays disabled after a refresh, and every other bar item, including Exit,
                ' becomes usable again.
                For Each myCommand As Object In LDBarManager.Items
                    If myCommand.Name = "Save" Then
                        myCommand.enabled = False
                    Else
                        myCommand.enabled = True
                    End If
                Next
                dnFillDisplay.Enabled = True
                ' The first row of moDataGrid is shown when it has any rows. The keys are the
                ' search aliases, not the table column names.
                If moDataGrid.Rows.Count > 0 Then DisplayRecords(moDataGrid.Rows(0)("Debarred Code"), moDataGrid.Rows(0)("Firm Number"), moDataGrid.Rows(0)("Entity Name"))
                grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = False
                grVwFirmNumber.Columns("Firm").OptionsColumn.AllowEdit = False
                If moDataGrid.Rows.Count > 0 Then GetFirmNumberGrid(moDataGrid.Rows(0)("Debarred Code"), Nothing, Nothing)
                grVwDebarredEntity.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure shows its message or tooltip and leaves
    ''' without saving. Entity name is required only when inserting ("I"), because Edit locks that
    ''' field.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_frmSave() Handles Me.frmSave
        Dim lcMessageBoxResult As String
        Try
            lcMessageBoxResult = XtraMessageBox.Show("Do You want to Save this Record ? ", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo)
            lbIsSave = True
            If lcMessageBoxResult = DialogResult.Yes Then
                If cTxtEntityName.Text = "" And mcUserAction = "I" Then
                    XtraMessageBox.Show("Entity Name Can not be Blank", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo)
                    cTxtEntityName.Focus()
                    Exit Sub
                ElseIf DtStartDate.Text = "" Then
                    XtraMessageBox.Show("Start Date Can not be blank", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo)
                    DtStartDate.Focus()
                    Exit Sub
                ElseIf DtEndDate.Text = "" Then
                    XtraMessageBox.Show("End Date Can not be Blank", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo)
                    DtEndDate.Focus()
                    Exit Sub
                ElseIf cTxtPan.Text = "" And cmbDebActionBy.Text = "Internal Risk Assessment" Then
                    XtraMessageBox.Show("Pan Number Can not be Blank", "ZENSATRO -Debarred Entity Master", MessageBoxButtons.YesNo)
                    cTxtPan.Focus()
                    Exit Sub
                End If
                ' These extra rules apply only to insert and update under company setting "0022".
                ' The order number is required only for "Regulatory"; client code, raised by and
                ' approved by only for "Internal Risk Assessment"; reason and PAN name for either.
                If gCompanyinfo(16) = "0022" And (mcUserAction = "I" Or mcUserAction = "U") Then
                    If cmbDebActionBy.Text = "" Then
                        moccmToolTip.ShowToolTip(cmbDebActionBy, " Debarred Action By Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf cTxtDebEntryBasis.Text = "" Then
                        moccmToolTip.ShowToolTip(cTxtDebEntryBasis, " Debarred Entry Basis Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf cTxtOrderSource.Text = "" Then
                        moccmToolTip.ShowToolTip(cTxtOrderSource, " Order Source Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf cTxtOrderNo.Text = "" And cmbDebActionBy.Text = "Regulatory" Then
                        moccmToolTip.ShowToolTip(cTxtOrderNo, " Order Number Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf cTxtClientcode.Text = "" And cmbDebActionBy.Text = "Internal Risk Assessment" Then
                        moccmToolTip.ShowToolTip(cTxtClientcode, " Client Code Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf cTxtRaisedBy.Text = "" And cmbDebActionBy.Text = "Internal Risk Assessment" Then
                        moccmToolTip.ShowToolTip(cTxtRaisedBy, " Raised By Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf cTxtApprovedBy.Text = "" And cmbDebActionBy.Text = "Internal Risk Assessment" Then
                        moccmToolTip.ShowToolTip(cTxtApprovedBy, " Approved By Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf (cmbDebActionBy.Text = "Regulatory" Or cmbDebActionBy.Text = "Internal Risk Assessment") And cTxtReason.Text = "" Then
                        moccmToolTip.ShowToolTip(cTxtReason, "Reason Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    ElseIf (cmbDebActionBy.Text = "Regulatory" Or cmbDebActionBy.Text = "Internal Risk Assessment") And cTxtPanName.Text = "" Then
                        moccmToolTip.ShowToolTip(cTxtPanName, "Pan Name Cannot be left Blank.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                End If
                If mcUserAction = "I" Then
                    GetProcedure()
                Else
                    GetProcedure()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Escape raises the same event as the Refresh command, so the refresh prompt still decides
    ''' whether anything is cleared.
    ''' </summary>
    Private Sub frmLDDebarredEntityMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                RaiseEvent frmRefresh()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmLDDebarredEntityMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lcToolBar As ArrayList
        Try
            ' Under setting "0022", the PAN label, text box and verify button are disposed. Other
            ' companies instead get LayoutControlGroup4 moved to the layout customization list.
            If gCompanyinfo(16) = "0022" Then
                LabelControl27.Dispose()
                ctxtPanNumber.Dispose()
                BtnVerify.Dispose()
            Else
                LayoutControlGroup4.HideToCustomization()
            End If
            lcToolBar = New ArrayList
            Top = 0
            Left = 0
            ' Each entry is a caption with "&" before its access key, followed by "$" and a number
            ' that LD_ToolBar reads. The captions without "&" become the item names tested in
            ' LDBarManager_ItemClick, for example "Ex&cel" becomes "Excel".
            lcToolBar.Add("&Add$0")
            lcToolBar.Add("&Edit$1")
            lcToolBar.Add("&Delete$2")
            lcToolBar.Add("&Save$3")
            lcToolBar.Add("Ex&cel$4")
            lcToolBar.Add("&Find$5")
            lcToolBar.Add("&Browse$6")
            lcToolBar.Add("E&xit$7")

            moLdToolBar.LD_ToolBar(Me, LDBarManager, Bar1, lcToolBar)
            ' The navigator, the main grid and the firm list are filled before any record is
            ' displayed. The first row is shown only when moDataTable has rows.
            FillDnFillDisplay()
            FillGridDetails()

            GetAllFirmNumber()
            If moDataTable.Rows.Count > 0 Then
                Call DisplayRecords(moDataTable.Rows(0)(0).ToString, moDataTable.Rows(0)(1), Nothing)
                GetFirmNumberGrid(moDataTable.Rows(0)("cdebarredcode"), Nothing, Nothing)
            End If
            moLDCommonFunction.LD_EnableChange(Me, False)
            ' The Save button starts disabled until Add or Edit changes the toolbar state.
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            grConDebbaredEntity.Focus()
            WaitForm.Instance("Loading...", Nothing) = False
            ' These date defaults are set after the first record has been displayed.
            DtStartDate.DateTime = Today.Date
            DtOrderDate.DateTime = Today.Date
            ' The end date defaults to 31 December 2999, independent of the regional date format.
            DtEndDate.DateTime = New Date(2999, 12, 31)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Each bar item is matched by name, with case ignored, to the form event it raises. An item
    ''' with any other name does nothing.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            End If
            If e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            End If
            If e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            End If
            If e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            End If
            If e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
            If e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            End If
            If e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            End If
            If e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The new index starts from the navigator's Position and is moved by the button type. For
    ''' example, Position 3 with Next gives mncount 4, and Last gives Rows.Count - 1. Any other
    ''' button type keeps Position.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lcCommand As String
        Try
            mncount = dnFillDisplay.Position
            lcCommand = e.Button.ButtonType.ToString
            If lcCommand = "First" Then
                mncount = 0
            ElseIf lcCommand = "Previous" Then
                mncount -= 1

            ElseIf lcCommand = "Next" Then
                mncount += 1
            ElseIf lcCommand = "Last" Then
                mncount = moDataTable.Rows.Count - 1
            End If


            ' mncount is not clamped here. An index outside moDataTable, such as -1 after Previous
            ' on the first row, raises an exception that the Catch passes to CatchOperations.
            DisplayRecords(moDataTable.Rows(mncount)("cdebarredcode").ToString, moDataTable.Rows(mncount)("cfirmnumber").ToString, moDataTable.Rows(mncount)("caccountname").ToString)
            GetFirmNumberGrid(moDataTable.Rows(mncount)("cdebarredcode").ToString, moDataTable.Rows(mncount)("caccountname").ToString, moDataTable.Rows(mncount)("cfirmnumber").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
End Class
