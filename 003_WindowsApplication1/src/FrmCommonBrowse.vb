' Shows the rows of a query, or of the Attendance client lookup, in a DevExpress grid so the user
' can pick one, and hands the pick back through public fields. The caller fills pcBrowQuery,
' pcBrowFormCap, pcBrowseoption, pcColWidth and mbmultivalue before showing the form. Load fetches
' the data, hides columns for some captions, sets up totals and widths, and makes the form visible
' when setup succeeds. Double-click or Enter on a data row builds the return strings from the
' focused row, stores them with the binding position and closes. While the form is open the main
' menu form is disabled, and Option Compare Text makes every string comparison here, including the
' Select Case tests, case-insensitive.
Option Compare Text
Imports DevExpress
Imports DevExpress.XtraEditors
Imports TORVEDOR
Public Class FrmCommonBrowse


    'common form used to browse data in a tabular manner
    'variabes declareed to pass various values to calling method


    Public pcBrowQuery As String
    ''' <summary>
    ''' The click and Enter handlers read this field before they overwrite it with the pick. If the
    ''' user leaves with Escape, it keeps whatever the caller put in.
    ''' </summary>
    Public pcBrowRetString As String  'this goes out of form
    ' as a string,id not the exact value returned by datatset.
    Public pcBrowRetStringifsc As String  'this goes out of form
    ' as a string ,used for taking the ifsc code
    Public pcBrowRetStringBank As String 'this goes out of form
    ' as a string ,used for taking the bank name.
    Public pcBrowFormCap As String         'caption of the form
    ''' <summary>
    ''' Name of the grid column whose focused cell is returned when pcBrowseoption is Attendance;
    ''' every other option returns column 0.
    ''' </summary>
    Public pcBrowseInputString As String 'column for which inputstring 
    ''' <summary>
    ''' Empty or Nothing leaves each column at its best-fit width; otherwise the entries map in
    ''' order to columns 0, 1, 2 and so on, and each must be a whole number.
    ''' </summary>
    Public pcColWidth As String 'a list with comma seperated values for each column of the browse
    ''' <summary>
    ''' Set from the binding position of the grid's data source when a row is picked; the Integer is
    ''' stored as its text.
    ''' </summary>
    Public pnNetPosition As String 'declared outside in order to capture the position of the current row selected
    ''' <summary>
    ''' Cleared after each pick, so a caller that reuses this instance must set it again.
    ''' </summary>
    Public mbmultivalue As Boolean ' indicates whether form can make multiple selections of data to be returned to the caloing form
    ''' <summary>
    ''' Attendance swaps the data source; the other values only choose which totals Load sets up.
    ''' </summary>
    Public pcBrowseoption As String 'indicates whether the combobox selection of the combobox is passed in the form.


    ''' <summary>
    ''' Brackets are needed because MyClass is a Visual Basic keyword; the object is used only to
    ''' fetch the Attendance data.
    ''' </summary>
    Dim [myclass] As New clsClientMaster

    Private Sub FrmCommonBrowse_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ActivateParent()
    End Sub

    ''' <summary>
    ''' This reaches the form even while the grid has focus, because Load sets KeyPreview. Escape
    ''' closes without touching the return fields.
    ''' </summary>
    Private Sub FrmCommonBrowse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            doCatchHandler(ex, Me)
        End Try
    End Sub

    Private Sub FrmCommonBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim frmWait As DevExpress.Utils.WaitDialogForm

        ' Created before the Try so that every exit path below can dispose it.
        frmWait = New DevExpress.Utils.WaitDialogForm("wait....", "Getting Data For : " & pcBrowFormCap)



        Try
            ' Kept hidden until the grid is fully set up; the last step of the Try makes it
            ' visible.
            Me.Visible = False
            Me.KeyPreview = True
            Dim dtfilter As New DataTable
            Dim lcErrmsg As String = ""
            Dim lnwidth As Integer = 0

            Dim lcret As String = ""
            Select Case pcBrowseoption
                Case "Attendance"
                    ' Attendance ignores pcBrowQuery: the data comes from getclientbasicdetails
                    ' through doForGetData. Because lcErrmsg stays empty on this path, a Nothing
                    ' result closes the form without a message.
                    lcret = [myclass].getclientbasicdetails(cnCallon, ClientDetailType.Bank, "", 0, goLoginUser)
                    dtfilter = doForGetData(lcret, goLoginUser)
                Case Else
                    dtfilter = goDataAccess.GetDataTable(pcBrowQuery, gcDbUserId, gcDbPassword, gaDbSources(0), lcErrmsg, goLoginUser)
            End Select
            ' A Nothing table means the fetch failed. An empty table instead skips all grid setup
            ' and still shows the form with an unbound grid.
            If dtfilter Is Nothing Then
                frmWait.Dispose()
                If lcErrmsg <> "" Then XtraMessageBox.Show(lcErrmsg, pcBrowFormCap)
                Me.Close()
                Return
            End If

            If dtfilter.Rows.Count > 0 Then
                grconBrowse.DataSource = dtfilter.DefaultView
                ' A negative handle makes the click and Enter handlers ignore input until the user
                ' focuses a real row.
                grvwBrowse.FocusedRowHandle = -999997


                ' Options that are not listed, and those mapped to an empty string, get no extra
                ' totals because the call below is skipped.
                Dim lcsummarycolumns As String = ""
                Select Case pcBrowseoption
                    Case "Attendance"
                        lcsummarycolumns = ""
                    Case "Machine_Production_Register"
                        lcsummarycolumns = "LpCol3,SUM(LpCol4) as 'Estimated Tonnage',SUM(LpCol5) as 'T/A Tonnage',sum(LpCol5)/sum(LpCol4)*100 as 'T/A %'"
                    Case "Service_Schedule_due_report"
                        lcsummarycolumns = "Lpcol6"
                    Case "Gatepass"
                        lcsummarycolumns = ""
                    Case "Machine_Start"
                        lcsummarycolumns = ""
                    Case "Client_Tonnage_details"
                        lcsummarycolumns = "lpcol2"
                    Case "Client_Shift_BoardWise_TonnaeReport"
                        lcsummarycolumns = ""
                    Case "RCADHOC_Invoice"
                        lcsummarycolumns = ""
                    Case "RC_Invoice_GoIncentive"
                        lcsummarycolumns = "sum(lpcol4),sum(lpcol5)"
                        lcsummarycolumns += ",sum(lpcol6)"
                        lcsummarycolumns += ",sum(CASE WHEN (sum(lpcol6)<>0) THEN (sum(lpcol6)) ELSE (0) end)"
                        lcsummarycolumns += ",sum(lpcol7)"
                    Case "ScrutinyReport"
                        lcsummarycolumns = ""
                    Case "RC_InvoiceGo_GoIncentive"
                        lcsummarycolumns = "sum(lpcol4),sum(lpcol5)"
                        lcsummarycolumns += ",sum(lpcol6)"
                        lcsummarycolumns += ",sum(CASE WHEN (sum(lpcol6)<>0) THEN (sum(lpcol6)) ELSE (0) end)"
                        lcsummarycolumns += ",sum(lpcol7)"
                End Select
                If lcsummarycolumns <> String.Empty Then
                    doSetGridviewTotals(grvwBrowse, lcsummarycolumns)
                End If
                ' Summed from the widths the columns have now, before the best-fit or pcColWidth
                ' widths are applied further down. For the captions below, three columns of 150
                ' give 450 and a form width of 350.
                lnwidth = grvwBrowse.Columns.Select(Function(column) column.Width).Sum()
                ' Tests the form's current Text, which is still whatever it held before the
                ' caption is assigned.
                Select Case Text
                    Case FormCaptions.FormCap_ClientDetailBrowse
                        Me.Width = lnwidth - 100
                    Case Else

                End Select
                If Me.Text = "" Then
                    Me.Text = pcBrowFormCap
                End If
                ' These two captions need at least ten and four columns; fewer make the index
                ' throw, and the Catch then closes the form.
                If pcBrowFormCap = FormCaptions.FormCap_Dateentry Then
                    Me.grvwBrowse.Columns(0).Visible = False
                    Me.grvwBrowse.Columns(1).Visible = False
                    Me.grvwBrowse.Columns(2).Visible = False
                    Me.grvwBrowse.Columns(9).Visible = False
                ElseIf pcBrowFormCap = FormCaptions.FormCap_Client Then
                    Me.grvwBrowse.Columns(0).Visible = False
                    Me.grvwBrowse.Columns(1).Visible = False
                    Me.grvwBrowse.Columns(2).Visible = False
                    Me.grvwBrowse.Columns(3).Visible = False
                End If
                ' Uses Text after the step above, so a form that had no text is compared by
                ' pcBrowFormCap.
                Select Case Me.Text
                    Case FormCaptions.FormCap_WorkOrderReceiptReport, FormCaptions.FormCap_GateReport, FormCaptions.FormCap_HandoverReport
                        Me.Width = lnwidth - 100
                End Select
                doSetgrvwBrowseProperties(Me.grvwBrowse)
                If Me.grvwBrowse.Columns.Count > 0 Then
                    ' Both footers count rows. With 1234 rows, column 0 reads "Total number of
                    ' entry = 1,234" under a culture that uses comma separators.
                    grvwBrowse.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwBrowse.Columns(0).SummaryItem.DisplayFormat = "Total number of entry = {0:n0}"

                End If
                If Me.grvwBrowse.Columns.Count > 1 Then
                    grvwBrowse.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    ' Column 1 also counts rows; only its display format differs.
                    grvwBrowse.Columns(1).SummaryItem.DisplayFormat = MoneyDisplayFormat
                End If


                ' Overwrites any earlier caption, so the width tests above are the only place the
                ' earlier Text matters.
                Me.Text = pcBrowFormCap
                If pcColWidth = String.Empty Then
                    For gcn = 0 To grvwBrowse.Columns.Count - 1
                        Me.grvwBrowse.Columns(gcn).Width = Me.grvwBrowse.CalcColumnBestWidth(Me.grvwBrowse.Columns(gcn))
                    Next
                Else
                    ' Auto width is turned off so the given widths are kept. An entry that is not
                    ' an integer, or more entries than columns, throws and closes the form;
                    ' columns beyond the list keep their current width.
                    grvwBrowse.OptionsView.ColumnAutoWidth = False
                    Dim gccols() As String = pcColWidth.Split(",")
                    For gccnt = 0 To gccols.Count - 1
                        Me.grvwBrowse.Columns(gccnt).Width = Convert.ToInt32(gccols(gccnt))
                        ' Only the columns covered by pcColWidth get this smaller font; the rest
                        ' keep the grid's default.
                        Me.grvwBrowse.Columns(gccnt).AppearanceCell.Font = New Font("Vrinda", 7.8!, FontStyle.Regular)
                    Next

                End If


            End If
            frmWait.Dispose()
            ActivateParent()
            Me.Visible = True
        Catch ex As Exception

            ' The wait dialog is disposed and the form closed before the error is reported.
            frmWait.Dispose()
            Me.Close()

            doCatchHandler(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Negative row handles are ignored. On a data row the handler builds the return strings,
    ''' records the position and closes. The Enter handler below repeats this logic, so the two must
    ''' change together.
    ''' </summary>
    Private Sub grvwBrowse_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwBrowse.DoubleClick

        If grvwBrowse.FocusedRowHandle < 0 Then

        Else

            Try
                Dim retarraystring() As String = Split(pcBrowRetString, RecordDelimiter)
                Dim lcretstring As String = ""
                Dim lcretstringifsc As String = ""
                Dim lcretstringbank As String = ""


                Select Case pcBrowseoption

                    Case "Attendance"
                        ' For Attendance the value comes from the column named by
                        ' pcBrowseInputString; it is replaced below when multi-value is on.
                        lcretstring &= grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(pcBrowseInputString))

                    Case Else

                        lcretstring &= grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))

                End Select

                ' With multi-value on, the caption picks which columns are joined. For example,
                ' for the CC caption a row holding 12, North and N01 returns those three values
                ' separated by AppChildJoinDelimiter.
                If mbmultivalue = True Then
                    Select Case pcBrowFormCap
                        Case FormCaptions.FormCap_CC, FormCaptions.FormCap_SubClient, FormCaptions.FormCap_Region, FormCaptions.FormCap_Bank, FormCaptions.FormCap_Branch
                            lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                        Case FormCaptions.FormCap_Dateentry
                            ' Date entry joins columns 0, 1, 2, 8 and 7 in that order with
                            ' AppParentJoinDelimiter, so the caller's split must follow this
                            ' order.
                            lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & _
                            AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(8)) & _
                            AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(7))

                        Case FormCaptions.FormCap_Client
                            lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & _
                              AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))

                        Case FormCaptions.FormCap_Board
                            lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & _
                                 AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(3))

                        Case FormCaptions.FormCap_employeedetails
                            ' Employee details returns column 0 alone and puts columns 2 and 1
                            ' into the separate IFSC and bank fields.
                            lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                            lcretstringifsc = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                            lcretstringbank = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))
                        Case Else
                            ' Any other caption joins columns 0 and 1.
                            lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))

                    End Select

                End If

                mbmultivalue = False
                ' All three return fields are written on every pick, so IFSC or bank values left
                ' from an earlier pick are cleared.
                pcBrowRetString = lcretstring
                pcBrowRetStringifsc = lcretstringifsc
                pcBrowRetStringBank = lcretstringbank

                ' This stores the position of the binding manager for the grid's data source and
                ' member, not the grid row handle.
                pnNetPosition = Me.BindingContext(grvwBrowse.GridControl.DataSource, grvwBrowse.GridControl.DataMember).Position
                ' Closing raises FormClosing and FormClosed, which activate the parent and
                ' re-enable the menu form.
                Me.Close()


            Catch ex As Exception
                ' Fields assigned before the error keep their values, and the form still closes.
                doCatchHandler(ex, Me)

                Me.Close()

            End Try
        End If

    End Sub

    Private Sub FrmCommonBrowse_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub


    ''' <summary>
    ''' Only Enter acts; other keys and negative row handles are left to the grid's default
    ''' handling.
    ''' </summary>
    Private Sub grvwBrowse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwBrowse.KeyDown
        If grvwBrowse.FocusedRowHandle < 0 Then

        Else
            Try
                If e.KeyCode = Keys.Return Then
                    Dim retarraystring() As String = Split(pcBrowRetString, RecordDelimiter)

                    Dim lcretstring As String = ""
                    Dim lcretstringifsc As String = ""
                    Dim lcretstringbank As String = ""
                    Select Case pcBrowseoption
                        Case "Attendance"
                            lcretstring &= grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(pcBrowseInputString))
                        Case Else
                            lcretstring &= grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                    End Select

                    If mbmultivalue = True Then
                        Select Case pcBrowFormCap
                            ' Branch is listed here as well. With multi-value on, Enter returns
                            ' three fields for Branch, as double-click does.
                            Case FormCaptions.FormCap_CC, FormCaptions.FormCap_SubClient, FormCaptions.FormCap_Region, FormCaptions.FormCap_Bank, FormCaptions.FormCap_Branch
                                lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                            Case FormCaptions.FormCap_Dateentry
                                lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & _
                                AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(8)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(7))

                            Case FormCaptions.FormCap_Client
                                lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & _
                                  AppParentJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))

                            Case FormCaptions.FormCap_Board
                                lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1)) & _
                                   AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(3))

                            Case FormCaptions.FormCap_employeedetails
                                lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0))
                                lcretstringifsc = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(2))
                                lcretstringbank = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))
                            Case Else
                                lcretstring = grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(0)) & AppChildJoinDelimiter & grvwBrowse.GetRowCellValue(grvwBrowse.FocusedRowHandle, grvwBrowse.Columns(1))

                        End Select

                    End If

                    mbmultivalue = False
                    pcBrowRetString = lcretstring
                    pcBrowRetStringifsc = lcretstringifsc
                    pcBrowRetStringBank = lcretstringbank
                    pnNetPosition = Me.BindingContext(grvwBrowse.GridControl.DataSource, grvwBrowse.GridControl.DataMember).Position
                    Me.Close()
                End If

            Catch ex As Exception
                doCatchHandler(ex, Me)

                Me.Close()

            End Try
        End If

    End Sub

    Private Sub FrmCommonBrowse_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The menu form is disabled only once this form is on screen, after Load has finished.
        EnableParent(False)
    End Sub

    Private Sub FrmCommonBrowse_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close and re-enables the menu form that Shown disabled.
        EnableParent(True)
    End Sub

    Private Sub EnableParent(ByVal lbEnabled As Boolean)
        Dim ParentForm As Form
        ' The OpenForms string indexer matches this key against the Name of each open form.
        ParentForm = My.Application.OpenForms(FormCaptions.FormCap_MasterMenu)
        ParentForm.Enabled = lbEnabled
    End Sub

End Class
