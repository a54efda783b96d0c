' Builds an SMS candidate query from the checked rows of the SMS type grid and shows the result in
' the SMS detail grid. The method walks the checked types three times. The first walk builds each
' type's SQL fragments, the second joins them into one statement in grid order, and the third,
' after the data is bound, sets the columns for each type. Between the second and third walks the
' statement may be tagged and encrypted, and it is then run through GetGldatatable into the
' form-level GdSelect table. Option Compare Text makes the string comparisons here, such as the
' g_SqlMode and l_sql tests, case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Create SMS"
    ''' <summary>
    ''' Reads only form state: the checked rows and type values in grvwSMSType and the two date
    ''' pickers. It returns nothing to the caller; its results are GdSelect, g_SqlToken and the
    ''' rebuilt grvwSMSDetail.
    ''' </summary>
    Private Sub DoCreateSMS()

        Dim l_sql, l_sql_cust, l_sqlwhere, l_sqlcrit, l_sqlorderby, l_SMSInfo As String
        Dim l_cmrvar As Integer
        Dim l_bln As Boolean = False

        Try

            l_SMSInfo = ""
            l_sql_cust = ""
            l_sqlorderby = ""
            l_sqlwhere = ""
            l_sqlcrit = ""
            l_sql = ""
            Dim l_str As String = ""
            Dim l_sql_bctt As String = ""
            Dim l_sql_cshp As String = ""
            Dim l_sql_hd As String = ""
            Dim l_sql_ptkh As String = ""
            Dim l_sql_ptpn As String = ""
            Dim l_sql_for_inf As String = ""
            Dim l_sql_bctt_val As String = ""
            Dim l_sql_cshp_val As String = ""
            Dim l_sql_hd_val As String = ""
            Dim l_sql_ptkh_val As String = ""
            Dim l_sql_ptpn_sub As String = ""
            Dim l_sql_ptpn_val As String = ""
            Dim l_sql_spr As String = ""
            Dim l_sql_bctt_sms As String = ""
            Dim l_sql_cshp_sms As String = ""
            Dim l_sql_hd_sms As String = ""
            Dim l_sql_ptkh_sms As String = ""
            Dim l_sql_ptpn_sms As String = ""
            Dim l_sql_cust_sms As String = ""
            Dim l_sqlwhere_bctt As String = ""
            Dim l_sqlwhere_cshp As String = ""
            Dim l_sqlwhere_hd As String = ""
            Dim l_sqlwhere_ptkh As String = ""
            Dim l_sqlwhere_ptpn As String = ""
            Dim l_sqlwhere_spr As String = ""
            Dim l_sqltable_bctt As String = ""
            Dim l_sqltable_cshp As String = ""
            Dim l_sqltable_hd As String = ""
            Dim l_sqltable_ptkh As String = ""
            Dim l_sqltable_ptpn As String = ""
            Dim l_strcount As String = ""
            Dim l_sql_end As String = ""
            ' Collects one entry per checked type, in the order the assembly pass meets them; its
            ' size decides whether the tail in l_sql_end is built.
            Dim l_strarr As ArrayList = New ArrayList

            ' The method reads and rebuilds grid controls, so a call from another thread is sent
            ' to the UI thread with Invoke, which blocks until that call finishes. Exit Sub stops
            ' the original call from running the body a second time.
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf DoCreateSMS))
                Exit Sub
            End If

            ' Checks whether any SMS type is checked. With none, the method leaves before touching
            ' the detail grid, so the previous result stays on screen.
            For i As Integer = 0 To grvwSMSType.RowCount - 1
                If (grvwSMSType.GetRowCellValue(i, colTypeCheck) = 1) Then
                    l_bln = True
                    Exit For
                End If
            Next
            If l_bln = False Then
                Exit Sub
            End If
            ' Cleared before the assembly pass so the list only ever holds entries added in this
            ' run.
            l_strarr.Clear()

            l_strcount = ""
            l_sql = ""

            ' Shared customer fragment; every branch in the assembly pass begins with it, so a
            ' change here reaches every SMS type at once.
            l_sql_cust = ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""
            l_sql_cust = l_sql_cust & ""

            l_sqlcrit = ""

            ' l_sqlwhere is shared state: the For Information case appends its date filter to it,
            ' and each portfolio case puts its current value in front of its table fragment.
            l_sqlwhere = ""
            l_sqlwhere = l_sqlwhere & ""
            l_sqlwhere = l_sqlwhere & ""
            l_sqlwhere = l_sqlwhere & ""

            ' First pass: build the fragments for each checked type. Rows whose check cell is not
            ' 1 are skipped, and a type value outside 1 to 6 matches no case and adds nothing. If
            ' the same type is checked on two rows, the later row overwrites the earlier row's
            ' fragments. The exception is l_sqlwhere, which grows each time Case 1 runs.
            For row As Integer = 0 To grvwSMSType.RowCount - 1
                If grvwSMSType.GetRowCellValue(row, colTypeCheck).ToString.Trim = 1 Then
                    l_cmrvar = grvwSMSType.GetRowCellValue(row, colTypeValue)
                Else
                    Continue For
                End If

                Select Case l_cmrvar
                    Case 1 ' For Information
                        ' Select-list part used only by the For Information branch of the assembly
                        ' pass.
                        l_sql_for_inf = ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""
                        l_sql_for_inf = l_sql_for_inf & ""

                        ' Customer-side bounds for the For Information branch; they keep a.TrnDate
                        ' between the two pickers, both ends included.
                        l_sql_cust_sms = ""
                        l_sql_cust_sms = l_sql_cust_sms & ""
                        l_sql_cust_sms = l_sql_cust_sms & ""
                        l_sql_cust_sms = l_sql_cust_sms & ""
                        l_sql_cust_sms = l_sql_cust_sms & ""
                        ' The date is written in invariant MM/dd/yyyy form, and to_date reads it
                        ' back with the same mask. So are the portfolio dates below, except the
                        ' Saving Portfolio ones whose mask is not written here.
                        l_sql_cust_sms = l_sql_cust_sms & " AND a.TrnDate>= to_date('" & Me.dtFromDate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sql_cust_sms = l_sql_cust_sms & " AND a.TrnDate<= to_date('" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"

                        ' The same bounds on f.TrnDate go into the shared l_sqlwhere, so any
                        ' portfolio row handled after this one inherits them through its table
                        ' fragment.
                        l_sqlwhere = l_sqlwhere & " where f.TrnDate >= to_date('" & Me.dtFromDate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqlwhere = l_sqlwhere & " and f.TrnDate<= to_date('" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"

                    Case 2 ' Stock Portfolio
                        l_sql_bctt = ""
                        l_sql_bctt = ""
                        l_sql_bctt = l_sql_bctt & ""
                        l_sql_bctt = l_sql_bctt & ""

                        ' Value variant of the stock fragment. In the assembly pass the stock
                        ' branch puts it in the position where the other branches put l_sql_bctt.
                        l_sql_bctt_val = ""
                        l_sql_bctt_val = l_sql_bctt_val & ""
                        l_sql_bctt_val = l_sql_bctt_val & ""
                        l_sql_bctt_val = l_sql_bctt_val & ""

                        ' The stock where part starts from l_sqlcrit as it stands at this point.
                        l_sqlwhere_bctt = l_sqlcrit & ""

                        l_sqltable_bctt = ""
                        l_sqltable_bctt = l_sqltable_bctt & ""
                        l_sqltable_bctt = l_sqltable_bctt & ""
                        l_sqltable_bctt = l_sqltable_bctt & ""
                        ' Date bounds for the stock table fragment, formatted the same way as the
                        ' customer dates.
                        l_sqltable_bctt = l_sqltable_bctt & "" & Me.dtFromDate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_bctt = l_sqltable_bctt & "" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        ' This uses the value of l_sqlwhere at this moment. If the For Information
                        ' row sits below this row in the grid, its date filter is not yet in
                        ' l_sqlwhere and is left out here. Reordering the type grid therefore
                        ' changes the generated SQL.
                        l_sqltable_bctt = l_sqlwhere & l_sqltable_bctt

                    Case 3 ' Cash Portfolio
                        l_sql_cshp = ""
                        l_sql_cshp = ""
                        l_sql_cshp = l_sql_cshp & ""
                        l_sql_cshp = l_sql_cshp & ""

                        ' Cash follows the same pattern as stock. It has a base fragment, a value
                        ' variant for its own position, a where part from l_sqlcrit, and a dated
                        ' table fragment prefixed with l_sqlwhere as it stands now.
                        l_sql_cshp_val = ""
                        l_sql_cshp_val = l_sql_cshp_val & ""
                        l_sql_cshp_val = l_sql_cshp_val & ""
                        l_sql_cshp_val = l_sql_cshp_val & ""

                        l_sqlwhere_cshp = l_sqlcrit & ""

                        l_sqltable_cshp = ""
                        l_sqltable_cshp = l_sqltable_cshp & ""
                        l_sqltable_cshp = l_sqltable_cshp & ""
                        l_sqltable_cshp = l_sqltable_cshp & ""
                        l_sqltable_cshp = l_sqltable_cshp & "" & Me.dtFromDate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_cshp = l_sqltable_cshp & "" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_cshp = l_sqlwhere & l_sqltable_cshp

                    Case 4 ' Loan Portfolio
                        l_sql_hd = ""
                        l_sql_hd = l_sql_hd & ""
                        l_sql_hd = l_sql_hd & ""
                        l_sql_hd = l_sql_hd & ""

                        ' Loan, and placement below, follow the same four-part pattern. Their
                        ' where part is set only when the IndexOf test on l_sqlcrit passes;
                        ' otherwise it keeps its initial value.
                        l_sql_hd_val = ""
                        l_sql_hd_val = l_sql_hd_val & ""
                        l_sql_hd_val = l_sql_hd_val & ""
                        l_sql_hd_val = l_sql_hd_val & ""

                        If l_sqlcrit.IndexOf("") <= 0 Then
                            l_sqlwhere_hd = l_sqlcrit & ""
                        End If

                        l_sqltable_hd = ""
                        l_sqltable_hd = l_sqltable_hd & ""
                        l_sqltable_hd = l_sqltable_hd & ""
                        l_sqltable_hd = l_sqltable_hd & ""
                        l_sqltable_hd = l_sqltable_hd & "" & Me.dtFromDate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_hd = l_sqltable_hd & "" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_hd = l_sqlwhere & l_sqltable_hd

                    Case 5 ' Placement Portfolio
                        l_sql_ptkh = ""
                        l_sql_ptkh = l_sql_ptkh & ""
                        l_sql_ptkh = l_sql_ptkh & ""
                        l_sql_ptkh = l_sql_ptkh & ""

                        l_sql_ptkh_val = ""
                        l_sql_ptkh_val = l_sql_ptkh_val & ""
                        l_sql_ptkh_val = l_sql_ptkh_val & ""
                        l_sql_ptkh_val = l_sql_ptkh_val & ""

                        If l_sqlcrit.IndexOf("") <= 0 Then
                            l_sqlwhere_ptkh = l_sqlcrit & ""
                        End If

                        l_sqltable_ptkh = ""
                        l_sqltable_ptkh = l_sqltable_ptkh & ""
                        l_sqltable_ptkh = l_sqltable_ptkh & ""
                        l_sqltable_ptkh = l_sqltable_ptkh & ""
                        l_sqltable_ptkh = l_sqltable_ptkh & "" & Me.dtFromDate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_ptkh = l_sqltable_ptkh & "" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sqltable_ptkh = l_sqlwhere & l_sqltable_ptkh

                    Case 6 ' Saving Portfolio
                        ' Saving also builds a subquery text in l_sql_ptpn_sub. That text carries
                        ' the date bounds several times and becomes the Saving where part once
                        ' l_sqlcrit is put in front of it.
                        l_sql_ptpn = ""
                        l_sql_ptpn = l_sql_ptpn & ""
                        l_sql_ptpn = l_sql_ptpn & ""
                        l_sql_ptpn = l_sql_ptpn & ""

                        l_sql_ptpn_val = ""
                        l_sql_ptpn_val = l_sql_ptpn_val & ""
                        l_sql_ptpn_val = l_sql_ptpn_val & ""
                        l_sql_ptpn_val = l_sql_ptpn_val & ""

                        l_sql_ptpn_sub = ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & "" & Me.dtFromDate.DateTime & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & "" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & "" & Me.dtFromDate.DateTime & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & "" & Me.dtTodate.DateTime.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','MM/dd/yyyy')"
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & "" & Me.dtFromDate.DateTime & ""
                        l_sql_ptpn_sub = l_sql_ptpn_sub & "" & Me.dtTodate.DateTime & ""
                        l_sqlwhere_ptpn = l_sql_ptpn_sub
                        ' l_sqlcrit goes in front of the subquery, the same order used for the
                        ' other types' where parts.
                        l_sqlwhere_ptpn = l_sqlcrit & l_sqlwhere_ptpn
                        l_sql_ptpn_sub = l_sql_ptpn_val

                        l_sqltable_ptpn = ""
                        l_sqltable_ptpn = l_sqltable_ptpn & ""
                        l_sqltable_ptpn = l_sqltable_ptpn & ""
                        ' The Saving table fragment adds no date bounds of its own. Its dates come
                        ' from the subquery above and from l_sqlwhere.
                        l_sqltable_ptpn = l_sqlwhere & l_sqltable_ptpn

                End Select
            Next

            ' Second pass: join the fragments into one statement. It repeats the first pass's
            ' checks in the same grid order, so every fragment for a checked type already exists.
            ' Fragments of unchecked types keep the initial values set at the top.
            For row As Integer = 0 To grvwSMSType.RowCount - 1
                If grvwSMSType.GetRowCellValue(row, colTypeCheck).ToString.Trim = 1 Then
                    l_cmrvar = grvwSMSType.GetRowCellValue(row, colTypeValue)
                Else
                    Continue For
                End If

                Select Case l_cmrvar
                    Case 1 ' For Information
                        l_strcount = ""
                        ' The For Information branch assigns l_sql instead of appending, so it
                        ' replaces any text added by checked rows above it. It joins the customer
                        ' fragment and all four portfolio base fragments with l_sqlcrit and the
                        ' shared where. A second block then adds l_sql_for_inf and the customer
                        ' date bounds.
                        l_sql = l_sql_cust & l_sql_bctt & l_sql_cshp & l_sql_hd & l_sql_ptkh & l_sqlcrit & l_sqlwhere
                        l_sql = l_sql & "" & l_sql_for_inf & l_sql_bctt & l_sql_cshp & l_sql_hd & l_sql_ptkh & l_sql_cust_sms
                        l_sql = "" & l_sql & ""
                        l_strarr.Add("")

                    Case 2 ' Stock Portfolio
                        ' Each portfolio branch keeps the order customer, stock, cash, loan,
                        ' placement, then its where and table parts. In that order the branch's
                        ' own value variant replaces its own base fragment; here l_sql_bctt_val
                        ' takes the place of l_sql_bctt.
                        l_sql_bctt_sms = l_sql_cust & l_sql_bctt_val & l_sql_cshp & l_sql_hd & l_sql_ptkh & l_sqlwhere_bctt & l_sqltable_bctt
                        If l_sql <> "" Then
                            l_sql = l_sql & "" & l_sql_bctt_sms & ""
                            l_strcount = l_strcount & ""
                        Else
                            l_sql = l_sql & "" & l_sql_bctt_sms & ""
                            l_strcount = l_strcount & ""
                        End If
                        ' Each checked type adds one entry; once two types are checked, the tail
                        ' below is built.
                        l_strarr.Add("")

                    Case 3 ' Cash Portfolio
                        l_sql_cshp_sms = l_sql_cust & l_sql_bctt & l_sql_cshp_val & l_sql_hd & l_sql_ptkh & l_sqlwhere_cshp & l_sqltable_cshp
                        If l_sql <> "" Then
                            l_sql = l_sql & "" & l_sql_cshp_sms & ""
                            l_strcount = l_strcount & ""
                        Else
                            l_sql = l_sql & "" & l_sql_cshp_sms & ""
                            l_strcount = l_strcount & ""
                        End If
                        l_strarr.Add("")

                    Case 4 ' Loan Portfolio
                        l_sql_hd_sms = l_sql_cust & l_sql_bctt & l_sql_cshp & l_sql_hd_val & l_sql_ptkh & l_sqlwhere_hd & l_sqltable_hd
                        If l_sql <> "" Then
                            l_sql = l_sql & "" & l_sql_hd_sms & ""
                            l_strcount = l_strcount & ""
                        Else
                            l_sql = l_sql & "" & l_sql_hd_sms & ""
                            l_strcount = l_strcount & ""
                        End If
                        l_strarr.Add("")

                    Case 5 ' Placement Portfolio
                        l_sql_ptkh_sms = l_sql_cust & l_sql_bctt & l_sql_cshp & l_sql_hd & l_sql_ptkh_val & l_sqlwhere_ptkh & l_sqltable_ptkh
                        If l_sql <> "" Then
                            l_sql = l_sql & "" & l_sql_ptkh_sms & ""
                            l_strcount = l_strcount & ""
                        Else
                            l_sql = l_sql & "" & l_sql_ptkh_sms & ""
                            l_strcount = l_strcount & ""
                        End If
                        l_strarr.Add("")

                    Case 6 ' Saving Portfolio
                        ' Saving keeps all four portfolio base fragments and adds l_sql_ptpn_val
                        ' after them, so its branch has one more fragment than the others.
                        l_sql_ptpn_sms = l_sql_cust & l_sql_bctt & l_sql_cshp & l_sql_hd & l_sql_ptkh & l_sql_ptpn_val & l_sqlwhere_ptpn & l_sqltable_ptpn
                        If l_sql <> "" Then
                            l_sql = l_sql & "" & l_sql_ptpn_sms & ""
                            l_strcount = l_strcount & ""
                        Else
                            l_sql = l_sql & "" & l_sql_ptpn_sms & ""
                            l_strcount = l_strcount & ""
                        End If
                        l_strarr.Add("")

                End Select
            Next

            ' The tail pairs the first entry with each later one. With entries A, B and C the loop
            ' gives "A,B),(A,C),(" and the cut leaves "A,B),(A,C" before the prefix is added. With
            ' one checked type the block is skipped and l_sql_end keeps its initial value.
            If l_strarr.Count > 1 Then
                l_sql_end = ""
                For l_row As Integer = 1 To l_strarr.Count - 1
                    l_sql_end = l_sql_end & l_strarr(0).ToString & "," & l_strarr(l_row).ToString & "),("
                Next
                ' The cut removes the trailing three-character separator from the trimmed
                ' string.
                l_sql_end = "" & l_sql_end.Trim.Substring(0, l_sql_end.Trim.Length - 3)
            End If

            ' Wraps everything as a derived table with the alias a, with l_sql_end following the
            ' assembled text inside the parentheses. l_strcount grows once per portfolio branch
            ' and is placed both before "from" and after the alias.
            l_sql = "Select a.* " & l_strcount & "from (" & l_sql & l_sql_end & ") a " & l_strcount & ""

            ' In the mode tested here, the statement gets a random token from Rnd, kept in the
            ' shared g_SqlToken, and is then encrypted by CommonCryptoEngine.EncryptSql. The debug
            ' log receives the text before and after encryption. In other modes the SQL is passed
            ' on unchanged.
            If g_SqlMode = "" Then
                g_SqlToken = CStr(Rnd())
                l_sql = l_sql & "" & g_SqlToken
                Logger.WriteLog(LogCategory.Debug, "" & l_sql)
                l_sql = CommonCryptoEngine.EncryptSql(l_sql, "Create SMS")
                Logger.WriteLog(LogCategory.Debug, "" & l_sql)
            End If

            ' Main Execution
            GdSelect = GetGldatatable(l_sql, g_ServerName, g_DatabaseName, g_DBSchemas(0), l_SMSInfo, g_SqlMode)

            'Get data to grid
            grconSMSDetail.DataSource = Nothing
            ' The data source is detached and the columns cleared first, so columns from a
            ' previous run do not remain. The view builds its columns from the new table when the
            ' source is set.
            grvwSMSDetail.Columns.Clear()

            'Updating grid
            If GdSelect.Rows.Count > 0 Then
                ' With zero rows the grid stays unbound with no columns, and none of the column
                ' settings below run.
                grconSMSDetail.DataSource = GdSelect.DefaultView
                CommonGridSettingColumnFreeze(grvwSMSDetail)
                ' The view is editable, but every column after the first is made read-only, so
                ' only column 0 accepts edits. Column 0 also carries a Count summary of the rows.
                grvwSMSDetail.OptionsBehavior.Editable = True
                With grvwSMSDetail
                    .Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    For i As Integer = 1 To grvwSMSDetail.Columns.Count - 1
                        .Columns(i).OptionsColumn.ReadOnly = True
                    Next
                    ' These settings look up columns by field name, so the query result must
                    ' contain SMSCode, SMSText, SMSStartDate, SMSEndDate, CustomerName,
                    ' CustomerId, RmName, BmName and CustomerType. If a name is absent, the error
                    ' ends in HandleException.
                    .Columns("SMSCode").Width = 80
                    .Columns("SMSCode").Caption = "SMS Code"
                    .Columns("SMSText").Width = 200
                    .Columns("SMSText").Caption = "SMS Text"
                    ' SMSStartDate is shown through the cUsDteSMSSD repository editor instead of
                    ' the default one.
                    .Columns("SMSStartDate").ColumnEdit = cUsDteSMSSD
                    .Columns("SMSStartDate").Width = 70
                    .Columns("SMSStartDate").Caption = "SMS Start Date"
                    .Columns("SMSEndDate").Visible = False
                    .Columns("CustomerName").Width = 100
                    .Columns("CustomerName").Caption = "Customer Name"
                    .Columns("CustomerId").Width = 80
                    .Columns("CustomerId").Caption = "Customer Id"
                    .Columns("RmName").Visible = False
                    .Columns("BmName").Visible = False
                    .Columns("CustomerType").Width = 80
                    .Columns("CustomerType").Caption = ""
                End With
                ' Freeze settings are applied a second time, after the width and visibility
                ' changes above.
                CommonGridSettingColumnFreeze(grvwSMSDetail)

                ' Third pass: column layout for each type. Stock and cash both touch FundType and
                ' ProdType, so where settings overlap, the later row's values win.
                For i As Integer = 0 To grvwSMSType.RowCount - 1
                    If grvwSMSType.GetRowCellValue(i, colTypeCheck).ToString.Trim = 1 Then
                        l_cmrvar = grvwSMSType.GetRowCellValue(i, colTypeValue)
                    Else
                        Continue For
                    End If
                    With grvwSMSDetail
                        Select Case l_cmrvar
                            Case 1 ' For Information
                                ' With For Information checked, CustomerType is hidden even though
                                ' its caption was set above.
                                .Columns("CustomerType").Visible = False
                            Case 2 ' Stock Portfolio
                                .Columns("StockName").Width = 180
                                .Columns("StockName").Caption = "Stock Name"
                                .Columns("FundType").Width = 180
                                .Columns("FundType").Caption = "Fund Type"
                                .Columns("ProdType").Visible = False
                            Case 3 ' Cash Portfolio
                                .Columns("FundType").Width = 180
                                .Columns("FundTypeDesc").Width = 180
                                .Columns("FundType").Caption = "Fund Type"
                                .Columns("FundTypeDesc").Caption = "Fund Type Desc"
                                .Columns("ProdType").Visible = False
                            Case 4 ' Loan Portfolio
                                ' Loan and placement set the width and caption of their amount
                                ' columns and hide the officer id column; each of these names must
                                ' exist in the result.
                                .Columns("LnOtsAmt").Width = 80
                                .Columns("LnVolAmt").Width = 80
                                .Columns("LnOtsAmt").Caption = "Loan Outstanding"
                                .Columns("LnVolAmt").Caption = "Loan Volume"
                                .Columns("LnOfficerId").Visible = False
                            Case 5 ' Placement Portfolio
                                .Columns("PlcVolAmt").Width = 80
                                .Columns("PlcOtsAmt").Width = 80
                                .Columns("PlcVolAmt").Caption = "Placement Volume"
                                .Columns("PlcOtsAmt").Caption = "Placement Outstanding"
                                .Columns("PlcOfficerId").Visible = False
                            Case 6 ' Saving Portfolio
                                .Columns("").Width = 150
                                .Columns("").Width = 150
                                .Columns("").Width = 80
                                .Columns("").Width = 80
                                .Columns("").Width = 50
                                .Columns("").Width = 50
                                .Columns("").Width = 80
                                .Columns("").Width = 80
                                .Columns("").Width = 80
                                .Columns("").Width = 80
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Caption = ""
                                .Columns("").Visible = False
                        End Select
                    End With
                Next 'i
            End If 'l_count
        Catch ex As Exception
            ' Any failure lands here, from building or running the query to a missing column name.
            ' Work already done, such as clearing the detail grid, is not undone.
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

End Class
