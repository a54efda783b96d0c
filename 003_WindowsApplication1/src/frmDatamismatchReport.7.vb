' Filters a DevExpress grid of data-mismatch rows one category at a time and offers each filtered
' view for export. The categories come from the ticked items of a checked combo box. The filter
' set and the default file name for each item are chosen from one of two Select Case tables,
' depending on whether cmbOption reads "Material Ledger". The grid's filter state, the shared save
' dialog on frmMenu and the single WaitForm instance are shared state. Each item's filter must be
' on the grid before RowCount is read, and the dialog's FileName is cleared on cancel so a blank
' name can signal that the user backed out.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports DevExpress.XtraSpreadsheet

Partial Public Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' For each ticked category this adds a grid filter, then prompts for export before moving to
    ''' the next ticked item. Each checked item therefore gets its own filter, prompt and file.
    ''' Filters from earlier items are cleared first, so each export shows only the rows that
    ''' pass the current item's filter.
    ''' </summary>
    Private Sub StartGridFilterandFilename()
        ' Any exception from filtering, the dialog or the export ends the loop at the current
        ' item, so later ticked items are not processed. Control goes to the Catch block, which
        ' hides the wait form.
        Try

            ' Declared once outside the loop and never reset. An item whose value matches no Case
            ' gets no filter, and filename keeps the previous item's value, or Nothing for the
            ' first item.
            Dim filename As String
            ' Items are visited in list order, not in the order they were ticked, so exports and
            ' prompts follow the list's sequence.
            For Each itm As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
                ' Only fully checked items count; Unchecked and Indeterminate items are skipped.
                If itm.CheckState = CheckState.Checked Then
                    ' Removes every column filter, not only the one set for the previous item.
                    ' This is why each category's expression can be stored on any column without
                    ' combining with an earlier one.
                    GridView1.ClearColumnsFilter()

                    ' Under Option Compare Text this string comparison ignores case. The test here
                    ' and the one below are exact opposites, so exactly one Select Case runs for
                    ' each item.
                    If cmbOption.Text = "Material Ledger" Then
                        ' In this branch the item values are matched against the numbers 1 to 25;
                        ' each Case sets one column filter and one default file name.
                        Select Case itm.Value
                            Case 1 ' Invalid Document Status

                                ' Earlier filters are cleared for each item, so every category
                                ' filters on its own. The expression may test other columns; the
                                ' column only decides where the filter is stored.
                                GridView1.Columns("OCR_DOC_STATUS").FilterInfo = New ColumnFilterInfo("[OCR_DOC_STATUS] NOT LIKE '%|101%' OR OCR_LDGR_GRP_PK IS NULL", "Invalid Doc Status")
                                ' The timestamp uses a 12-hour clock with an AM/PM marker and no
                                ' seconds. At 3:05 in the afternoon the time part reads
                                ' "03-05-PM", so two exports of the same category within one
                                ' minute suggest the same name. The name has no extension; the
                                ' export format is chosen later by row count.
                                filename = "Sampaguita_Invalid_Document_Status_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 2 ' Invalid FY Period
                                ' Keeps only rows where the fiscal period is missing.
                                GridView1.Columns("OCR_FSC_PRD").FilterInfo = New ColumnFilterInfo("[OCR_FSC_PRD] IS NULL", "Invalid FY Period")
                                filename = "Sampaguita_Invalid_FY_Period_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 3 ' Invalid WI Budget Group
                                ' Treats a missing key and the literal marker 'NOT LINK' alike as
                                ' an invalid link.
                                GridView1.Columns("OCR_WI_BUD_GRP_PK").FilterInfo = New ColumnFilterInfo("[OCR_WI_BUD_GRP_PK] IS NULL OR OCR_WI_BUD_GRP_PK = 'NOT LINK'", "Invalid WI Budget Group")
                                filename = "Sampaguita_Invalid_WI_Budget_Group_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")
                            Case 4 ' Null HO Budget Group
                                ' Same pair of tests as the WI group above, applied to the HO
                                ' activity group key.
                                GridView1.Columns("OCR_HO_ACT_GRP_PK").FilterInfo = New ColumnFilterInfo("[OCR_HO_ACT_GRP_PK] IS NULL  OR OCR_HO_ACT_GRP_PK = 'NOT LINK'", "Null HO Budget Group")
                                filename = "Sampaguita_Null_HO_Budget_Group_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")
                            Case 5 ' Null HO Budget Account
                                ' Cases 5 and 6 use the same four tests but store them on
                                ' different columns. Ticking both gives two exports of the same
                                ' rows.
                                GridView1.Columns("OCR_HO_ACT_GRP_PK").FilterInfo = New ColumnFilterInfo("[OCR_HO_ACT_GRP_PK] IS NULL OR [OCR_WI_ACTG_PK] IS NULL OR OCR_HO_ACT_GRP_PK = 'NOT LINK' OR OCR_WI_ACTG_PK ='NOT LINK'", "Null HO Budget Account")
                                filename = "Sampaguita_Null_HO_Budget_Account_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 6 ' Null WI Budget Account
                                GridView1.Columns("OCR_WI_ACTG_PK").FilterInfo = New ColumnFilterInfo("[OCR_WI_ACTG_PK] IS NULL OR [OCR_HO_ACT_GRP_PK] IS NULL OR OCR_WI_ACTG_PK ='NOT LINK' OR OCR_HO_ACT_GRP_PK = 'NOT LINK'", "Null WI Budget Account")
                                filename = "Sampaguita_Null_WI_Budget_Account_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 7 ' HO and WI Budget Mismatch
                                ' This expression matches the one used in case 14, so both
                                ' categories select the same rows and differ only in caption and
                                ' file name.
                                GridView1.Columns("glacct_hightcoa_max").FilterInfo = New ColumnFilterInfo("[glacct_hightcoa_max] IS NULL OR [OCR_WI_ACTG_PK] IS NULL", "HO and WI Budget Mismatch")
                                filename = "Sampaguita_HO_WI_Budget_Mismatch_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 8 ' Invalid Unit
                                ' Identical to case 14 of the other branch.
                                GridView1.Columns("OCR_ACT_NO").FilterInfo = New ColumnFilterInfo("[OCR_ACT_NO] = 'NOT LINK'", "Invalid Unit")
                                filename = "Sampaguita_Invalid_Unit_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 9 ' Invalid Account Number
                                GridView1.Columns("OCR_GL_ACCT").FilterInfo = New ColumnFilterInfo("[OCR_GL_ACCT] = 'NOT LINK'", "Invalid Account Number")
                                filename = "Sampaguita_Invalid_Account_Number_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 10 ' Invalid Sub Account
                                ' A row passes if either the full accounting key or the GL number
                                ' carries the 'NOT LINK' marker.
                                GridView1.Columns("OCR_FULL_ACTG_PK").FilterInfo = New ColumnFilterInfo("[OCR_FULL_ACTG_PK] = 'NOT LINK' OR [OCR_ACTG_GL_NO]= 'NOT LINK'", "Invalid Sub Account")
                                filename = "Sampaguita_Invalid_Sub_Account_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 11 ' Invalid CoLocator
                                GridView1.Columns("OCR_CO_LOC").FilterInfo = New ColumnFilterInfo("[OCR_CO_LOC] = 'NOT LINK'", "Invalid Co Locator")
                                filename = "Sampaguita_Invalid_Colocator_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 12 ' Invalid Loc
                                ' Stored on the same column as case 11; because filters are
                                ' cleared per item, the two never combine.
                                GridView1.Columns("OCR_CO_LOC").FilterInfo = New ColumnFilterInfo("[OCR_CO_LOC] = 'NOT LINK' OR [OCR_LOC] = 'NOT LINK' OR OCR_HO_ACT_GRP_PK = 'NOT LINK'", "Invalid Loc")
                                filename = "Sampaguita_Invalid_Loc_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 13 ' Invalid WI account
                                ' Passes rows where either the WI accounting key or the GL number
                                ' is marked 'NOT LINK'.
                                GridView1.Columns("OCR_WI_ACTG_PK").FilterInfo = New ColumnFilterInfo("[OCR_WI_ACTG_PK] = 'NOT LINK' OR [OCR_ACTG_GL_NO] = 'NOT LINK'", "Invalid WI account")
                                filename = "Sampaguita_Invalid_WI_account_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 14 ' HO and WI Mismatch
                                GridView1.Columns("glacct_hightcoa_max").FilterInfo = New ColumnFilterInfo("[glacct_hightcoa_max] IS NULL OR [OCR_WI_ACTG_PK] IS NULL", "HO and WI Mismatch")
                                filename = "Sampaguita_HO_and_WI_Mismatch_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 15 ' Unit not tag to loc
                                ' Stored on glacct_hightcoa_max although the expression does not
                                ' use that column.
                                GridView1.Columns("glacct_hightcoa_max").FilterInfo = New ColumnFilterInfo("OCR_HO_ACT_GRP_PK = 'NOT LINK' OR OCR_CO_LOC IS NULL OR OCR_LOC IS NULL", "Unit not tag to loc")
                                filename = "Sampaguita_Unit_not_tag_to_loc_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 16 ' HO Budget Group Mismatch
                                ' A single marker test on the HO group key, stored on
                                ' glacct_hightcoa_max.
                                GridView1.Columns("glacct_hightcoa_max").FilterInfo = New ColumnFilterInfo("OCR_HO_ACT_GRP_PK = 'NOT LINK'", "HO Budget Group Mismatch")
                                filename = "Sampaguita_HO_Budget_Group_Mismatch_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 17 ' Wrong format of journal entry number
                                ' NOT wraps both tests, so a row passes only when its ID neither
                                ' matches the LIKE pattern nor equals 'P0000'.
                                GridView1.Columns("OCR_OS_JNAL_SRCE_ID_PK").FilterInfo = New ColumnFilterInfo("NOT ([OCR_OS_JNAL_SRCE_ID_PK] LIKE 'N[0-9][0-9][0-9][0-9][0-9][0-9]' OR [OCR_OS_JNAL_SRCE_ID_PK] = 'P0000')", "Wrong format of journal entry number")
                                filename = "Sampaguita_Wrong_format_of_journal_entry_number_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 18 ' Wrong format of reversal journal entry number
                                ' Same rule as case 17, applied to the reversal journal source ID.
                                GridView1.Columns("OCR_OS_JNAL_SRCE_RVRSL_ID_PK").FilterInfo = New ColumnFilterInfo("NOT ([OCR_OS_JNAL_SRCE_RVRSL_ID_PK] LIKE 'N[0-9][0-9][0-9][0-9][0-9][0-9]' OR [OCR_OS_JNAL_SRCE_RVRSL_ID_PK] = 'P0000')", "Wrong format of reversal journal entry number")
                                filename = "Sampaguita_Wrong_format_of_reversal_journal_entry_number_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 19 'Posting date not falling within the period of LS entry
                                ' Stored on OCR_PSTG_DT, but the expression compares OCR_DOC_DT
                                ' against the unbound columns UnboundFYStartDate and
                                ' UnboundFYendDate. Those columns must exist in GridView1 for this
                                ' filter to evaluate. A row passes when its date falls before the
                                ' start or after the end.
                                GridView1.Columns("OCR_PSTG_DT").FilterInfo = New ColumnFilterInfo("UnboundFYStartDate > OCR_DOC_DT OR OCR_DOC_DT > UnboundFYendDate", "Posting date not falling within the period of LS entry")
                                filename = "Sampaguita_Posting_date_not_falling_within_the_period_of_LSentry_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 20 'Balance not equal to zero
                                ' Only rows with a ledger group and a market or non-market amount
                                ' other than zero pass.
                                GridView1.Columns("OCR_WI_RFRRL_NO").FilterInfo = New ColumnFilterInfo("OCR_LDGR_GRP_PK IS NOT NULL AND (OCR_MRKT_LDGR_AMNT <> 0 OR OCR_NON_MRKT_LDGR_AMNT <> 0)", "Balance not equal to zero")
                                filename = "Sampaguita_Balance_not_equal_to_zero_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 21 ' HO Budget Account Mismatch
                                ' Marker-only test on the WI accounting key. Unlike cases 5 and 6,
                                ' this case does not check for nulls.
                                GridView1.Columns("OCR_WI_ACTG_PK").FilterInfo = New ColumnFilterInfo("OCR_WI_ACTG_PK = 'NOT LINK'", "HO Budget Account Mismatch")
                                filename = "Sampaguita_HO_Budget_Account_Mismatch_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 22 'WI CoLoc Missing
                                ' Both parts must hold: the company code must be one of the four
                                ' listed values and the co-locator must be marked 'NOT LINK'. It
                                ' is stored on a column the expression does not use.
                                GridView1.Columns("ocr_exp_gc_basis_id_pk").FilterInfo = New ColumnFilterInfo("(OCR_CMPNY_CD_PK IN (100,900,800,300) AND OCR_CO_LOC = 'NOT LINK')", "WI CoLoc Missing")
                                filename = "Sampaguita_WI_CoLoc_Missing_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 23 ' PC CoLoc Missing
                                ' A marker test on the co-locator with no company-code condition,
                                ' unlike case 22.
                                GridView1.Columns("ocr_os_jnal_srce_id_pk").FilterInfo = New ColumnFilterInfo("OCR_CO_LOC = 'NOT LINK'", "PC CoLoc Missing")
                                filename = "Sampaguita_PC_CoLoc_Missing_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 24 ' WI Invalid Loc
                                ' A marker test on the location column alone.
                                GridView1.Columns("ocr_loc").FilterInfo = New ColumnFilterInfo("OCR_LOC = 'NOT LINK'", "WI Invalid Loc")
                                filename = "Sampaguita_WI_Invalid_Loc_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")
                            Case 25
                                ' This case exists only in the Material Ledger table, and its
                                ' default file name lacks the "Sampaguita_" prefix used by every
                                ' other case.
                                GridView1.Columns("OCR_NET_AMNT").FilterInfo = New ColumnFilterInfo("OCR_NET_AMNT is NULL", "Ocr_net_Amount is null")
                                filename = "Null_Ocr_Net_Amount_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")
                        End Select
                    End If

                    ' For this branch, values 1 to 23 are matched; the same number selects a
                    ' different category here than in the Material Ledger table.
                    If cmbOption.Text <> "Material Ledger" Then
                        Select Case itm.Value
                            Case 1 ' AC792 Conversion Error
                                ' This filter keeps rows whose OCR_CAN_FIELD does not contain the
                                ' quoted text.
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%AC792 BLOCK_ID IS BLANK/INVALID%'", "AC792 Conversion Error")
                                filename = "Sampaguita_AC792_Conversion_Error_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")
                            Case 2 ' WBS NUMBER 
                                ' Cases 2 to 11 follow the case 1 pattern: each stores a NOT LIKE
                                ' on OCR_CAN_FIELD and differs only in the phrase searched for.
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%WBS NUMBER%'", "WBS NUMBER")
                                filename = "Sampaguita_WBS_NUMBER_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 3 ' CO_LOC
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%CO_LOC%'", "CO_LOC")
                                filename = "Sampaguita_CO_LOC_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 4 ' UNBUDGETED ACTIVITY CANTAPPLIED
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%UNBUDGETED ACTIVITY CANTAPPLIED%'", "UNBUDGETED ACTIVITY CANTAPPLIED")
                                filename = "Sampaguita_UNBUDGETED_ACTIVITY_CANTAPPLIED_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 5 ' LOC CANNOT BE RESOLVED
                                ' The filter caption ("LOC CANNOT ALLOCATED") differs from the
                                ' phrase tested and from the file name.
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%LOC CANNOT BE RESOLVED%'", "LOC CANNOT ALLOCATED")
                                filename = "Sampaguita_LOC_CANNOT_BE_RESOLVED_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 6 ' GL ACCOUNT FALL BETWEEN AS AND AR RANGE
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%GL ACCOUNT FALL BETWEEN AS AND AR RANGE%'", "GL ACCOUNT FALL BETWEEN AS AND AR RANGE")
                                ' From this case onward most default names have no underscore
                                ' before the timestamp, so the date runs straight into the
                                ' category text.
                                filename = "Sampaguita_GL_ACCOUNT_FALL_BETWEEN_AS_AND_AR_RANGE" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 7 ' GCBASIS INVALID
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%GCBASIS INVALID%'", "GCBASIS INVALID")
                                filename = "Sampaguita_GCBASIS_INVALID_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 8 ' GL_ACCOUNT INVALID
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%GL_ACCOUNT INVALID%'", "GL_ACCOUNT INVALID")
                                filename = "Sampaguita_GL_ACCOUNT_INVALID_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 9 ' ASD IN GL_ACCOUNT NOT AVAILABLE
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%ASD IN GL_ACCOUNT NOT AVAILABLE%'", "ASD IN GL_ACCOUNT NOT AVAILABLE")
                                filename = "Sampaguita_ASD_IN_GL_ACCOUNT_NOT_AVAILABLE_" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 10 ' SUB_ACCOUNT INVALID
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%SUB_ACCOUNT INVALID%'", "SUB_ACCOUNT INVALID")
                                filename = "Sampaguita_SUB_ACCOUNT_INVALID" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 11 ' WBS_NO NOT FOUND 
                                GridView1.Columns("OCR_CAN_FIELD").FilterInfo = New ColumnFilterInfo("Not [OCR_CAN_FIELD] LIKE '%WBS_NO NOT FOUND%'", "WBS_NO NOT FOUND")
                                filename = "Sampaguita_WBS_NO_NOT_FOUND" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 12 ' Unbudgeted Activity
                                ' The % wildcards on both sides make this a substring match: a key
                                ' such as 21001 or 10015 also passes, not only 1001.
                                GridView1.Columns("OCR_HO_ACT_GRP_PK").FilterInfo = New ColumnFilterInfo("[OCR_HO_ACT_GRP_PK]LIKE '%1001%'", "Unbudgeted Activity")
                                filename = "Sampaguita_Unbudgeted_Activity" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 13 ' Unbudgeted Account
                                ' Substring match on 199, so values like 1990 or 3199 also pass.
                                GridView1.Columns("OCR_WI_ACTG_PK").FilterInfo = New ColumnFilterInfo("[OCR_WI_ACTG_PK]LIKE '%199%'", "Unbudgeted Account")
                                filename = "Sampaguita_Unbudgeted_Account" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 14 ' Invalid Unit
                                ' Same expression as case 8 of the Material Ledger table.
                                GridView1.Columns("OCR_ACT_NO").FilterInfo = New ColumnFilterInfo("[OCR_ACT_NO] = 'NOT LINK'", "Invalid Unit")
                                filename = "Sampaguita_Invalid_Unit" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 15 ' Invalid Account
                                GridView1.Columns("OCR_GL_ACCT").FilterInfo = New ColumnFilterInfo("[OCR_GL_ACCT] = 'NOT LINK'", "Invalid Account")
                                filename = "Sampaguita_Invalid_Account" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 16 ' Invalid Sub-Account
                                ' Same two-column marker test as case 10 of the Material Ledger
                                ' table.
                                GridView1.Columns("OCR_FULL_ACTG_PK").FilterInfo = New ColumnFilterInfo("[OCR_FULL_ACTG_PK] = 'NOT LINK' OR [OCR_ACTG_GL_NO]= 'NOT LINK'", "Invalid Sub-Account")
                                filename = "Sampaguita_Invalid_Sub_Account" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 17 ' Invalid CoLocator
                                GridView1.Columns("OCR_CO_LOC").FilterInfo = New ColumnFilterInfo("[OCR_CO_LOC] = 'NOT LINK'", "Invalid CoLocator")
                                filename = "Sampaguita_Invalid_Colocator" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 18 ' Invalid Loc
                                GridView1.Columns("OCR_LOC").FilterInfo = New ColumnFilterInfo("[OCR_LOC] = 'NOT LINK'", "Invalid Loc")
                                filename = "Sampaguita_Invalid_Loc" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 19 ' Postdate not within FP
                                ' Relies on the grid carrying a text column whose value is 'NOT
                                ' OK' for failing rows.
                                GridView1.Columns("postdate_not_within_FP").FilterInfo = New ColumnFilterInfo("[postdate_not_within_FP] = 'NOT OK'", "Postdate Not Within FP")
                                filename = "Sampaguita_Postdate_Not_Within_FP" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 20 'DocDate NOt within FP
                                ' Stored on the postdate_not_within_FP column but tests
                                ' docdate_not_within_FP.
                                GridView1.Columns("postdate_not_within_FP").FilterInfo = New ColumnFilterInfo("[docdate_not_within_FP] = 'NOT OK'", "DocDate Not Within FP")
                                filename = "Sampaguita_DocDate_Not_Within_FP" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 21 'Variance greater than 100 million
                                ' The threshold 100000000 is 100 million. The test reads the
                                ' VARIANCE column although the filter is stored on amount.
                                GridView1.Columns("amount").FilterInfo = New ColumnFilterInfo("VARIANCE > 100000000", "Variance > 100Million")
                                filename = "Sampaguita_Variance_Greater_100Million" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 22 ' WI Cutoff X
                                ' Exact equality, so only the single-letter value X passes; longer
                                ' IDs starting with X do not.
                                GridView1.Columns("OCR_OS_JNAL_SRCE_ID_PK").FilterInfo = New ColumnFilterInfo("[OCR_OS_JNAL_SRCE_ID_PK] = 'X'", "WI Cutoff X")
                                filename = "Sampaguita_WI_Cutoff_X" & Now.ToString("yyyy-MM-dd_hh-mm-tt")

                            Case 23 ' WI Cutoff C
                                ' Same as case 22, for the value C.
                                GridView1.Columns("OCR_OS_JNAL_SRCE_ID_PK").FilterInfo = New ColumnFilterInfo("[OCR_OS_JNAL_SRCE_ID_PK] = 'C'", "WI Cutoff C")
                                filename = "Sampaguita_WI_Cutoff_C" & Now.ToString("yyyy-MM-dd_hh-mm-tt")


                        End Select
                    End If

                    ' RowCount reflects this item's filter. When it is zero, Exit Sub also
                    ' skips every remaining ticked item, and the filters stay on the grid.
                    If GridView1.RowCount = 0 Then
                        ' Shown once, and the method then ends, so the user is not told about any
                        ' later ticked items.
                        XtraMessageBox.Show("No data to export", Me.Text)

                        Exit Sub
                    Else
                        ' Answering No does not skip the item. It hands the still-filtered
                        ' GridView1 to ExportGridForDetailedReportSummaryReport, and in both cases
                        ' the loop then moves to the next ticked item.
                        If XtraMessageBox.Show("Do you want to export this data?", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            ' The wait form is made visible before the save dialog opens, so it
                            ' stays up while the user picks a file.
                            WaitForm.Instance.Properties.Caption = "Exporting Data...Plese Wait"
                            WaitForm.Instance.Visible = True
                            ' Cmdlg belongs to frmMenu and is shared. Title, folder, name and
                            ' checks are set on every pass so that nothing left over from another
                            ' caller or an earlier item carries over.
                            With frmMenu
                                .Cmdlg.Title = Me.Text
                                .Cmdlg.InitialDirectory = SpoolFolder
                                .Cmdlg.FileName = filename
                                ' CheckFileExists is off so a new file name can be typed.
                                ' CheckPathExists still requires the chosen folder to exist.
                                .Cmdlg.CheckFileExists = False
                                .Cmdlg.CheckPathExists = True
                                If .Cmdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                                    ' A blank FileName becomes the cancel signal tested just
                                    ' below, since the dialog result itself is not kept.
                                    .Cmdlg.FileName = ""
                                End If
                            End With
                            If frmMenu.Cmdlg.FileName = "" Then
                                WaitForm.Instance.Visible = False
                                ' Cancelling the dialog ends the whole method, not just this item:
                                ' the remaining ticked items are not exported and this item's
                                ' filter stays on the grid.
                                Exit Sub
                            End If
                            Dim FullFilename As String
                            ' The export writes to exactly the path the dialog returned, whatever
                            ' extension it has.
                            FullFilename = frmMenu.Cmdlg.FileName
                            Dim xls As New XlsExportOptionsEx
                            ' An .xlsx sheet holds 1,048,576 rows, one of which is used by the
                            ' header. So 1,048,575 data rows still go to Excel, while 1,048,576 or
                            ' more are written as CSV. RowCount here counts only the rows passing
                            ' the current filter.
                            If GridView1.RowCount > 1048575 Then
                                GridView1.ExportToCsv(FullFilename)
                            Else
                                GridView1.ExportToXlsx(FullFilename)
                            End If
                            ' Hidden before the completion message, so the message is not covered
                            ' by the wait form.
                            WaitForm.Instance.Visible = False
                            XtraMessageBox.Show("Exporting Data completed...", Me.Text)
                        Else
                            ' The two Nothing arguments and the Boolean flags are passed as
                            ' literals; the grid passed in still carries this item's filter.
                            ExportGridForDetailedReportSummaryReport(GridView1, Me, True, Nothing, Nothing, False, False, False)
                        End If

                    End If


                End If
            Next
        Catch ex As Exception
            ' The wait form may have been made visible before the failure, so it is hidden here
            ' before the error is shown.
            WaitForm.Instance.Visible = False
            ' The exception is reported via ShowError and not rethrown, so the caller resumes
            ' normally after a failed export.
            ShowError(ex, Nothing)
        End Try
    End Sub

End Class
