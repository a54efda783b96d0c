' Runs the received side of the form tracker: toolbar events save, refresh, browse, print and
' close the form, and validation handlers on the courier lookup and ref code box fill in the
' reference and copy it into the selected-courier grid. The field mstrSelectedRow carries the add
' or edit mode between these handlers, and the validators act only while it holds one of those two
' flags. Saving marks the focused challan row, calls SaveMasterXtraRow, then on confirmation calls
' a stored procedure twice and reloads the date and courier grids. Option Compare Text makes
' string = and <> in this file case-insensitive, including the gc_ONLINE checks.
Option Compare Text

Imports TORVEDOR
Imports CCMService
Imports DevExpress.XtraEditors

Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ToolBar As LDToolBar
    Dim courierdatatable As DataTable
    Dim selectedcourierdatatable As DataTable
    Dim Cf As LDcommonFunctions
    ''' <summary>
    ''' Holds the mode flag (AddFlag or EditFlag), not a row; the validators below test it before
    ''' doing anything.
    ''' </summary>
    Dim mstrSelectedRow As String
    ''' <summary>
    ''' Both are set True when the form is closed.
    ''' </summary>
    Dim ConAddCheck, ConeditCheck As Boolean
    Dim mblnClearStatus As Boolean
    ''' <summary>
    ''' Serviceprovider column of the chosen courier, sent to the stored procedure as
    ''' pcServiceProvider.
    ''' </summary>
    Dim mstrserviceprovider As String
    ''' <summary>
    ''' Last ref code generated for the online provider, in the form "LD" plus five digits.
    ''' </summary>
    Dim mstrrefcode As String
    Dim mstrAuthorisedby As String
    ''' <summary>
    ''' Builds the query text used here, mode 13 for the browse list and mode 14 for the latest
    ''' Refcode.
    ''' </summary>
    Dim objMasterOther As clsMasterother

    Private Sub cmdAccept_Click() Handles Me.SaveRecord
        Dim maxdateflagToVerify As String = LCTables.systemparameters.AttributeNames.Maxdateflag
        Dim maxdateflagValue As String = LCTables.systemparameters.AttributeNames.SystemparamtersValue
        If Not checkUserAttributeAndValue(maxdateflagToVerify, maxdateflagValue) Then Exit Sub
        Try
            Dim cnt As Integer = 0
            ' Counts the leading rows that have a challan number and stops at the first blank one;
            ' the count later decides whether the grid is simply rebound or reloaded.
            For i As Integer = 0 To grvwSelectedCourier.RowCount - 1
                If grvwSelectedCourier.GetRowCellValue(i, "ChalanNo").ToString.Trim = "" Then
                    Exit For
                Else
                    cnt = cnt + 1
                End If
            Next
            ' Only the focused row is saved, so it must carry a challan number even if other rows
            ' do.
            Dim row As Integer = grvwSelectedCourier.FocusedRowHandle
            If grvwSelectedCourier.GetRowCellValue(row, "ChalanNo").ToString.Trim = "" Then
                Dim res1 As DialogResult = XtraMessageBox.Show("Please Select Challan No", gc_METException & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else

                Dim courierdts As New DataTable
                row = grvwSelectedCourier.FocusedRowHandle

                ' The row is flagged as an addition before SaveMasterXtraRow reads the grid.
                grvwSelectedCourier.SetRowCellValue(row, "StatusFlag", LCTables.formtrackerTransaction.AttributeNames.AddFlag)

                SaveMasterXtraRow()

                Dim existingVou As String = XtraMessageBox.Show("Voucher updated in the database,create new one ", frmMenu.cMessageTitle, MessageBoxButtons.YesNoCancel)
                ' Yes saves the voucher through the procedure, No leaves the form as it is, and
                ' Cancel clears the entry without a further database call.
                If (existingVou = Windows.Forms.DialogResult.Yes) Then


                    mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.AddFlag
                    Dim Sqlquery1 As New ArrayList
                    Sqlquery1.Add("P_LD_ADDEDIT_FORMTRACKER_RECEVEDDETAILS")
                    ' Parameters are passed as "name,value" strings after the procedure name.
                    Sqlquery1.Add("pcRefstring," & ctxtrefcode.Text.ToString.Trim)
                    Sqlquery1.Add("pcServiceProvider," & mstrserviceprovider)
                    Sqlquery1.Add("pcFlag," & mstrSelectedRow)
                    Dim t_Query1 As String
                    t_Query1 = CF_Ora_ExecuteQuery_UR("P_LD_ADDEDIT_FORMTRACKER_RECEVEDDETAILS", Sqlquery1, gcOraUserId, gcOraPassword, gcOraServers(0), 1)

                    ' The procedure result starts with a two-character status; the rest is the
                    ' message, which is shown on success as well as failure.
                    If t_Query1.Substring(0, 2) = gp_Ora_Fail Then
                        Dim res2 As DialogResult = XtraMessageBox.Show(Trim(t_Query1.Substring(2)), cMessageTitle, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim result1 As DialogResult = XtraMessageBox.Show(Trim(t_Query1.Substring(2)), cMessageTitle, MessageBoxButtons.OK)
                    End If

                    Sqlquery1.Clear()

                    Dim Sqlquery As New ArrayList
                    Sqlquery.Add("P_LD_ADDEDIT_FORMTRACKER_RECEVEDDETAILS")
                    Sqlquery.Add("pcRefstring," & mstrSelectedRow)
                    Sqlquery.Add("pcChallanno," & grvwSelectedCourier.GetRowCellValue(row, "ChalanNo").ToString.Trim)
                    Dim t_Query As String
                    ' Second call sends the focused row's challan number; a failure return exits
                    ' before the grids are reloaded, leaving the mode at AddFlag.
                    t_Query = CF_Ora_ExecuteQuery_UR("P_LD_ADDEDIT_FORMTRACKER_RECEVEDDETAILS", Sqlquery, gcOraUserId, gcOraPassword, gcOraServers(0), 1)

                    If t_Query.Substring(0, 2) = gp_Ora_Fail Then
                        Dim res2 As DialogResult = XtraMessageBox.Show(Trim(t_Query.Substring(2)), cMessageTitle, MessageBoxButtons.OK)
                        Exit Sub
                    End If


                    Sqlquery.Clear()

                    mblnClearStatus = True
                    ' The date grid is reloaded from the received date in its first row.
                    FillDate(grvwDate.GetRowCellValue(0, "Recevd_Date"))

                    row = grvwSelectedCourier.FocusedRowHandle
                    ' With exactly one filled row, for example one challan followed by a blank
                    ' row, the grid is rebound to the stored table instead of reloaded by challan
                    ' number.
                    If cnt = 1 Then
                        grConSelectedCourier.DataSource = selectedcourierdatatable.DefaultView
                    Else
                        FillSelectedcourier(CStr(grvwSelectedCourier.GetRowCellValue(row, "ChalanNo")))
                    End If

                    ToolBar.LD_EnableDisableToolBar(brmainmenu, gc_REFRESH)

                    Me.Cf.LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    Me.Cf.LD_EnableChange(Me, False)

                ElseIf (existingVou = Windows.Forms.DialogResult.No) Then
                    Exit Sub
                ElseIf (existingVou = Windows.Forms.DialogResult.Cancel) Then
                    mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag

                    ToolBar.LD_EnableDisableToolBar(brmainmenu, gc_REFRESH)
                    Me.Cf.LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    Me.Cf.LD_EnableChange(Me, False)
                    ' Cancel abandons the entry: toolbar and controls are reset as after a save,
                    ' then ResetVoucherEntry runs.
                    ResetVoucherEntry()

                End If
            End If

            ' Reached after Yes or Cancel, returning the form to edit mode; No and the early exits
            ' skip it.
            mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try

    End Sub

    Private Sub btnclose_Click() Handles Me.CloseRecord

        Try
            ' Nothing is released unless the user confirms.
            If XtraMessageBox.Show(getConfirmationMsg, gc_METException & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                ConAddCheck = True
                ConeditCheck = True

                Dim m As frmMenu = frmMenu.gc_obj_frmMenu

                ' Re-enables main menu entries on the shared menu form.
                m.mnucompparameter.Enabled = True
                m.mnCompany.Enabled = True
                m.mnumandatory.Enabled = True
                m.mnuResetDisplay.Enabled = True
                m.mnuFormtrackerforreceipt.Enabled = True

                ' References and grid bindings are dropped before the form is disposed and closed.
                Cf = Nothing
                ToolBar = Nothing
                courierdatatable = Nothing
                grConCourierDetails.DataSource = Nothing
                grConSelectedCourier.DataSource = Nothing
                grConDate.DataSource = Nothing
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()

            End If
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try

    End Sub

    Private Sub FillReceivedVoucher() Handles Me.PrintRecord
        Try
            CF_FillGridControlBrowseMode(grvwcourierDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try
    End Sub

    Private Sub RefreshData() Handles Me.RefreshRecord
        Try
            mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag
            Me.Cf.LD_ClearControls(Me)
            lblBranchName.Text = ""
            Me.Cf.LD_EnableChange(Me, False)

            Dim bt As Object
            ' Enables every toolbar item except the one tagged as refresh.
            For Each bt In brmainmenu.Items
                If bt.Tag = gc_REFRESH Then
                    bt.Enabled = False
                Else
                    bt.Enabled = True
                End If
            Next

            grConSelectedCourier.DataSource = selectedcourierdatatable.DefaultView

            mblnClearStatus = True
            ' Reloads the date grid from its first row's date, then the courier details, and
            ' focuses the first date row.
            FillDate(grvwDate.GetRowCellValue(0, "Recevd_Date"))
            FillCourierDetails()

            grvwDate.FocusedRowHandle = 0
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try
    End Sub

    Private Sub BrowseVoucher() Handles Me.BrowseRecord
        Try
            Dim frmBrowse As New FrmCommonBrowse
            ' Mode 13 supplies the browse list; the other arguments are left empty or zero.
            Dim strQuery As String = objMasterOther.getformTrackerReceived(gcOraConnection, 13, "", 0, "", "", "", "", gcCompanyId)
            With frmBrowse
                .pcBrowFormCap = cMessageTitle
                .Width = Me.Width
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = strQuery
                .pcBrowseInputString = "Refcode"
                .ShowDialog(Me)
                ' An empty return means nothing was picked, so the grid stays as it was.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
                FillSelectedcourier(frmBrowse.pcBrowRetString)
            End With
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try
    End Sub

    Private Sub lecourieredit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lecourieredit.Validating
        Try
            If mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.AddFlag Or mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag Then

                ' Only focus is moved back; e.Cancel is not set.
                If lecourieredit.Text = "" Then
                    Dim res1 As DialogResult = XtraMessageBox.Show("Please Enter Courier Service Provider", cMessageTitle, MessageBoxButtons.OK)
                    lecourieredit.Focus()
                Else
                    dtRecgivDate.Enabled = True
                    cmdAccept.Enabled = True
                    mstrserviceprovider = lecourieredit.GetColumnValue("Serviceprovider").ToString.Trim

                    Dim dtRefcode As New DataTable
                    Dim refcode As String = ""
                    Dim dts As String = ""
                    Dim strValidate As String = ""
                    Dim msg1 As String = ""

                    ' For the online provider the ref code is generated and locked; for any other
                    ' provider the user types it.
                    If lecourieredit.GetColumnValue("Serviceprovider").ToString.Trim = gc_ONLINE Then


                        ' Mode 14 returns the latest Refcode; the first row's value is used.
                        dts = objMasterOther.getformTrackerReceived(gcOraConnection, 14, "", 0, "", "", "", "", gcCompanyId)

                        dtRefcode = CF_Ora_FillDataSetTable(dts, gcOraUserId, gcOraPassword, gcOraServers(0), msg1, gcCompanyId)

                        If dtRefcode.Rows.Count > 0 Then
                            refcode = dtRefcode.Rows(0)("Refcode").ToString.Trim
                            If refcode = "" Then
                                refcode = 1
                            Else
                                ' Drops the two-letter prefix and adds one through implicit
                                ' conversion, so "LD00041" becomes 42 and then "LD00042"; no row
                                ' or a blank value gives "LD00001".
                                refcode = refcode.Substring(2)
                                refcode = refcode + 1
                            End If
                        Else
                            refcode = 1
                        End If
                        mstrrefcode = "LD" + refcode.PadLeft(5, "0"c)
                        ctxtrefcode.Text = mstrrefcode
                        ctxtrefcode.Enabled = False
                        dtRecgivDate.Focus()
                    Else
                        ctxtrefcode.Enabled = True
                        ctxtrefcode.Text = ""
                        ctxtrefcode.Focus()
                    End If

                End If

                ' In edit mode the new provider is written into each selected row that already has
                ' a RefCode, and for the online provider the ref code replaces each non-blank
                ' Voucher.
                If mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag Then
                    mstrserviceprovider = lecourieredit.GetColumnValue("Serviceprovider").ToString.Trim

                    For i As Integer = 0 To grvwSelectedCourier.RowCount - 1
                        If grvwSelectedCourier.GetRowCellValue(i, "RefCode") <> "" Then
                            grvwSelectedCourier.SetRowCellValue(i, "RefCode", mstrserviceprovider)
                        End If

                        If lecourieredit.GetColumnValue("Serviceprovider").ToString.Trim = gc_ONLINE Then
                            If grvwSelectedCourier.GetRowCellValue(i, "Voucher") <> "" Then
                                grvwSelectedCourier.SetRowCellValue(i, "Voucher", ctxtrefcode.Text.ToString.Trim)
                            End If
                        End If
                    Next

                    ctxtrefcode.Focus()
                End If

            End If
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtrefcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtrefcode.Validating
        Try
            If mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.AddFlag Or mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag Then
                ' An empty ref code only shows a message and refocuses; a filled one lets the user
                ' move on to the received date.
                If ctxtrefcode.Text = "" Then
                    Dim res1 As DialogResult = XtraMessageBox.Show("Please Enter Ref Code", cMessageTitle, MessageBoxButtons.OK)
                    ctxtrefcode.Focus()
                Else
                    dtRecgivDate.Enabled = True
                    dtRecgivDate.Focus()
                End If

                ' In edit mode the typed ref code replaces each non-blank Voucher cell in the
                ' selected-courier grid.
                If mstrSelectedRow = LCTables.formtrackerTransaction.AttributeNames.EditFlag Then


                    For i As Integer = 0 To grvwSelectedCourier.RowCount - 1
                        If grvwSelectedCourier.GetRowCellValue(i, "Voucher") <> "" Then
                            grvwSelectedCourier.SetRowCellValue(i, "Voucher", ctxtrefcode.Text.ToString.Trim)

                        End If
                    Next
                End If


            End If
        Catch ex As Exception
            CF_JournalError(ex, Me)
        End Try
    End Sub

    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles cmdrefresh.Click
        RefreshCourierList()
    End Sub


End Class
