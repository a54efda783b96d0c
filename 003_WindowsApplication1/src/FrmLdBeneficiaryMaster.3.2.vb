' Form code for keeping beneficiary account records across firms. The toolbar handlers set the
' mode flag mcuact to "I", "U" or "D" and switch which controls can be edited. GetProcedure reads
' that flag, checks the input, builds the parameter list, calls the stored procedure, reloads the
' navigator and grids, and then sets the flag to "R". The product category and margin exchange
' lookups are filled from linked database tables. The browse handler and FocusProperRow_GrvAlldata
' move grid focus to a chosen record. Option Compare Text makes every string "=" here
' case-insensitive, including the mode tests and the LINQ filters.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports LdSchil.ModDataCall
Imports LdSchil.GeneralModule
Imports LdSchil
Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Saves the current mode's change. Update and delete take firms from the ticked rows of the
    ''' firm grid, and insert takes the firm from CmbFirmName. An "Exit Sub" before the procedure
    ''' call leaves mcuact unchanged, so the user can correct the input and save again.
    ''' </summary>
    Private Sub GetProcedure()
        Dim Oresult As String = ""
        Try
            Dim apptdt As String
            Dim lcFirmNumber As String
            apptdt = ""
            lcFirmNumber = ""


            'Select Firm Number from grid
            Dim ll As Integer
            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
            ' Builds a comma-terminated list of the ticked firms. For example, ticking F1 and F2
            ' gives "F1,F2,". Rows whose Select value is not 1 are skipped.
            For ll = 0 To grVwFirmNumber.RowCount - 1
                If grVwFirmNumber.GetRowCellValue(ll, "Select") = 1 Then
                    lcFirmNumber = lcFirmNumber & grVwFirmNumber.GetRowCellValue(ll, "FirmNumber").ToString & ","
                End If
            Next ll

            'DP Validatation for Upadte record

            If mcuact = "U" Then
                Dim lcQuery1 As String
                Dim lcError As String = ""
                Dim mDatatbleupdate As DataTable

                lcQuery1 = ""

                ' The empty check only runs in update mode. Calling Substring with Length - 1 on
                ' an empty list would throw.
                If lcFirmNumber = "" Then
                    XtraMessageBox.Show("Select Firm Number from grid.")
                    Exit Sub
                End If

                lcQuery1 += " select trim(tbldepo.cdpcode) as ""DP Id"" from ldbo.TBLDEPOSITORYMASTER@cmldlink tbldepo where tbldepo.cfirmnumber in "
                ' Drops the trailing comma, doubles any quotes, and turns each comma into "','" to
                ' build an IN list. For example, "F1,F2," becomes ('F1','F2').
                lcQuery1 += String.Format("('{0}')", (lcFirmNumber.Substring(0, lcFirmNumber.Length - 1).Replace("'", "''").Replace(",", "','")))
                lcQuery1 += String.Format(" and trim(tbldepo.cdpcode) = '{0}'", cTxtBeneficiaryId.Text.Trim.Replace("'", "''"))

                mDatatbleupdate = New DataTable

                mDatatbleupdate = LD_DataTable(lcQuery1, gcUserId, gcUserPass, gcDataString(0), lcError)

                ' The update stops when none of the ticked firms has a row for the beneficiary's
                ' DP id in the depository master.
                If mDatatbleupdate.Rows.Count = 0 Then
                    XtraMessageBox.Show("Beneficiary Dp ID does not exist in Selected Firm.")
                    Exit Sub
                End If
            End If

            'End Validattion 

            If mcuact = "I" Then
                ' Any mode other than "I", update included, shows the "Deleting..." caption.
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Deleting...", Me) = True
            End If




            'Insert DETAILS 
            Dim lcUserStr As New ArrayList

            lcUserStr.Clear()
            lcUserStr.Add("Oresult¥O¥C¥")
            lcUserStr.Add("icuseraction¥I¥C¥" & mcuact)

            If mcuact = "I" Then
                ' Insert sends the single combo firm with a trailing comma, so the value has the
                ' same shape as the comma-terminated grid list.
                lcUserStr.Add("icfirmnumber¥I¥C¥" & CmbFirmName.EditValue & ",")
            Else
                lcUserStr.Add("icfirmnumber¥I¥C¥" & lcFirmNumber)
            End If

            lcUserStr.Add("icfinancialyear¥I¥C¥" & gcFinancialyear)
            lcUserStr.Add("icbendpcode¥I¥C¥" & cTxtBenCode.EditValue)
            lcUserStr.Add("icbendpid¥I¥C¥" & cTxtBeneficiaryId.Text)
            lcUserStr.Add("icdescription¥I¥C¥" & cTxtAccDescription.Text)
            ' Checkbox states go to the procedure as "Y"/"N" for the margin flag and as "1"/"0"
            ' for the numeric flags.
            lcUserStr.Add("icmarginaccount¥I¥C¥" & IIf(ChkMarginAcc.EditValue = True, "Y", "N"))
            lcUserStr.Add("icsegment¥I¥C¥" & CmbSegmentSelection.Text)
            lcUserStr.Add("inproductcode¥I¥N¥" & LeProductCategory.EditValue.ToString)
            lcUserStr.Add("innbfcapprovedscrips¥I¥N¥" & IIf(ChkNBFCApproved.EditValue = True, "1", "0"))
            lcUserStr.Add("icmarginexchangecode¥I¥C¥" & LeMarginExchange.Text)

            lcUserStr.Add("inpledgeaccountt¥I¥N¥" & IIf(ChkPledgeAccount.EditValue = True, "1", "0"))
            lcUserStr.Add("incmaccountt¥I¥N¥" & IIf(chkCMaccount.EditValue = True, "1", "0"))

            ' The wait form is hidden before the procedure runs, so the result message boxes below
            ' are not covered by it.
            WaitForm.Instance("Loading...", Nothing) = False

            Oresult = LD_ExecProcedure("ZENSATRO.SP_LDBeneficiaryMaster", lcUserStr, gcUserId, gcUserPass, gcDataString(0), 1)

            ' A result that starts with "99" is treated as success. In both cases the text from
            ' index 3 on is shown, so "99|Saved" displays "Saved". On any other prefix the method
            ' stops before the reload.
            If Not Oresult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Oresult.Substring(3), "ZENSATRO -Beneficiary Master", MessageBoxButtons.OK)
                Exit Sub
            End If
            XtraMessageBox.Show(Oresult.Substring(3), "ZENSATRO -Beneficiary Master", MessageBoxButtons.OK)

            ' After the reload, delete shows the first remaining row, update shows the row at the
            ' navigator position, and insert shows the keys just entered.
            FillDataNavigator()
            FillGrid()
            If mcuact = "D" Then
                If moDataTable.Rows.Count > 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item("Cfirmnumber"), moDataTable.Rows(0).Item("Cbendpcode"), moDataTable.Rows(0).Item("Cbendpid"))
                End If
            ElseIf mcuact = "U" Then
                DisplayRecords(moDataTable.Rows(dnFillDisplay.Position).Item("Cfirmnumber"), moDataTable.Rows(dnFillDisplay.Position).Item("Cbendpcode"), moDataTable.Rows(dnFillDisplay.Position).Item("Cbendpid"))
            ElseIf mcuact = "I" Then
                DisplayRecords(CmbFirmName.EditValue, cTxtBenCode.Text, cTxtBeneficiaryId.Text)
            End If
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            moldCommonFunction.LD_EnableChange(Me, False)
            dnFillDisplay.Enabled = True
            ' "R" marks the form as browsing again. The Select column is locked and the firm grid
            ' is reloaded for the current beneficiary and firm.
            mcuact = "R"
            grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = False
            GetFirmNumberGrid(cTxtBenCode.Text, CmbFirmName.EditValue)
            Exit Sub

        Catch ex As Exception
            ' Hides the wait form so an error does not leave it open over the form.
            WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the product category lookup. In insert and update modes it is limited to the firm
    ''' chosen in CmbFirmName. In other modes all products are loaded, with an extra Firm column.
    ''' </summary>
    Private Sub GetProductCategory()
        Dim lcProdcutfilter As String = ""
        Dim lnInd As Integer = 0
        Dim loProductRepository As DevExpress.XtraEditors.LookUpEdit

        Try
            lcProdcutfilter = CmbFirmName.EditValue


            Dim mDatatble As New DataTable
            Dim lcQuery As String = ""
            Dim lcError As String = ""

            lcQuery = ""

            If mcuact = "I" Or mcuact = "U" Then

                lcQuery += " select tblpro.nproductcode as ""ProductCode"",tblPro.cproductdescription as ""Description""  from ldbo.tblproductinformation@cmldlink tblPro where tblpro.CFIRMNUMBER in "
                If lnInd > 1 Then
                    lcQuery += String.Format("('{0}')", (lcProdcutfilter.Substring(0, lcProdcutfilter.Length - 1).Replace("'", "''").Replace(",", "','")))

                Else
                    ' Removes commas and doubles quotes in the combo value before wrapping it in
                    ' an IN list. For example, "F1," gives ('F1').
                    lcQuery += String.Format("('{0}')", (Replace(Replace(lcProdcutfilter, "'", "''"), ",", "")))

                End If


            Else
                lcQuery += " select tblpro.nproductcode as ""ProductCode"",tblPro.cproductdescription as ""Description"" ,tblPro.cfirmnumber as ""Firm"" from ldbo.tblproductinformation@cmldlink tblPro "
            End If

            mDatatble = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)

            loProductRepository = Me.LeProductCategory

            ' The lookup's data source is replaced only when rows come back. An empty result keeps
            ' whatever list was bound before.
            If mDatatble.Rows.Count > 0 Then
                loProductRepository.Properties.DataSource = mDatatble
                loProductRepository.Properties.DisplayMember = "Description"
                loProductRepository.Properties.ValueMember = "ProductCode"

            End If
            loProductRepository = Nothing

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the margin exchange lookup to the exchange codes. The query only runs while the lookup
    ''' has no data source, so later calls reuse the first list.
    ''' </summary>
    Private Sub GetMarginExchange()
        Dim loMarginRepository As DevExpress.XtraEditors.LookUpEdit

        Dim lcQuery As String

        Dim lcError As String

        Try
            loMarginRepository = Me.LeMarginExchange
            lcQuery = ""
            lcError = ""

            If loMarginRepository.Properties.DataSource Is Nothing Then
                lcQuery = " select exchange.code as ""Code"" from ldbo.ALLEXCH@cmldlink exchange"

                If loMarginRepository.Properties.DataSource Is Nothing Then
                    loMarginRepository.Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
                    loMarginRepository.Properties.DisplayMember = "Code"
                    loMarginRepository.Properties.ValueMember = "Code"
                    loMarginRepository.SelectedText = 1

                End If
            End If
            loMarginRepository = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The form can only close once mbClose is True; otherwise the close request is cancelled.
    ''' </summary>
    Private Sub FrmLdBeneficiaryMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Puts the form into insert mode after the role check passes. It clears and enables the
    ''' controls, disables the Exit toolbar item and the navigator, reloads every firm number into
    ''' the firm grid for ticking, and resets the combo and the four checkboxes.
    ''' </summary>
    Private Sub FrmLdBeneficiaryMaster_frmAdd() Handles Me.frmAdd
        Try
            Dim lcTag1 = "LdBeneficiarymasterAdd"
            Dim lcTag2 = " "
            If Checkrole(lcTag1, lcTag2) Then
                grVwBenefiaryAcc.OptionsBehavior.Editable = True
                moldCommonFunction.LD_ClearControls(Me)
                moldCommonFunction.LD_EnableChange(Me, True)
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "New")

                ' Exit is disabled while a record is being entered, so the form stays open until
                ' the save or cancel path restores the toolbar.
                For Each barItem In LDBarManager.Items
                    If barItem.Name = "Exit" Then
                        barItem.enabled = False
                    End If
                Next

                dnFillDisplay.Enabled = False
                mcuact = "I"
                grConFirmNumber.DataSource = Nothing
                GetAllFirmNumber()
                CmbFirmName.Focus()
                grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                grVwFirmNumber.OptionsBehavior.Editable = True

                CmbFirmName.IsPopupOpen.Equals(True)
                CmbFirmName.IsPopupOpen.Equals(False)

                CmbFirmName.Text = ""
                CmbFirmName.EditValue = ""

                ChkMarginAcc.CheckState = CheckState.Unchecked
                ChkNBFCApproved.CheckState = CheckState.Unchecked
                ChkPledgeAccount.CheckState = CheckState.Unchecked
                chkCMaccount.CheckState = CheckState.Unchecked

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog on the beneficiary list. It then shows the chosen record and
    ''' its firm grid, and syncs the navigator position.
    ''' </summary>
    Private Sub FrmLdBeneficiaryMaster_frmBrowse() Handles Me.frmBrowse
        Try
            Dim loBrowse As New FrmCommonBrowse
            Dim lcQuery As String = ""
            Dim lcRetValue() As String
            lcQuery += "  select distinct tblben.Cfirmnumber as ""Firm Number"","
            lcQuery += " tblben.cbendpcode          as ""Beneficiary Dp Code"",tblben.cbendpid as ""BeneficiaryId"","
            lcQuery += " tblben.cdescription        as ""Account Description"","
            lcQuery += " tblben.csegment            as ""Segment"","
            lcQuery += " tblben.cmarginaccount      as ""Margin Account"","
            lcQuery += " TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION as ""Product Category"","
            lcQuery += " tblben.cmarginexchange     as ""Margin Exchange"","
            lcQuery += " tblben.nnbfcapprovedscrips as ""NBFC Approved"","
            lcQuery += " tblben.npledgeaccount as ""Pledge Account"","
            lcQuery += " tblben.NCMACCOUNT as ""CM Account"""
            lcQuery += " from ldbo.tblbeneficiarymaster@cmldlink tblben,ldbo.TBLPRODUCTINFORMATION@cmldlink "
            ' The (+) makes this an outer join on the product table, so beneficiaries without a
            ' matching product still appear, with an empty category.
            lcQuery += " where tblben.nproductcode=tblproductinformation.nproductcode(+)"
            lcQuery += " order by tblben.cbendpcode"

            With loBrowse
                .pcBrowFormCap = "Browse: Beneficiary Master"
                .mbmultivalue = True
                .pcBrowQuery = lcQuery
                .Width = "450"
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(100, 200)
                .ShowDialog(Me)
            End With

            ' The returned string is split on commas. Element 0 is used as the firm number and
            ' element 1 as the DP code, while the beneficiary id is read from the browse grid's
            ' focused row.
            lcRetValue = Split(loBrowse.pcBrowRetString, ",")
            If loBrowse.pcBrowRetString <> "" Then
                grVwBenefiaryAcc.FocusedRowHandle = grVwBenefiaryAcc.LocateByValue("Beneficiary Id", loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "BeneficiaryId"))
                DisplayRecords(lcRetValue(0), lcRetValue(1), loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "BeneficiaryId"))
                GetFirmNumberGrid(lcRetValue(1), lcRetValue(0))

            End If
            ' The navigator position is taken from the dialog even when nothing was chosen.
            dnFillDisplay.Position = loBrowse.pnNetPosition
            loBrowse.Dispose()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Focuses and selects the first row of the beneficiary grid whose pcFieldName equals pcCode.
    ''' When the optional second field and the firm number are given, they must match too. Keys are
    ''' trimmed before comparing.
    ''' </summary>
    Public Sub FocusProperRow_GrvAlldata(ByVal pcFieldName As String, ByVal pcCode As String, Optional ByVal lcFirmNo As String = Nothing, Optional ByVal pcFieldName1 As String = Nothing, Optional ByVal pcCode1 As String = Nothing)

        Dim lnRow As Integer
        Dim lnRow1 As DataRow
        Dim lnCount As DataRow
        Dim loSearchrows As IEnumerable(Of DataRow)

        Try

            ' Does nothing while the details grid is hidden or unbound. The DirectCast below
            ' requires the grid's data source to be a DataView.
            If Me.grConBeneficiaryDetails.Visible = False Then
                Exit Sub
            End If

            If grVwBenefiaryAcc.DataSource Is Nothing Then Exit Sub

            Dim ldv As DataView = DirectCast(grVwBenefiaryAcc.DataSource, DataView)

            Dim loTable As DataTable = ldv.Table

            If lcFirmNo Is Nothing Then
                If pcFieldName1 Is Nothing Then
                    loSearchrows = loTable.AsEnumerable().Where(Function(row) (row.Field(Of String)(pcFieldName) = pcCode.Trim()))
                Else

                    loSearchrows = From row In loTable.Rows.Cast(Of Object)() Select dr = CType(row, DataRow) Where (dr.Field(Of String)(pcFieldName) = pcCode.Trim()) And (dr.Field(Of String)(pcFieldName1) = pcCode1.Trim())
                End If
            Else
                If pcFieldName1 Is Nothing Then
                    loSearchrows = From row In loTable.Rows.Cast(Of Object)() Select dr = CType(row, DataRow) Where (dr.Field(Of String)(pcFieldName) = pcCode.Trim()) And (dr.Field(Of String)("Firm Number") = lcFirmNo.Trim())
                Else

                    loSearchrows = From row In loTable.Rows.Cast(Of Object)() Select dr = CType(row, DataRow) Where (dr.Field(Of String)(pcFieldName) = pcCode.Trim()) And (dr.Field(Of String)(pcFieldName1) = pcCode1.Trim()) And (dr.Field(Of String)("Firm Number") = lcFirmNo.Trim())
                End If
            End If

            ' Clears the selection of the previously focused row, so that only the located row
            ' ends up selected.
            grVwBenefiaryAcc.UnselectRow(grVwBenefiaryAcc.FocusedRowHandle)
            For Each lnRow1 In loSearchrows
                ' The focus-changed handler is detached while focus is set, so moving to the
                ' located row does not trigger grVwBenefiaryAcc_FocusedRowChanged1. The table
                ' index is turned into a view handle with GetRowHandle.
                RemoveHandler grVwBenefiaryAcc.FocusedRowChanged, AddressOf grVwBenefiaryAcc_FocusedRowChanged1
                grVwBenefiaryAcc.FocusedRowHandle = grVwBenefiaryAcc.GetRowHandle(loTable.Rows.IndexOf(lnRow1))
                AddHandler grVwBenefiaryAcc.FocusedRowChanged, AddressOf grVwBenefiaryAcc_FocusedRowChanged1
                grVwBenefiaryAcc.SelectRow(grVwBenefiaryAcc.FocusedRowHandle)
                loTable.Dispose()
                loTable = Nothing
                Exit For
            Next

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Delete takes two passes when the user answers No. The first pass stores the DialogResult in
    ''' lcDeleteRow (No converts to "7") and opens the firm grid for ticking. The next Delete sees
    ''' "7" and goes straight to GetProcedure in "D" mode with the ticked firms.
    ''' </summary>
    Private Sub FrmLdBeneficiaryMaster_frmDelete() Handles Me.frmDelete
        Try
            Dim lcTag1 = "LdBeneficiarymasterDel"
            Dim lcTag2 = " "
            Dim lcResult As String
            If Checkrole(lcTag1, lcTag2) Then

                If lcDeleteRow = "7" Then
                    mcuact = "D"
                    GetProcedure()
                    Exit Sub
                End If

                lcResult = XtraMessageBox.Show("Do You want to Delete this record from all Firms", "ZENSATRO - Beneficiary Master", MessageBoxButtons.YesNoCancel)
                Select Case lcResult

                    ' Yes deletes at once. GetProcedure still builds its firm parameter from the
                    ' rows ticked in the firm grid.
                    Case vbYes
                        mcuact = "D"
                        moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Delete")
                        GetProcedure()
                        Exit Sub

                    Case vbNo
                        '------------- Msg From Firm Grid------
                        lcDeleteRow = lcResult
                        If XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - Beneficiary Master", MessageBoxButtons.OK) = System.Windows.Forms.DialogResult.OK Then

                            ' Rebinds the firm grid to moDTFirmNumber and unlocks the Select
                            ' column, so firms can be ticked before Delete is pressed again.
                            grConFirmNumber.DataSource = moDTFirmNumber
                            grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                            Exit Sub
                        Else
                            Exit Sub
                        End If
                        Exit Sub

                    Case vbCancel
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Puts the form into update mode. The firm combo and beneficiary code stay locked, while the
    ''' beneficiary id and the firm grid's Select column become editable. GetProcedure needs at
    ''' least one ticked firm in this mode.
    ''' </summary>
    Private Sub FrmLdBeneficiaryMaster_frmEdit() Handles Me.frmEdit
        Try
            Dim lcTag1 = "LdBeneficiarymasterEdit"
            Dim lcTag2 = " "
            If Checkrole(lcTag1, lcTag2) Then

                grVwBenefiaryAcc.OptionsBehavior.Editable = False

                CmbFirmName.Enabled = False
                moldCommonFunction.LD_EnableChange(Me, True)
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")

                For Each barItem In LDBarManager.Items
                    If barItem.Name = "Exit" Then
                        barItem.enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                mcuact = "U"
                grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                CmbFirmName.Enabled = False
                cTxtBeneficiaryId.Enabled = True
                cTxtBenCode.Enabled = False
                cTxtBeneficiaryId.Focus()
                grVwFirmNumber.OptionsBehavior.Editable = True

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmLdBeneficiaryMaster_frmExcel() Handles Me.frmExcel
        Try
            ' Sends the beneficiary grid to the shared spreadsheet form for export.
            FrmSpreadSheet.ShowDocument(grVwBenefiaryAcc, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
End Class
