' Drives a shared report-options form whose captions, default export file name and visible options
' depend on the integer report type held in nReportType. On load, the type picks the window title,
' the date-group caption and the file name. lesendoutputfill then resets the output to Excel and
' both dates to today, and ENABLETRUE unlocks the inputs and focuses the output selector. On a
' confirmed close, the same type selects which frmMenu item to re-enable; then a fixed set of menu
' items is re-enabled, the action is audited and the form closes. Errors in load and setup go to
' Errorsave along with this form.
Option Compare Text

Imports DevExpress.XtraEditors
Imports LdSchil

Partial Public Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Report type code that sets both the captions in the load handler and the menu item
    ''' re-enabled on close. A value with no matching Case leaves the designer captions and file
    ''' name as they are, and re-enables no report-specific menu item.
    ''' </summary>
    Dim nReportType As Integer
    ''' <summary>
    ''' Set to True only in the close handler, just before the form closes after the user confirms.
    ''' </summary>
    Dim blnEODReport As Boolean

    Private Sub frmcomrpt_load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ProcName As String = "frmcomrpt_load"
        ' Pins the form to the top-left corner and sends the main menu's logo picture and its
        ' panel behind other controls, then raises this form so it sits in front of them.
        Me.Top = 0
        Me.Left = 0
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        Me.BringToFront()
        ' Page skip and both radio option groups start hidden. Only report types 5 (inward option)
        ' and 20 (client list option and its label) show any of them again below; the page-skip
        ' check box itself stays hidden for every type.
        lblPageSkip.Visible = False
        chkPageSkip.Visible = False
        rdoption.Visible = False
        rdoptionInward.Visible = False
        btnExit.Text = "Clo&se"

        Try
            ' Select Case matches by value, so the non-numeric case order (11 after 32) does not
            ' matter. Several types share captions: for example, 9 and 10 both title the form Sub
            ' Ledger Report and use the same file name, differing only in the date-group caption.
            Select Case nReportType
                Case 1
                    Me.Text = "Balance Sheet"
                    grpDateSelection.Text = "Balance Sheet Date Range"
                    cTxtFileName.Text = "Balancesheet_Date"
                Case 2
                    Me.Text = "Profit Loss Sheet"
                    grpDateSelection.Text = "Profit Loss Sheet Date Range"
                    cTxtFileName.Text = "ProfitLossSheet_Date"
                Case 3
                    Me.Text = "Receipt-Payment Sheet"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "ReceiptPaymentSheet_Date"
                Case 4
                    Me.Text = "Trial Balance"
                    grpDateSelection.Text = "Balance Sheet Date Range"
                    cTxtFileName.Text = "TrialBalance_Date"
                Case 5
                    Me.Text = "Detail Trial Balance"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "DetailTrialBalance_Date"
                    rdoptionInward.Visible = True
                Case 6
                    Me.Text = "General Ledger Report"
                    grpDateSelection.Text = "Ledger Report Date Range"
                    cTxtFileName.Text = "LedgerReport_Date"
                Case 7
                    Me.Text = "UDF Item Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "UDFItem_Date"
                Case 8
                    Me.Text = "UDF Party Report"
                    ' Option Compare Text makes this comparison case-insensitive, so a parameter
                    ' of main or Main also picks the Receipt-Payment caption; any other value
                    ' falls to the scheme caption.
                    If gCompanyParams(16) = "MAIN" Then
                        grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    Else
                        grpDateSelection.Text = "Scheme Report  Date Range "
                    End If
                    cTxtFileName.Text = "UDFPartyReport_Date"
                Case 9
                    Me.Text = "Sub Ledger Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "SubLedgerReport_Date"
                Case 10
                    Me.Text = "Sub Ledger Report"
                    grpDateSelection.Text = "Ledger Report Date Range"
                    cTxtFileName.Text = "SubLedgerReport_Date"
                Case 15
                    Me.Text = "Returns Reports"
                    grpDateSelection.Text = "Returns Date Range"
                    cTxtFileName.Text = "RetunsReport_Date"
                Case 16
                    Me.Text = "Proposal Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "ProposalReport_Date"
                Case 17
                    Me.Text = "Stock Register Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "StockRegisterReport_Date"
                Case 18
                    ' Type 18 alone sets the date group visible here; every other type leaves its
                    ' visibility as it already is.
                    grpDateSelection.Visible = True
                    Me.Text = "Processing TDS Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "ProcessingTDSFile_Date"
                Case 19
                    Me.Text = "Processing TCS Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "ProcessingTCSFile_Date"
                Case 20
                    ' Client list is the only type that shows the general option group, and it
                    ' reuses the page-skip label as that group's caption.
                    rdoption.Visible = True
                    lblPageSkip.Text = "Select ClientList Option"
                    lblPageSkip.Visible = True
                    Me.Text = "Clientlist Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "Clientlist_Date"
                Case 22
                    Me.Text = "SLR Branchwise StatusSummary"
                    grpDateSelection.Text = "SLR Branchwise Status Summary Report Range"
                    cTxtFileName.Text = "SLRBranchwiseSummary_Date"
                Case 23
                    Me.Text = "SLR Branchwise StatusSummary"
                    grpDateSelection.Text = "SLR Branchwise Care of not sold SLR Overdue"
                    cTxtFileName.Text = "SLRCareofnotsoldOverdue_Date"
                Case 24
                    Me.Text = "Share Quantity Running Ledger Report"
                    grpDateSelection.Text = "Share Quantity Running Ledger Date Range"
                    cTxtFileName.Text = "Share Quantity Running Ledger_Date"
                Case 25
                    Me.Text = "Govt_Wise_Closing_Balance_Report"
                    grpDateSelection.Text = "Share Quantity Running Ledger Date Range"
                    cTxtFileName.Text = "Govt_Wise_Closing_Balance"
                Case 26
                    Me.Text = "Inventory Combine Report"
                    grpDateSelection.Text = "Inventory Combine Date"
                    cTxtFileName.Text = "InventoryRpt_Date"
                Case 27
                    Me.Text = "FATCA Maintenance Slip Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "FATCA_Date"
                Case 28
                    Me.Text = "GRN Scanning Flash Report"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "GRNScanningFlash_Date"
                Case 29
                    Me.Text = "FIFO Itemwise Day Report"
                    grpDateSelection.Text = "FIFO Itemwise Day Date"
                    cTxtFileName.Text = "FIFOItemwiseDay_Date"
                Case 30
                    Me.Text = "Receipt Branchwise Closing Report"
                    grpDateSelection.Text = "Scheme Report  Date Range "
                    cTxtFileName.Text = "ReceiptSectorwiseClosing_Date"
                Case 31
                    Me.Text = "Reco N Verify"
                    grpDateSelection.Text = "Receipt-Payment Sheet Date Range"
                    cTxtFileName.Text = "Reco&Verify_Date"
                Case 32
                    Me.Text = "Security Deposit Item wise Report"
                    grpDateSelection.Text = "Security Deposit Item wise Report Date"
                    cTxtFileName.Text = "SecurityDepositItemwise_Date"
                Case 11
                    Me.Text = "Sampark Code - Receipt Report"
                    grpDateSelection.Text = "Balance Sheet Date Range"
                    cTxtFileName.Text = "SamParkCodeReceipt_Date"
                Case 42
                    Me.Text = "All SLR Status Report"
                    grpDateSelection.Text = "All SLR Status Report Range"
                    cTxtFileName.Text = "Detail Trial Balance"
                Case 46
                    Me.Text = "BSE DMAT File Report in Inward Data"
                    grpDateSelection.Text = "NSC Result File Data Date"
                    cTxtFileName.Text = "BSE DMAT FILE_"
                Case 47
                    Me.Text = "NSC Result File Data Describles"
                    grpDateSelection.Text = "NSC Result File Data Date"
                    cTxtFileName.Text = "NSCAsperRNDFiles_Date"
                Case 48
                    Me.Text = "NSC Result File Data Describles Signoff"
                    grpDateSelection.Text = "NSC Result File Data Date"
                    cTxtFileName.Text = "NSCSCHAMEvoucher_withsignoff_Date"
            End Select
            ' With EnterMoveNextControl, pressing Enter in the file name or either date moves
            ' focus to the next control. The advancing-caret mask jumps to the next date part once
            ' the current part is typed.
            cTxtFileName.EnterMoveNextControl = True
            ddpFromdate.EnterMoveNextControl = True
            ddpTodate.EnterMoveNextControl = True
            ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ' Runs after the type-specific captions and file name are set, so the defaults are
            ' applied to the already captioned form.
            SetFormDefaults()
            lesendoutputfill()
        Catch ex As Exception
            Errorsave(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the output target to Excel, ticks page skip and sets the date range to a single day,
    ''' today to today, then calls ENABLETRUE. Being Public, it can be called again to restore these
    ''' defaults.
    ''' </summary>
    Public Sub lesendoutputfill()
        Try
            Dim ProcName As String = "frmcomrpt_load"
            LESendOutput.Text = "Excel"
            chkPageSkip.Checked = True
            cTxtFileName.Text = cTxtFileName.Text
            ' Both dates get today, so the default range covers exactly one day, and from and to
            ' are equal.
            ddpFromdate.DateTime = Date.Today
            ddpTodate.DateTime = Date.Today

            ENABLETRUE()
        Catch ex As Exception
            Errorsave(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Enables page skip, the file name and both dates, then moves focus to the output selector so
    ''' keyboard entry starts there.
    ''' </summary>
    Public Sub ENABLETRUE()
        Try
            chkPageSkip.Enabled = True
            cTxtFileName.Enabled = True
            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True
            Dim bln As Boolean
            ' Focus returns False when the control cannot take focus, such as while it is hidden
            ' or disabled.
            bln = LESendOutput.Focus()
        Catch ex As Exception
            Errorsave(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        ' Nothing happens unless the user answers Yes; a No leaves the form open and every menu
        ' item unchanged.
        If XtraMessageBox.Show("Would you Close the form? ", "Confirmation : " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' Re-enables the menu item for this report type. Types 22 to 25, 47 and 48 have no
            ' entry, so no report item is re-enabled for them.
            Select Case nReportType
                Case 1
                    frmMenu.mnurptclient.Enabled = True
                Case 2
                    frmMenu.mnurptverify.Enabled = True
                Case 3
                    frmMenu.mnurptnverify.Enabled = True
                Case 4
                    frmMenu.mnuutireport1.Enabled = True
                Case 5
                    frmMenu.mnuutireport2.Enabled = True
                Case 6
                    frmMenu.mnuutireport3.Enabled = True
                Case 7
                    frmMenu.mnuutirpt12.Enabled = True
                Case 8
                    frmMenu.mnuutireport6.Enabled = True
                Case 9
                    frmMenu.mnuutirpt11.Enabled = True
                Case 10
                    frmMenu.mnuutirpt10.Enabled = True
                Case 15
                    frmMenu.mnuutirpt9.Enabled = True
                Case 16
                    frmMenu.mnuutirpt8.Enabled = True
                Case 17
                    frmMenu.mnuutireport11.Enabled = True
                Case 18
                    frmMenu.mnuutireport13.Enabled = True
                Case 19
                    frmMenu.mnuutirpt7.Enabled = True
                Case 20
                    frmMenu.mnuutireport4.Enabled = True
                Case 11
                    frmMenu.mnuidbiclientdetails.Enabled = True
                Case 26
                    frmMenu.mnuRptInventory.Enabled = True
                Case 27
                    frmMenu.mnurptutipoa.Enabled = True
                Case 28
                    frmMenu.mnurptutisa.Enabled = True
                Case 29
                    frmMenu.mnurptkra.Enabled = True
                Case 30
                    frmMenu.mnurptageing.Enabled = True
                Case 31
                    frmMenu.mnurptutifatca.Enabled = True
                Case 32
                    frmMenu.mnuUserlistReport.Enabled = True
                Case 42
                    frmMenu.mnuRptInOutAudit.Enabled = True
                Case 46
                    frmMenu.mnurptUCCExport.Enabled = True
            End Select
            ' These four menu items are re-enabled for every report type, including types with no
            ' Case above.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
            End With

            ' The audit entry is recorded as a Refresh action before the flag is set and the form
            ' is closed.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, btnFiltExport())
            ' Set before Close, so code that runs while the form closes already sees it as True.
            blnEODReport = True
            Me.Close()
        End If
    End Sub

End Class
