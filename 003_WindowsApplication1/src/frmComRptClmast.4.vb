' Handles two jobs on a report form with three selection grids (grVwLdBack, grVwCDSL, grVwNSDL),
' one per tab. When the tab control is validated, the checked rows of all three grids are joined
' into one condition string, optionally encrypted, and passed to DataAccessLayer to fill the
' leSortOrder lookup. ShowSearch builds a union query over tables reached through the gdtlink
' database link and opens frmCommonSearch with it. When a record is picked, the matching row is
' focused in the grid of the active tab. Option Compare Text makes the = comparisons and InStr
' lookups in this file case-insensitive.
Option Compare Text

Imports CCMService.Authentication
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Base
Imports LdSchil.clsFormDetails
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common.UI
Imports CCMService.Entity.Schema.Desktop.Services.Reports

Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the condition built in tabMain_Validated: comma-separated triples of ID, reprint id
    ''' and quoted print date. It is reset to empty at the start of each validation.
    ''' </summary>
    Dim mstrQueueCondition As String
    ''' <summary>
    ''' While True, tabMain_Validated still builds mstrQueueCondition but skips the empty-selection
    ''' warning and the lookup reload.
    ''' </summary>
    Dim mblnFirstTab As Boolean

#Region "Form Events"

    ''' <summary>
    ''' Gathers checked rows from all three grids, in the order LdBack, CDSL, NSDL, whatever tab is
    ''' showing. An exception from any step, such as ToString on a missing cell value, goes to
    ''' ProcessError instead of escaping the event.
    ''' </summary>
    Private Sub tabMain_Validated(sender As Object, e As EventArgs) Handles tabMain.Validated
        Try

            Dim lstrTempCriteria = ""
            Dim lint = 0
            Dim lblnSuccess As Boolean = False
            mstrQueueCondition = ""
            ' Swaps the control's TabIndex between 0 and 1 on each validation. This is tab order
            ' only; SelectedTabPageIndex is not changed.
            If tabMain.TabIndex > 0 Then
                tabMain.TabIndex = 0
            Else
                tabMain.TabIndex = 1
            End If

            ' Filters are cleared first so that RowCount and the row handles 0 to RowCount-1 cover
            ' every row, not only the rows the user had filtered down to.
            grVwLdBack.ClearColumnsFilter()
            Dim count As Integer = grVwLdBack.RowCount
            If count > 0 Then

                For lint = 0 To grVwLdBack.RowCount - 1

                    ' A row counts as selected only when its IsCheked cell reads "1".
                    If grVwLdBack.GetRowCellValue(lint, "IsCheked").ToString() = "1" Then

                        ' A comma goes in only when the string is not empty. Two checked rows give
                        ' "A1, 2, 'D1',B7, 3, 'D2'" after upper-casing. Only the date is quoted.
                        mstrQueueCondition &= IIf(Trim(mstrQueueCondition) = "", "", ",") & "" & "" & UCase(grVwLdBack.GetRowCellValue(lint, "ID").ToString()) & "" & ", " & "" & UCase(grVwLdBack.GetRowCellValue(lint, "ReprintId").ToString()) & ", '" & UCase(grVwLdBack.GetRowCellValue(lint, "PRINTDATE").ToString()) & "" & "'"



                    End If
                Next
            End If

            grVwCDSL.ClearColumnsFilter()
            Dim countCDSl As Integer = grVwCDSL.RowCount
            If countCDSl > 0 Then

                For lint = 0 To grVwCDSL.RowCount - 1

                    If grVwCDSL.GetRowCellValue(lint, "IsCheked").ToString() = "1" Then

                        ' Same triple layout as the LdBack grid, but taken from the CDSL_POLCODE
                        ' and REPRICDSL_REPRINTIDNTID columns.
                        mstrQueueCondition &= IIf(Trim(mstrQueueCondition) = "", "", ",") & "" & "" & UCase(grVwCDSL.GetRowCellValue(lint, "CDSL_POLCODE").ToString()) & "" & ", " & "" & UCase(grVwCDSL.GetRowCellValue(lint, "REPRICDSL_REPRINTIDNTID").ToString()) & ", '" & UCase(grVwCDSL.GetRowCellValue(lint, "PRINTDATE").ToString()) & "" & "'"



                    End If
                Next
            End If

            '-------------nsdl------
            grVwNSDL.ClearColumnsFilter()
            ' There is no RowCount guard here; with zero rows the loop runs from 0 to -1 and does
            ' nothing.
            For lint = 0 To grVwNSDL.RowCount - 1

                If grVwNSDL.GetRowCellValue(lint, "IsCheked").ToString() = "1" Then

                    ' NSDL rows use the NSDL_POLCODE and REPRINSDL_REPRINTIDNTID columns in the
                    ' same triple layout.
                    mstrQueueCondition &= IIf(Trim(mstrQueueCondition) = "", "", ",") & "" & "" & UCase(grVwNSDL.GetRowCellValue(lint, "NSDL_POLCODE").ToString()) & "" & ", " & "" & UCase(grVwNSDL.GetRowCellValue(lint, "REPRINSDL_REPRINTIDNTID").ToString()) & ", '" & UCase(grVwNSDL.GetRowCellValue(lint, "PRINTDATE").ToString()) & "" & "'"



                End If
            Next

            If Not mblnFirstTab Then
                If mstrQueueCondition = "" Then
                    ' An empty selection stops the reload. Focus returns to the LdBack grid
                    ' whichever tab is active.
                    Dim result As DialogResult = XtraMessageBox.Show("Please Select Atleast One Item!!!.", "Warning - " & Text, MessageBoxButtons.OK)


                    grVwLdBack.Focus()
                    Exit Sub

                ElseIf gstrFrom = "1" Then
                    ' Rnd returns a value from 0 up to but not including 1. It is stored in
                    ' gstrLdIndex and appended straight after the last quote, with no comma.
                    gstrLdIndex = Rnd()
                    mstrQueueCondition += "Ldindex =" & gstrLdIndex

                    Call Logger.WriteLog(LogCategory.Info, "mstrQueueCondition :" & mstrQueueCondition)
                    ' For the gstrFrom "1" path, the condition is logged, encrypted with
                    ' CommonCryptoEngine.EncryptSql, and logged again. Other gstrFrom values send
                    ' the plain condition.
                    mstrQueueCondition = CommonCryptoEngine.EncryptSql(mstrQueueCondition, "ENCRYPTION_KEY_PLACEHOLDER")
                    Call Logger.WriteLog(LogCategory.Info, "mstrEncryptQueueCondition :" & mstrQueueCondition)
                End If
                ' The DataTable from getDataList is bound through its DefaultView.
                ' lstrTempCriteria is always an empty string here.
                leSortOrder.Properties.DataSource = DataAccessLayer.DataAcessModule.getDataList(mstrQueueCondition, gstrType, gstrTypeName, gstrDesc(0), lstrTempCriteria, gstrFrom).DefaultView

            End If

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' Search flow: build the query, run the checks for the active tab, add an optional literal,
    ''' show frmCommonSearch, then move the focus. The Using block disposes the dialog on every exit
    ''' path, including the early Exit Sub lines.
    ''' </summary>
    Private Sub ShowSearch()
        Try
            Using lfrmDDisplay As New frmCommonSearch
            Dim fields As String()
            Dim lintLoc As Integer
            Dim strSearchSQL As String = ""
            ' The outer select renames columns to the names the search dialog lists. CLIENTNAME,
            ' AGENTNAME and ACCOUNTNO are blank constants, and every row gets DELADDSTS1 = 1.
            strSearchSQL += "select distinct POLCODE ID,CLTCODE PAYERCODE,' ' CLIENTNAME,DEBTCODE AGENTCODE,'' AGENTNAME,'' ACCOUNTNO,PHNO PHONENO, "
            strSearchSQL += "1 DELADDSTS1 "
            strSearchSQL += "from ("
            ' The first branch counts unprinted, DELADDSTS1 = 1 rows that pass the policy, PMO and
            ' PSR status filters. It reports the count as NOD and sets NSD to 0.
            strSearchSQL += "SELECT COUNT('X') NOD, 0 NSD,PMD.DELADDSTS1, "
            strSearchSQL += "PMD.POLCODE,POL.CLTCODE,POL.DEBTCODE,CLT.PRFLNAM CLIENTNAME,POL.ACCOUNTNO,POL.PHNO1 PHNO,CLT.CLTYPE LMODE "
            ' Every table name gets "@" plus gdtlink, which is Oracle database-link syntax, so all
            ' six joined tables come from that link.
            strSearchSQL += "FROM BCLPOL@" & gdtlink & " POL, BCLPMO@" & gdtlink & " PMO, BCLPMD@" & gdtlink & " PMD, BCLPSR@" & gdtlink & " PSR, "
            strSearchSQL += "BCLCLT@" & gdtlink & " DBT, BCLCLT@" & gdtlink & " CLT "
            strSearchSQL += "WHERE POL.POLCODE=PMO.POLCODE AND PMO.POLCODE=PMD.POLCODE AND PMD.POLCODE=PSR.POLCODE AND PSR.POLCODE=POL.POLCODE AND POL.DEBTCODE=DBT.CLTCODE AND POL.CLTCODE=CLT.CLTCODE AND POL.POLCODE=PSR.POLCODE "
            strSearchSQL += "AND ACCSTS='0' AND POL.STSFLG IN ('1','3') AND  PMD.DCLFLAG='1' AND PMO.STSFLG IN ('3','1') AND ('2') IN (PSR.SRSTS2) AND POL.REQDT3 IS NULL AND POL.REQDT2 IS NULL AND "
            strSearchSQL += " POL.STSFLG='1' AND "
            strSearchSQL += "PMD.PRINTDATE IS NULL "
            strSearchSQL += "AND PMD.DELADDSTS1=1 "
            strSearchSQL += "GROUP BY PMD.DELADDSTS1,PMD.POLCODE,POL.CLTCODE,POL.DEBTCODE,CLT.PRFLNAM,POL.ACCOUNTNO,POL.PHNO1,CLT.CLTYPE "
            ' The second branch adds a join to BCLLDC on LDCNO and keeps rows whose checklist
            ' status is '4'. It reports its count as NSD with NOD 0. UNION removes duplicate rows
            ' across the two branches.
            strSearchSQL += "UNION SELECT 0 NOD,COUNT(*) NSD,PMD.DELADDSTS1,PMD.POLCODE ,POL.CLTCODE,POL.DEBTCODE,CLT.PRFLNAM CLIENTNAME,POL.ACCOUNTNO,POL.PHNO1 PHNO, "
            strSearchSQL += "CLT.CLTYPE LMODE "
            strSearchSQL += "FROM BCLPOL@" & gdtlink & " POL, BCLPMO@" & gdtlink & " PMO, BCLPMD@" & gdtlink & " PMD, BCLPSR@" & gdtlink & " PSR, "
            strSearchSQL += "BCLCLT@" & gdtlink & " DBT, BCLCLT@" & gdtlink & " CLT,BCLLDC@" & gdtlink & " CHL "
            strSearchSQL += "WHERE POL.POLCODE=PMO.POLCODE AND PMO.POLCODE=PMD.POLCODE AND PMD.POLCODE=PSR.POLCODE AND PSR.POLCODE=POL.POLCODE AND POL.DEBTCODE=DBT.CLTCODE AND POL.CLTCODE=CLT.CLTCODE AND POL.POLCODE=PSR.POLCODE AND PMD.LDCNO=CHL.LDCNO "
            strSearchSQL += "AND PMD.STSFLG IN ('6020') AND ACCSTS='0' AND CHL.STSFLG='4' AND  PSR.SRSTS2 IN ('2') AND POL.REQDT3 IS NULL AND POL.REQDT2 IS NULL AND POL.NEWTRMGRP='1' "
            strSearchSQL += "AND PMD.PRINTDATE IS NULL "
            strSearchSQL += "AND PMD.DELADDSTS1=1 "
            strSearchSQL += "GROUP BY PMD.DELADDSTS1 ,PMD.POLCODE ,POL.CLTCODE,POL.DEBTCODE,CLT.PRFLNAM,POL.ACCOUNTNO,POL.PHNO1,CLT.CLTYPE "
            strSearchSQL += ")"
            ' The query passed to frmCommonSearch ends with this concatenated key: POLCODE twice,
            ' then the client name and phone, each followed by "¥".
            strSearchSQL += "WHERE  POLCODE||POLCODE||'¥'||CLIENTNAME||'¥'||PHNO||'¥'"
            ' All three cases work the same way and differ only in which grid view they read and
            ' reset.
            Select Case tabMain.SelectedTabPageIndex
                Case 0
                    If InStr(grVwLdBack.FilterPanelText.Trim(), "<FILTER_NOT_ALLOWED>") > 0 Then
                        Dim lResult As DialogResult = XtraMessageBox.Show("<SEARCH_WARNING_MESSAGE>", "Warning - " & Text, MessageBoxButtons.OK)
                        grVwLdBack.Focus()
                        Exit Sub
                    End If
                    If grVwLdBack.SortedColumns.Count > 0 Then
                        If grVwLdBack.SortedColumns(0).FieldName = "<RESTRICTED_SORT_FIELD>" Then
                            Dim lResult As DialogResult = XtraMessageBox.Show("<SEARCH_WARNING_MESSAGE>", "Warning - " & Text, MessageBoxButtons.OK)
                            Dim lblnFocus As Boolean = grVwLdBack.Focus()
                            Exit Sub
                        End If
                    End If
                    strSearchSQL += ""
                    ' When the filter panel contains the key marker, the text from four characters
                    ' past the marker is taken, upper-cased and trimmed. One pair of outer single
                    ' quotes is stripped, and inner quotes are doubled before it is added as a
                    ' quoted literal. For example, "'O'NEIL'" becomes 'O''NEIL'.
                    If InStr(grVwLdBack.FilterPanelText.Trim(), "<FILTER_KEY>") > 0 Then strSearchSQL = strSearchSQL & "" & " '" & System.Text.RegularExpressions.Regex.Replace(UCase(Mid(grVwLdBack.FilterPanelText.Trim(), InStr(grVwLdBack.FilterPanelText.Trim(), "<FILTER_KEY>") + 4)).Trim(), "^'(.*)'$", "$1").Replace("'", "''") & "'"
                    ' ClearSorting leaves SortedColumns empty, so the next line always clears the
                    ' dialog's OrderBy.
                    grVwLdBack.ClearSorting()
                    If grVwLdBack.SortedColumns.Count = 0 Then lfrmDDisplay.OrderBy = ""

                Case 1
                    If InStr(grVwCDSL.FilterPanelText.Trim(), "<FILTER_NOT_ALLOWED>") > 0 Then
                        XtraMessageBox.Show("<SEARCH_WARNING_MESSAGE>", "Warning - " & Text, MessageBoxButtons.OK)
                        Dim lblnFocus As Boolean = grVwCDSL.Focus()
                        Exit Sub
                    End If
                    If grVwCDSL.SortedColumns.Count > 0 Then
                        If grVwCDSL.SortedColumns(0).FieldName = "<RESTRICTED_SORT_FIELD>" Then
                            Dim lResult As DialogResult = XtraMessageBox.Show("<SEARCH_WARNING_MESSAGE>", "Warning - " & Text, MessageBoxButtons.OK)
                            Dim lblnFocus As Boolean = grVwCDSL.Focus()
                            Exit Sub
                        End If
                    End If
                    strSearchSQL += ""
                    If InStr(grVwCDSL.FilterPanelText.Trim(), "<FILTER_KEY>") > 0 Then strSearchSQL = strSearchSQL & "" & " '" & System.Text.RegularExpressions.Regex.Replace(UCase(Mid(grVwCDSL.FilterPanelText.Trim(), InStr(grVwCDSL.FilterPanelText.Trim(), "<FILTER_KEY>") + 4)).Trim(), "^'(.*)'$", "$1").Replace("'", "''") & "'"
                    grVwCDSL.ClearSorting()
                    If grVwCDSL.SortedColumns.Count = 0 Then lfrmDDisplay.OrderBy = ""

                Case 2
                    If InStr(grVwNSDL.FilterPanelText.Trim(), "<FILTER_NOT_ALLOWED>") > 0 Then
                        Dim lResult As DialogResult = XtraMessageBox.Show("<SEARCH_WARNING_MESSAGE>", "Warning - " & Text, MessageBoxButtons.OK)
                        grVwNSDL.Focus()
                        Exit Sub
                    End If
                    If grVwNSDL.SortedColumns.Count > 0 Then
                        If grVwNSDL.SortedColumns(0).FieldName = "<RESTRICTED_SORT_FIELD>" Then
                            Dim lResult As DialogResult = XtraMessageBox.Show("<SEARCH_WARNING_MESSAGE>", "Warning - " & Text, MessageBoxButtons.OK)
                            Dim lblnFocus As Boolean = grVwNSDL.Focus()
                            Exit Sub
                        End If
                    End If
                    strSearchSQL += ""
                    If InStr(grVwNSDL.FilterPanelText.Trim(), "<FILTER_KEY>") > 0 Then strSearchSQL = strSearchSQL & "" & " '" & System.Text.RegularExpressions.Regex.Replace(UCase(Mid(grVwNSDL.FilterPanelText.Trim(), InStr(grVwNSDL.FilterPanelText.Trim(), "<FILTER_KEY>") + 4)).Trim(), "^'(.*)'$", "$1").Replace("'", "''") & "'"
                    grVwNSDL.ClearSorting()
                    If grVwNSDL.SortedColumns.Count = 0 Then lfrmDDisplay.OrderBy = ""

            End Select
            With lfrmDDisplay
                .Text = "Search Result for "
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "Policy Code Or Cheklist No Or Cheqno ¥ Client Name ¥ Phone No ¥ "
                .SearchSQL = strSearchSQL

                .ctxtSreachText.Text.ToUpper()

                ' A blank ResultList, for example after closing the dialog without choosing, ends
                ' the search without moving the focus.
                Dim lRes As DialogResult = .ShowDialog()
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                ' The result is split on "¥", the same separator used in SearchFiledsList. Only
                ' Position is used afterwards, as the row handle to focus.
                fields = .ResultList.Split("¥"c)
                lintLoc = .Position
            End With

            ' Unless the dialog reports "No Records Found", focus moves to the returned position
            ' in the active tab's grid. Case Else covers tab 0 and any other index.
            If InStr(lfrmDDisplay.ResultList, "No Records Found") = 0 Then
                Select Case tabMain.SelectedTabPageIndex
                    Case 1
                        grVwCDSL.FocusedRowHandle = lintLoc
                    Case 2
                        grVwNSDL.FocusedRowHandle = lintLoc
                    Case Else
                        grVwLdBack.FocusedRowHandle = lintLoc
                End Select
            End If
            End Using
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub


#End Region

End Class
