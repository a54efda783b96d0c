Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms.Design
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports WindowsApplication1.ClsMain.Temp

Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs one query per click and rebuilds the grid from scratch. Nothing is cached between
    ''' clicks except the globals and dtAlloc, which some branches overwrite.
    ''' </summary>
    Private Sub btncriteria_Click(sender As Object, e As EventArgs) Handles btncriteria.Click
        ' Holds whatever getEmailsending returns for the chosen code. This handler only passes it
        ' on to GetdetailData and never inspects or changes it.
        Dim datafilter As String = String.Empty
        Dim data As New DataTable
        Dim response As String = String.Empty
        Try
            ' Resets the view to read-only on every click. The OT and Manpower branches turn
            ' editing on, and without this reset the next report type loaded would inherit an
            ' editable grid.
            GrVwMain.OptionsBehavior.Editable = False
            ' Because of Option Compare Text, these Case labels match the combo text without
            ' regard to case. Text that matches no label, including an empty combo, falls to Case
            ' Else.
            Select Case CboReportType.Text
                Case "WorkOut Details"
                    ' Code 2 selects the WorkOut Details query. Both dates are formatted as
                    ' four-digit year, two-digit month and two-digit day separated by slashes,
                    ' whatever the machine's date settings are.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 2, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    ' The comparison is case-insensitive and ignores surrounding spaces. On a
                    ' match, the company globals and the first email code are overwritten before
                    ' the query. Since these are shared fields, the new values also stay in place
                    ' for later clicks and for other code that reads them.
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    ' Uses whatever company and email-code globals are current at this point,
                    ' either the overridden ones from just above or the ones already held.
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    ' The no-record message fires only for a table that exists and has zero rows.
                    ' A Nothing result skips it and carries on to the binding below.
                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            ' The form title is appended straight after the text with no
                            ' separator. Unlike every other branch, this one has not cleared the
                            ' grid yet, so exiting here leaves the previous report's rows on
                            ' screen.
                            XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If

                    ' Clearing the columns lets the grid regenerate them from the new table's
                    ' schema on rebind. The Columns lookups that follow depend on those generated
                    ' columns being named after the DataTable's field names.
                    GrVwMain.Columns.Clear()
                    ' Setting DataSource to Nothing before assigning the table makes the grid
                    ' rebind even when the same DataTable instance comes back.
                    GrConMain.DataSource = Nothing
                    GrConMain.DataSource = data
                    ' The eight widths here add up to 840 pixels (75+96+85+82+82+99+188+133). That
                    ' matches the four 210-pixel columns used by the next few report types.
                    GrVwMain.Columns("EName").Width = 75
                    GrVwMain.Columns("Ccode").Width = 96
                    GrVwMain.Columns("CanControl").Width = 85
                    GrVwMain.Columns("CanIUS").Width = 82
                    GrVwMain.Columns("CanWL").Width = 82
                    GrVwMain.Columns("CanWD").Width = 99
                    GrVwMain.Columns("Email").Width = 188
                    GrVwMain.Columns("Branch").Width = 133
                Case "T&A Summary"
                    ' In this branch and the ones below, the grid is cleared before querying. An
                    ' empty result therefore leaves a blank grid rather than the previous report.
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Code 3 selects the T&A Summary query. The product-name override below is the
                    ' same one applied in the first branch.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 3, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    ' Columns are cleared above and regenerated here when the new table is bound,
                    ' so widths can be set by field name straight away.
                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                    GrVwMain.Columns("PrintDate").Width = 210
                    GrVwMain.Columns("ProcessDate").Width = 210
                Case "LeaveApplication"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Code 4 selects the leave-application query. The rest of the branch follows
                    ' the same clear, query, check and bind sequence as T&A Summary.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 4, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If

                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                    GrVwMain.Columns("LeaveType").Width = 210
                    GrVwMain.Columns("ProcessDate").Width = 210
                Case "OT&ComplimentaryLeave"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Code 5 selects the overtime and complimentary-leave query. This is one of
                    ' the two branches that leave the grid editable.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 5, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    GrConMain.DataSource = data
                    ' SNo is narrowed to 50 pixels and given the txt repository editor as its
                    ' in-place editor. The full set of widths in this branch adds up to 920
                    ' pixels.
                    GrVwMain.Columns("SNo").Width = 50
                    GrVwMain.Columns("SNo").ColumnEdit = txt
                    GrVwMain.Columns("EName").Width = 80
                    GrVwMain.Columns("DateP").Width = 90
                    GrVwMain.Columns("DateE").Width = 90
                    GrVwMain.Columns("Ccode").Width = 90
                    GrVwMain.Columns("CanIUS").Width = 90
                    GrVwMain.Columns("CanWL").Width = 80
                    GrVwMain.Columns("CanControl").Width = 90
                    GrVwMain.Columns("CanWD").Width = 90
                    GrVwMain.Columns("ReplacementFor").Width = 90
                    GrVwMain.Columns("RequestEcode").Width = 80
                    ' Editing is switched on for the whole view. The start of this handler turns
                    ' it off again before a later click loads another report type.
                    GrVwMain.OptionsBehavior.Editable = True
                ' Reimbursement/Advance uses code 6.
                Case "Reimbursement/Advance"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' There is no product-name override here, so the query uses whatever the
                    ' globals currently hold. That can be values written by an earlier click on a
                    ' branch that overrides them.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 6, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If

                    GrConMain.DataSource = data
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("LeaveType").Width = 210
                    GrVwMain.Columns("Remarks").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                ' Duty list uses code 7 for the grid rows, and code 8 for a second table kept in
                ' dtAlloc.
                Case "Duty list [InPlant]"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Like Reimbursement/Advance, this branch skips the product-name override and
                    ' queries with the globals as they stand.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 7, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    ' Of the five 210-pixel columns set below, Ccode is hidden right after, so the
                    ' visible sized columns take 840 pixels.
                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("CanControl").Width = 210
                    GrVwMain.Columns("CanIUS").Width = 210
                    GrVwMain.Columns("CanWD").Width = 210
                    ' Ccode keeps its width while hidden. AllocDate stays in the bound table even
                    ' though it is not shown.
                    GrVwMain.Columns("Ccode").Visible = False
                    GrVwMain.Columns("AllocDate").Visible = False
                    ' The code 8 query runs only after the code 7 rows have been bound. If the
                    ' empty-row check above exits early, dtAlloc keeps whatever it held from a
                    ' previous load. Its own row count is not checked here.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 8, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    dtAlloc = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                ' Code 9 selects the itinerary/rostering WorkOut query. Eight columns are set to
                ' 210 pixels each, 1680 in total, wider than the other fixed-width reports.
                Case "WorkOut Apply(Itinerary/Rostering)"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' The product-name override runs after getEmailsending and before
                    ' GetdetailData, the same order as in the other overriding branches. Only the
                    ' detail query sees the changed globals.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 9, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If

                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("CanControl").Width = 210
                    GrVwMain.Columns("CanIUS").Width = 210
                    GrVwMain.Columns("CanWD").Width = 210
                    GrVwMain.Columns("Email").Width = 210
                    GrVwMain.Columns("CanWL").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                ' T&A Regularization uses code 10 and sizes ten columns at 210 pixels.
                Case "T&A Regularization"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' The query string is built from the same date range as every other branch.
                    ' Only the numeric code differs.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 10, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("DateE").Width = 210
                    GrVwMain.Columns("PrintDate").Width = 210
                    GrVwMain.Columns("CaseCategory").Width = 210
                    GrVwMain.Columns("CaseDetails").Width = 210
                    GrVwMain.Columns("CanWL").Width = 210
                    GrVwMain.Columns("Direction").Width = 210
                    GrVwMain.Columns("Remarks").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                ' Travel and Expenses(TE) uses code 11. Its column list adds CaseReference,
                ' Description and TravellingMode to the regularization set.
                Case "Travel and Expenses(TE)"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Same override pattern, applied before the detail query.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 11, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("DateE").Width = 210
                    GrVwMain.Columns("PrintDate").Width = 210
                    GrVwMain.Columns("CaseCategory").Width = 210
                    GrVwMain.Columns("CaseDetails").Width = 210
                    GrVwMain.Columns("CaseReference").Width = 210
                    GrVwMain.Columns("Direction").Width = 210
                    GrVwMain.Columns("Remarks").Width = 210
                    GrVwMain.Columns("Description").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                    GrVwMain.Columns("TravellingMode").Width = 210
                ' Travel and Expenses(TA) uses code 12. It sizes nine columns, leaving out the
                ' Remarks, Branch and TravellingMode columns that TE sets.
                Case "Travel and Expenses(TA)"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Same override pattern, applied before the detail query.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 12, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("DateE").Width = 210
                    GrVwMain.Columns("PrintDate").Width = 210
                    GrVwMain.Columns("CaseCategory").Width = 210
                    GrVwMain.Columns("CaseDetails").Width = 210
                    GrVwMain.Columns("CaseReference").Width = 210
                    GrVwMain.Columns("Direction").Width = 210
                    GrVwMain.Columns("Description").Width = 210
                ' Travel/Event/Accommodation uses code 13. It sizes the widest set among the
                ' travel reports, including ArrangementCompleted.
                Case "Travel/Event/Accommodation"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Same override pattern, applied before the detail query.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 13, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    GrConMain.DataSource = data
                    GrVwMain.Columns("EName").Width = 210
                    GrVwMain.Columns("Ccode").Width = 210
                    GrVwMain.Columns("DateE").Width = 210
                    GrVwMain.Columns("PrintDate").Width = 210
                    GrVwMain.Columns("CaseCategory").Width = 210
                    GrVwMain.Columns("CaseDetails").Width = 210
                    GrVwMain.Columns("CaseReference").Width = 210
                    GrVwMain.Columns("Direction").Width = 210
                    GrVwMain.Columns("Description").Width = 210
                    GrVwMain.Columns("TravellingMode").Width = 210
                    GrVwMain.Columns("ArrangementCompleted").Width = 210
                    GrVwMain.Columns("Remarks").Width = 210
                    GrVwMain.Columns("Branch").Width = 210
                ' Manpower Request uses code 15 and is the second branch that leaves the grid
                ' editable.
                Case "Manpower Request/CommentForm12"
                    GrVwMain.Columns.Clear()
                    GrConMain.DataSource = Nothing
                    ' Same override pattern, applied before the detail query.
                    datafilter = ObjUtility.getEmailsending(objclsconn, 15, ddpFromdate.DateTime.ToString("yyyy/MM/dd"), ddpTodate.DateTime.ToString("yyyy/MM/dd"), "", gstrSSOw1, 0)
                    If System.Windows.Forms.Application.ProductName.Trim = "CONTOSO_ESS" Then
                        gstrCompID = "1"
                        gstrSSSCompName = "CONTOSO"
                        arrEcodeEmail(0) = ""
                    End If
                    data = objWorkFlowCls.GetdetailData(datafilter, gstrCompID, gstrSSSCompName, arrEcodeEmail(0), response, gstrSSOw1)

                    If data IsNot Nothing Then
                        If data.Rows.Count = 0 Then
                            Dim strMsg = XtraMessageBox.Show("No Record Found" + Me.Text)
                            Exit Sub
                        End If
                    End If
                    ' Every field listed below must exist in the returned table. A lookup by a
                    ' missing name gives no column to set, and the resulting exception is routed
                    ' to the Catch block.
                    GrConMain.DataSource = data
                    GrVwMain.Columns("SNo").Width = 50
                    ' As in the OT branch, SNo gets the txt editor. It is the only listed column
                    ' not locked below.
                    GrVwMain.Columns("SNo").ColumnEdit = txt
                    GrVwMain.Columns("RequestEcode").Width = 80
                    GrVwMain.Columns("ReplacementFor").Width = 90
                    GrVwMain.Columns("Branch").Width = 90
                    GrVwMain.Columns("Department").Width = 90
                    GrVwMain.Columns("Category").Width = 90
                    GrVwMain.Columns("Designation").Width = 90
                    GrVwMain.Columns("DateRequested").Width = 60
                    GrVwMain.Columns("DateRequired").Width = 80
                    GrVwMain.Columns("Local").Width = 80
                    GrVwMain.Columns("FrExpatriate").Width = 80
                    GrVwMain.Columns("MaleCRate").Width = 80
                    GrVwMain.Columns("FemaleCRate").Width = 80
                    GrVwMain.Columns("ExpatCRate").Width = 80
                    GrVwMain.Columns("Decision").Width = 90
                    GrVwMain.Columns("Reason").Width = 90
                    GrVwMain.Columns("Edate").Width = 80
                    ' Editing is enabled for the view as a whole, and then every sized column
                    ' except SNo is made read-only. SNo, plus any field not named in this list,
                    ' stays editable.
                    GrVwMain.OptionsBehavior.Editable = True
                    GrVwMain.Columns("RequestEcode").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("ReplacementFor").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Branch").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Department").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Category").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Designation").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("DateRequested").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("DateRequired").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Local").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("FrExpatriate").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("MaleCRate").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("FemaleCRate").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("ExpatCRate").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Decision").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Reason").OptionsColumn.ReadOnly = True
                    GrVwMain.Columns("Edate").OptionsColumn.ReadOnly = True
                    ' Alloc is hidden but stays in the bound table, so code that reads the data
                    ' source can still use it.
                    GrVwMain.Columns("Alloc").Visible = False
                Case Else
                    ' Reached when the combo text matches none of the labels. The grid is left as
                    ' it was, apart from the view having been set read-only at the start.
                    Dim strMsg = XtraMessageBox.Show("Invalid ReportName" + Me.Text)
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Any exception thrown in a branch ends here and is shown through ShowErrorMessage
            ' with this form as owner. That includes failures from the queries or from a column
            ' lookup by field name. Whatever was already bound or changed before the exception
            ' stays as it is.
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

End Class
