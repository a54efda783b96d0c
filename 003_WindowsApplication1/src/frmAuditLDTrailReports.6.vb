' Builds a SQL query over vw_tbl_Audit from the form's date pickers, report-type combo and filter
' check boxes, runs it through gclsADO.PopulateDataTable, and shows the result in the audit bank
' details grid. The query is built by string concatenation, and single quotes in the typed
' operator and account values are doubled before they are inserted. When CommonLogic.gEncryptQuery
' is set, a random salt is appended and the text is encrypted before it is sent, and the same flag
' is passed with it. The loaded table is kept in objdtBankTxns, and boolAudBankDetailsdtDataLoaded
' records whether rows were shown; both are class-level state outside this method. With Option
' Compare Text, every string = comparison in this file ignores case.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet.Export.Xlsx
Imports DevExpress.Utils
Imports DevExpress.Utils.Diagnostics
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Spreadsheet
Imports DevExpress.Export
Imports System.IO.Compression
Imports DevExpress.Charts.Native

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Takes no arguments and reads every input from form controls, so the pickers, combo, check
    ''' boxes and text boxes must hold the wanted values before the call. The wait cursor set next
    ''' is set back to the arrow on the no-rows exit, on the success path and after the result
    ''' checks.
    ''' </summary>
    Private Sub LoadAuditBanktDetailsReport()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' sErrMsg is passed to PopulateDataTable below. soperatorid and sAccount hold the raw
            ' text box values before they are trimmed and their quotes doubled.
            Dim Query As String = ""
            Dim sErrMsg As String = ""
            Dim soperatorid As String = ""
            Dim sAccount As String = ""

            ' Clearing the grid and dropping the previous table first means an empty or missing
            ' result does not leave the last report's rows on screen.
            grAuditBankDetails.DataSource = ""
            objdtBankTxns = Nothing
            ' Unchecked builds one SELECT from the report type and filters. Checked takes the Else
            ' branch, which joins several SELECT blocks end to end, each with its own date and
            ' filter conditions.
            If nchkReportonAll.CheckState = CheckState.Unchecked Then
                ' All five indexes, 0 to 4, produce the same nine-column list, so the chosen
                ' report type does not change the text built here.
                Select Case ccboReportType.SelectedIndex
                    Case 0 'ALL

                        Query = ""
                        Query &= "Select "
                        Query &= "AUDITSEQNO,"
                        Query &= "AUDITTITLE,"
                        Query &= "AUDITSTARTDATE,"
                        Query &= "AUDITSTARTTIME,"
                        Query &= "AUDITENDDATE,"
                        Query &= "AUDITENDTIME,"
                        Query &= "AUDITOPERATORID,"
                        Query &= "AUDITOPERATORNAME,"
                        Query &= "AUDITREMARKS"

                    Case 1 ' NI

                        Query = ""
                        Query &= "Select "
                        Query &= "AUDITSEQNO,"
                        Query &= "AUDITTITLE,"
                        Query &= "AUDITSTARTDATE,"
                        Query &= "AUDITSTARTTIME,"
                        Query &= "AUDITENDDATE,"
                        Query &= "AUDITENDTIME,"
                        Query &= "AUDITOPERATORID,"
                        Query &= "AUDITOPERATORNAME,"
                        Query &= "AUDITREMARKS"

                    Case 2 'SI

                        Query = ""
                        Query &= "Select "
                        Query &= "AUDITSEQNO,"
                        Query &= "AUDITTITLE,"
                        Query &= "AUDITSTARTDATE,"
                        Query &= "AUDITSTARTTIME,"
                        Query &= "AUDITENDDATE,"
                        Query &= "AUDITENDTIME,"
                        Query &= "AUDITOPERATORID,"
                        Query &= "AUDITOPERATORNAME,"
                        Query &= "AUDITREMARKS"

                    Case 3 'SD

                        Query = ""
                        Query &= "Select "
                        Query &= "AUDITSEQNO,"
                        Query &= "AUDITTITLE,"
                        Query &= "AUDITSTARTDATE,"
                        Query &= "AUDITSTARTTIME,"
                        Query &= "AUDITENDDATE,"
                        Query &= "AUDITENDTIME,"
                        Query &= "AUDITOPERATORID,"
                        Query &= "AUDITOPERATORNAME,"
                        Query &= "AUDITREMARKS"

                    Case 4

                        ' No reset is needed in this case because Query starts as an empty string
                        ' and only one Case runs.
                        Query &= "Select "
                        Query &= "AUDITSEQNO,"
                        Query &= "AUDITTITLE,"
                        Query &= "AUDITSTARTDATE,"
                        Query &= "AUDITSTARTTIME,"
                        Query &= "AUDITENDDATE,"
                        Query &= "AUDITENDTIME,"
                        Query &= "AUDITOPERATORID,"
                        Query &= "AUDITOPERATORNAME,"
                        Query &= "AUDITREMARKS"

                End Select

                ' Only the date parts are compared, so the times held by the two pickers never
                ' matter. With equal dates, both columns must match that one day. Otherwise an
                ' audit must start on or after the from date and end on or before the to date, so
                ' an audit that crosses either bound is left out.
                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    ' Dates are written as eight-digit year, month, day strings with the invariant
                    ' culture, so the literal is the same whatever the machine's regional
                    ' settings.
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDatefrom.DateTime.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
                Else
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE >= '" & dtxtDatefrom.DateTime.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Query &= " and AUDITENDDATE <= '" & dtxtDateTo.DateTime.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
                End If

                ' A checked Ignore Both box drops the operator and account conditions even when
                ' their own boxes are checked.
                If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If nchkOperator.CheckState = CheckState.Checked Then
                        soperatorid = ctxtOperatorname.Text
                        ' The operator name box is matched against AUDITOPERATORID after trimming.
                        ' Each single quote is doubled, so an input of ab'c becomes 'ab''c' and
                        ' the value stays inside its literal.
                        Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                    End If
                    If nchkAccount.CheckState = CheckState.Checked Then
                        ' Here the account text goes in untrimmed, whereas the account filter
                        ' after the If block trims it first.
                        Query = Query & " and AACCOUNTCODE = '" & Replace(ctxtAccountCode.Text, "'", "''") & "' "
                    End If
                End If
            Else
                ' Same nine-column list as the single-query branch, followed by the further blocks
                ' below.
                Query = ""
                Query &= "Select "
                Query &= "AUDITSEQNO,"
                Query &= "AUDITTITLE,"
                Query &= "AUDITSTARTDATE,"
                Query &= "AUDITSTARTTIME,"
                Query &= "AUDITENDDATE,"
                Query &= "AUDITENDTIME,"
                Query &= "AUDITOPERATORID,"
                Query &= "AUDITOPERATORNAME,"
                Query &= "AUDITREMARKS"

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    ' In this branch the Date is turned into text by Visual Basic's default
                    ' conversion, which follows the current culture rather than the yyyyMMdd form
                    ' used in the single-query branch.
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                Else
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE >= '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE <= '" & dtxtDateTo.DateTime.Date & "'"
                    Query &= " and AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDateTo.DateTime.Date & "'"
                End If

                If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If nchkOperator.CheckState = CheckState.Checked Then
                        soperatorid = ctxtOperatorname.Text
                        Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                    End If
                    If nchkAccount.CheckState = CheckState.Checked Then
                        Query = Query & " and " & Replace(ctxtAccountCode.Text, "'", "''") & "' "
                    End If
                End If

                ' Each further block is appended directly after the previous block's conditions,
                ' starting with either the text ")  V" or a left outer join on AACCOUNTCODE, and
                ' then repeats the column list, dates and filters.
                Query &= ")  V"
                Query &= "Select "
                Query &= "AUDITSEQNO,"
                Query &= "AUDITTITLE,"
                Query &= "AUDITSTARTDATE,"
                Query &= "AUDITSTARTTIME,"
                Query &= "AUDITENDDATE,"
                Query &= "AUDITENDTIME,"
                Query &= "AUDITOPERATORID,"
                Query &= "AUDITOPERATORNAME,"
                Query &= "AUDITREMARKS"

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                Else
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE >= '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE <= '" & dtxtDateTo.DateTime.Date & "'"
                    Query &= " and AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDateTo.DateTime.Date & "'"
                End If

                If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If nchkOperator.CheckState = CheckState.Checked Then
                        soperatorid = ctxtOperatorname.Text
                        Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                    End If
                    If nchkAccount.CheckState = CheckState.Checked Then
                        Query = Query & " and " & Replace(ctxtAccountCode.Text, "'", "''") & "' "
                    End If
                End If

                Query &= " Left outer join vw_tbl_Audit V on M.AACCOUNTCODE = V.AACCOUNTCODE"
                Query &= "Select "
                Query &= "AUDITSEQNO,"
                Query &= "AUDITTITLE,"
                Query &= "AUDITSTARTDATE,"
                Query &= "AUDITSTARTTIME,"
                Query &= "AUDITENDDATE,"
                Query &= "AUDITENDTIME,"
                Query &= "AUDITOPERATORID,"
                Query &= "AUDITOPERATORNAME,"
                Query &= "AUDITREMARKS"

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                Else
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE >= '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE <= '" & dtxtDateTo.DateTime.Date & "'"
                    Query &= " and AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDateTo.DateTime.Date & "'"
                End If

                If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If nchkOperator.CheckState = CheckState.Checked Then
                        soperatorid = ctxtOperatorname.Text
                        Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                    End If
                    If nchkAccount.CheckState = CheckState.Checked Then
                        Query = Query & " and " & Replace(ctxtAccountCode.Text, "'", "''") & "' "
                    End If
                End If

                Query &= ")  V"
                Query &= "Select "
                Query &= "AUDITSEQNO,"
                Query &= "AUDITTITLE,"
                Query &= "AUDITSTARTDATE,"
                Query &= "AUDITSTARTTIME,"
                Query &= "AUDITENDDATE,"
                Query &= "AUDITENDTIME,"
                Query &= "AUDITOPERATORID,"
                Query &= "AUDITOPERATORNAME,"
                Query &= "AUDITREMARKS"

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                Else
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE >= '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE <= '" & dtxtDateTo.DateTime.Date & "'"
                    Query &= " and AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDateTo.DateTime.Date & "'"
                End If

                If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If nchkOperator.CheckState = CheckState.Checked Then
                        soperatorid = ctxtOperatorname.Text
                        Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                    End If
                    If nchkAccount.CheckState = CheckState.Checked Then
                        Query = Query & " and " & Replace(ctxtAccountCode.Text, "'", "''") & "' "
                    End If
                End If

                Query &= ")  V"
                Query &= "Select "
                Query &= "AUDITSEQNO,"
                Query &= "AUDITTITLE,"
                Query &= "AUDITSTARTDATE,"
                Query &= "AUDITSTARTTIME,"
                Query &= " "
                Query &= "AUDITENDDATE,"
                Query &= "AUDITENDTIME,"
                Query &= "AUDITOPERATORID,"
                Query &= "AUDITOPERATORNAME,"
                Query &= "AUDITREMARKS"

                If dtxtDatefrom.DateTime.Date = dtxtDateTo.DateTime.Date Then
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                Else
                    Query &= " from vw_tbl_Audit Where  AUDITSTARTDATE >= '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE <= '" & dtxtDateTo.DateTime.Date & "'"
                    Query &= " and AUDITSTARTDATE = '" & dtxtDatefrom.DateTime.Date & "'"
                    Query &= " and AUDITENDDATE = '" & dtxtDateTo.DateTime.Date & "'"
                End If

                If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                    If nchkOperator.CheckState = CheckState.Checked Then
                        soperatorid = ctxtOperatorname.Text
                        Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                    End If
                    If nchkAccount.CheckState = CheckState.Checked Then
                        Query = Query & " and " & Replace(ctxtAccountCode.Text, "'", "''") & "' "
                    End If
                End If
            End If

            ' Runs after either branch, so these operator and account conditions go at the very
            ' end of whatever text was built, in addition to any added inside the branch.
            If nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                If nchkOperator.CheckState = CheckState.Checked Then
                    soperatorid = ctxtOperatorname.Text
                    Query = Query & " and AUDITOPERATORID = '" & Replace(soperatorid.Trim, "'", "''") & "' "
                End If
                If nchkAccount.CheckState = CheckState.Checked Then
                    sAccount = ctxtAccountCode.Text
                    ' Unlike the filter inside the single-query branch, the account code is
                    ' trimmed before its quotes are doubled.
                    Query = Query & " and AACCOUNTCODE = '" & Replace(sAccount.Trim, "'", "''") & "' "
                End If
            End If

            ' Because of Option Compare Text, a setting of yes or Yes also turns this on.
            If CommonLogic.gEncryptQuery = "YES" Then
                ' Rnd returns a Single of at least zero and below one. Its text is stored in the
                ' shared CommonLogic.gQuerySalt and joined to the query with nothing between them.
                CommonLogic.gQuerySalt = CStr(Rnd())
                Query = Query & "" & CommonLogic.gQuerySalt
                ' The query is logged twice under the same category value: once as plain SQL with
                ' the salt, and once after EncryptSql has transformed it.
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Enc Query :" & Query)
                Query = CCMService.Common.CommonCryptoEngine.EncryptSql(Query, "PSEC")
                CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "Enc Query :" & Query)
            End If

            ' Uses the first entry of gDBServers and passes gEncryptQuery, so the data layer gets
            ' the same setting that decided whether Query was encrypted.
            objdtBankTxns = gclsADO.PopulateDataTable(Query, CommonLogic.gDBSchema, CommonLogic.gDecryptKey, CommonLogic.gDBServers(0), sErrMsg, CommonLogic.gEncryptQuery)

            ' If no table comes back, there is no grid setup and no message, and control falls
            ' through to the cursor reset after the result checks.
            If objdtBankTxns IsNot Nothing Then

                If objdtBankTxns.Rows.Count > 0 Then
                    ' Columns are cleared before binding so the grid builds them again from the
                    ' new table instead of keeping the previous layout.
                    grvwAuditBankDetails.Columns.Clear()
                    grAuditBankDetails.DataSource = objdtBankTxns.DefaultView
                    grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False

                Else
                    grvwAuditBankDetails.Columns.Clear()
                    grAuditBankDetails.DataSource = Nothing

                End If

                ' For an empty result the user sees a message, the loaded flag is cleared, and the
                ' cursor is reset here because Exit Sub skips the reset further down.
                If objdtBankTxns.Rows.Count = 0 Then
                    Dim result As System.Windows.Forms.DialogResult
                    result = DevExpress.XtraEditors.XtraMessageBox.Show("No records found ", "Audit Bank Details", MessageBoxButtons.OK)
                    boolAudBankDetailsdtDataLoaded = False
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                Else
                    ' This repeats the binding made above for a non-empty table. The fixed widths
                    ' for the first three columns need at least three columns, and the nine-column
                    ' select provides them.
                    grAuditBankDetails.DataSource = objdtBankTxns.DefaultView
                    grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                    grvwAuditBankDetails.Columns(0).Width = 150
                    grvwAuditBankDetails.Columns(1).Width = 90
                    grvwAuditBankDetails.Columns(2).Width = 300

                    Dim ncounter As Integer
                    ' Grid columns and objdtBankTxns columns are read with the same index, so this
                    ' relies on the generated grid columns keeping the table's column order.
                    For ncounter = 0 To grvwAuditBankDetails.Columns.Count - 1
                        grvwAuditBankDetails.Columns(ncounter).AppearanceHeader.TextOptions.WordWrap = True
                        grvwAuditBankDetails.Columns(ncounter).OptionsColumn.ReadOnly = True
                        grvwAuditBankDetails.Columns(ncounter).OptionsColumn.AllowEdit = False
                        grvwAuditBankDetails.Columns(ncounter).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                        With chkCboFreezeColumn
                            ' Each column name is added to the freeze-column combo. The returned
                            ' index n is not used.
                            Dim n As Integer = .Properties.Items.Add(objdtBankTxns.Columns(ncounter).ToString.Trim)
                        End With
                    Next

                    ' Puts a row count in the first column's footer, so a result of 12 rows reads
                    ' "Count: 12".
                    grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = "Count: {0}"

                    ' The flag is set only here, after rows have been bound and every column has
                    ' been set up.
                    boolAudBankDetailsdtDataLoaded = True
                    Me.Cursor = Cursors.Arrow
                End If
            End If

            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Any exception from building, encrypting, querying or binding is passed to
            ' CommonLogic.HandleException with this form.
            CommonLogic.HandleException(ex, Me)
        End Try
    End Sub

End Class
