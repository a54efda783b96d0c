' Lists eKYC login records for a chosen firm in a DevExpress grid, shows per-status totals, opens
' a verification form for a client and lets the user add computed grid columns. Toolbar clicks go
' to fnsearch and fnExit. fnsearch opens the mCliole connection through opencon around each
' getEkycloginDetails call, binds the detail rows (mode 1) to the grid and spreads the count rows
' (mode 3) into the total boxes. The firm lookup is filled when its handle is created, and its
' EditValue is passed to every query, so it must hold a value before a search. Double-clicking a
' row opens a verification child form titled with the client code plus "a", and fnExit closes
' those forms by that suffix. Option Compare Text makes the = string tests here, such as the
' status labels, ignore case.
Option Compare Text
Imports CCMService.Common
Imports clientlevel
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository

Public Class frmEKYC
    ''' <summary>
    ''' Shared, so it can be read without an instance of this form; it holds the client code of the
    ''' last row double-clicked in GrVwMain.
    ''' </summary>
    Public Shared mcformcode As String = ""
    ''' <summary>
    ''' Connection holder used by every "Get Count" query in this form; opencon opens and closes its
    ''' gcConn around each call.
    ''' </summary>
    Dim mCliole As New Cliole
    ''' <summary>
    ''' Second connection holder, driven only by the "Reports" branch of opencon.
    ''' </summary>
    Dim mClioleR As New Cliole
    Dim mednewekyc As New newekyc.newekycdata
    Dim mcconstr As String = ""
    ''' <summary>
    ''' Set to True once the user confirms exit in fnExit.
    ''' </summary>
    Dim mlCloseflg As Boolean
    ''' <summary>
    ''' Button editor placed in the Remark column by fnsearch; it is configured again on every
    ''' search that returns rows.
    ''' </summary>
    Friend WithEvents loRepositoryItemButtonEdit As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' Replaced by a new form on each double-click, so it always refers to the most recently opened
    ''' verification form.
    ''' </summary>
    Dim mfrmVerification As New frmEKYCVerification
    Public mncommonclientnumber As Integer
    Dim moEkycdetails As New clsEkycdetails
    Dim moclsldmasterdetails As New clsLdmasterdetails
#Disable Warning IDE0044 ' Add readonly modifier
    ''' <summary>
    ''' Supplies the grid's layout context menu and raises NewcolumnName when the user defines a new
    ''' column.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
#Enable Warning IDE0044 ' Add readonly modifier

    ''' <summary>
    ''' Builds the toolbar with only Search and Layout Setting visible, initialises the connection
    ''' string and defaults both dates to today.
    ''' </summary>
    Private Sub frmEKYC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim loToolbar As New LDToolBar
            Dim loStrvisiblebuttonlist As New ArrayList
            loStrvisiblebuttonlist.Add(ToolbarCaptions.btnSearch)
            loStrvisiblebuttonlist.Add(ToolbarCaptions.btnLayoutSetting)
            loToolbar.LD_ToolBar(Me, BarManagerRptAll, Bar1, loStrvisiblebuttonlist)
            mcconstr = mCliole.CCMInitconnection(strConStr(0), strcompanycode, strFinyear)
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
            ' If this changes the value, CheckedChanged fires and disables both date pickers, so
            ' the first search covers the entire date range.
            chkEditEntireDt.Checked = True
            Me.Top = 0
            Me.Left = 0
        Catch ex As Exception
            MiscFunctions.ShowMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills only the pending box, from the first cell of the mode 3 count query; fnsearch instead
    ''' matches each count row by its status label.
    ''' </summary>
    Private Function fun_set_default_values()
        Try
            Dim lcAllPending As String = String.Empty
            lcAllPending = moEkycdetails.getpendingcount(strUserCompanyCode)
            Dim dtsearch As New DataTable
            Dim lcCondition As String = String.Empty
            dtsearch = New DataTable
            opencon(True, "Get Count")
            dtsearch = mednewekyc.getEkycloginDetails(mCliole, 2, 3, "", "", "", "", "", "", strFinyear, leldfirmname.EditValue.ToString(), USER_ID)
            opencon(False, "Get Count")
            ctxtTotalPendingCount.Text = dtsearch.Rows(0)(0).ToString()
        Catch ex As Exception
            MiscFunctions.ShowMessage(ex)
        End Try
    End Function

    ''' <summary>
    ''' Opens or closes the connection chosen by conSource, checking the current state first so a
    ''' repeat open or close does nothing. Values other than "Get Count" and "Reports" have no
    ''' effect.
    ''' </summary>
    Private Function opencon(ByVal blnOpen As Boolean, ByVal conSource As String) As Object
        If conSource = "Get Count" Then
            If blnOpen Then
                If mCliole.gcConn.State = ConnectionState.Closed Then
                    mCliole.gcConn.Open()
                End If
            End If
            If blnOpen = False Then
                If mCliole.gcConn.State = ConnectionState.Open Then
                    mCliole.gcConn.Close()
                End If
            End If
        End If
        If conSource = "Reports" Then
            If blnOpen Then
                If mClioleR.gcConn.State = ConnectionState.Closed Then
                    mClioleR.gcConn.Open()
                End If
            End If
            If blnOpen = False Then
                If mClioleR.gcConn.State = ConnectionState.Open Then
                    mClioleR.gcConn.Close()
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs the detail query for the selected firm, binds and formats the grid, then reloads the
    ''' status totals. The totals refresh even when the detail query returns no rows.
    ''' </summary>
    Private Sub fnsearch()

        Try
            ' The firm lookup must hold a value because it is the firm filter passed to both
            ' queries below.
            If leldfirmname.EditValue.ToString() = "" Then
                MiscFunctions.ShowMessageBox("Please Select  firmnumber", "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            Else
                Dim dtsearch As New DataTable
                Dim lcfromDate = ""
                Dim lctodate = ""


                ' With "entire date" unchecked, the pickers' display text is passed as the date
                ' range. Otherwise empty strings are passed for both dates.
                If chkEditEntireDt.Checked = False Then
                    lcfromDate = DtpFromDate.Text.ToString()
                    lctodate = DtpToDate.Text.ToString()
                    opencon(True, "Get Count")
                    dtsearch = mednewekyc.getEkycloginDetails(mCliole, 2, 1, "", "", "", lcfromDate, lctodate, "", strFinyear, leldfirmname.EditValue.ToString(), USER_ID)
                    opencon(False, "Get Count")
                Else
                    opencon(True, "Get Count")
                    dtsearch = mednewekyc.getEkycloginDetails(mCliole, 2, 1, "", "", "", "", "", "", strFinyear, leldfirmname.EditValue.ToString(), USER_ID)
                    opencon(False, "Get Count")
                End If

                ' With no rows the grid is cleared, but the totals below are still refreshed.
                If dtsearch Is Nothing OrElse dtsearch.Rows.Count = 0 Then
                    GrConMain.DataSource = Nothing
                End If
                If Not dtsearch Is Nothing Then
                    If dtsearch.Rows.Count > 0 Then
                        ' Captions are set on the DataTable before binding so the grid columns
                        ' created from it take these headers. Each named column must exist in the
                        ' result, or the Catch reports the error.
                        dtsearch.Columns("clientcode").Caption = "Client Code"
                        dtsearch.Columns("clientname").Caption = "Client Name"
                        dtsearch.Columns("login_status").Caption = "Verification Status"
                        dtsearch.Columns("logindate").Caption = "Login Date"
                        dtsearch.Columns("loginUser").Caption = "Login UserId"
                        dtsearch.Columns("login_time").Caption = "Login Time"
                        dtsearch.Columns("failure_reason").Caption = "Failure Reason"
                        dtsearch.Columns("shareholder_bl_AnnualIncome").Caption = "Annual Income"
                        dtsearch.Columns("shareholder_bl_IPVStatus").Caption = "IPV Status"
                        dtsearch.Columns("shareholder_bl_ipvLocation").Caption = "IPV Location"
                        dtsearch.Columns("shareholder_bl_ipvDateTime").Caption = "IPV Date Time"
                        dtsearch.Columns("shareholder_bl_Occupation").Caption = "Occupation"
                        dtsearch.Columns("shareholder_bl_Pin").Caption = "Pin"
                        dtsearch.Columns("shareholder_bl_Source_Of_Income").Caption = "Source Of Income"
                        dtsearch.Columns("shareholder_bl_Place_OF_Birth").Caption = "Place Of Birth"
                        dtsearch.Columns("shareholder_bl_Nationality_Of_Country").Caption = "Nationality Of Country"
                        dtsearch.Columns("shareholder_bl_Disability_Status").Caption = "Remark"

                        GrConMain.DataSource = dtsearch
                        ' Every column is hidden and made read-only first, so only the nine
                        ' columns enabled below are shown, in VisibleIndex order 1 to 9.
                        For c = 0 To GrVwMain.Columns.Count - 1
                            GrVwMain.Columns(c).OptionsColumn.ReadOnly = True
                            GrVwMain.Columns(c).Visible = False
                        Next
                        GrVwMain.Columns("clientcode").Visible = True
                        GrVwMain.Columns("clientcode").Width = 100
                        GrVwMain.Columns("clientcode").VisibleIndex = 1

                        GrVwMain.Columns("clientname").Visible = True
                        GrVwMain.Columns("clientname").Width = 120
                        GrVwMain.Columns("clientname").VisibleIndex = 2

                        GrVwMain.Columns("login_status").Visible = True
                        GrVwMain.Columns("login_status").Width = 100
                        GrVwMain.Columns("login_status").VisibleIndex = 3

                        GrVwMain.Columns("logindate").Visible = True
                        GrVwMain.Columns("logindate").Width = 140
                        GrVwMain.Columns("logindate").VisibleIndex = 4

                        GrVwMain.Columns("loginUser").Visible = True
                        GrVwMain.Columns("loginUser").Width = 100
                        GrVwMain.Columns("loginUser").VisibleIndex = 5

                        GrVwMain.Columns("login_time").Visible = True
                        GrVwMain.Columns("login_time").Width = 100
                        GrVwMain.Columns("login_time").VisibleIndex = 6

                        GrVwMain.Columns("failure_reason").Visible = True
                        GrVwMain.Columns("failure_reason").Width = 100
                        GrVwMain.Columns("failure_reason").VisibleIndex = 7

                        GrVwMain.Columns("shareholder_bl_AnnualIncome").Visible = True
                        GrVwMain.Columns("shareholder_bl_AnnualIncome").Width = 100
                        GrVwMain.Columns("shareholder_bl_AnnualIncome").VisibleIndex = 8

                        GrVwMain.Columns("shareholder_bl_Disability_Status").Visible = True
                        GrVwMain.Columns("shareholder_bl_Disability_Status").Width = 120
                        GrVwMain.Columns("shareholder_bl_Disability_Status").VisibleIndex = 9

                        GrVwMain.Columns("shareholder_bl_IPVStatus").Visible = False

                        GrVwMain.Columns("shareholder_bl_ipvLocation").Visible = False

                        GrVwMain.Columns("shareholder_bl_ipvDateTime").Visible = False

                        GrVwMain.Columns("shareholder_bl_Occupation").Visible = False

                        GrVwMain.Columns("shareholder_bl_Pin").Visible = False

                        GrVwMain.Columns("shareholder_bl_Source_Of_Income").Visible = False

                        GrVwMain.Columns("shareholder_bl_Place_OF_Birth").Visible = False

                        GrVwMain.Columns("shareholder_bl_Nationality_Of_Country").Visible = False


                        ' The Remark column is drawn as a glyph button without a text editor,
                        ' using image 2 of ImageCollectionNew.
                        loRepositoryItemButtonEdit.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
                        loRepositoryItemButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                        loRepositoryItemButtonEdit.Buttons(0).Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
                        loRepositoryItemButtonEdit.Buttons(0).Width = 100
                        loRepositoryItemButtonEdit.Buttons(0).Visible = True
                        GrVwMain.Columns("shareholder_bl_Disability_Status").ColumnEdit = loRepositoryItemButtonEdit
                        loRepositoryItemButtonEdit.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
                        loRepositoryItemButtonEdit.Buttons(0).Image = ImageCollectionNew.Images(2)
                        loRepositoryItemButtonEdit.Buttons(0).ToolTip = "Remark details"
                        gpSetGridLayout(GrVwMain)
                        ' With exactly one row, the count summary is added only when that row's
                        ' second column is non-blank, so a single empty row does not show a count
                        ' of 1. With two or more rows it is always added.
                        If GrVwMain.Columns.Count > 0 Then
                            If GrVwMain.RowCount = 1 Then
                                If GrVwMain.GetRowCellValue(0, GrVwMain.Columns(1)).ToString.Trim <> "" Then
                                    GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0:0}")
                                End If
                            ElseIf GrVwMain.RowCount > 1 Then
                                GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "{0:0}")
                            End If
                        End If
                        Me.BringToFront()
                        SetholidayBandcolor()
                    End If
                End If

                Dim dtsearchcount As New DataTable
                opencon(True, "Get Count")
                ' Mode 3 returns one row per status, with the label in failure_reason and the
                ' total in repunchCol.
                dtsearchcount = mednewekyc.getEkycloginDetails(mCliole, 2, 3, "", "", "", "", "", "", strFinyear, leldfirmname.EditValue.ToString(), USER_ID)
                opencon(False, "Get Count")
                ' Boxes are cleared first so a status absent from the result shows blank rather
                ' than a stale total.
                ctxtTotalSuccessCount.Text = ""
                ctxtTotalPendingCount.Text = ""
                ctxtTotalRejectedcount.Text = ""
                ctxtTotalINprocessCount.Text = ""
                ctxtTotalRepunchcount.Text = ""
                If Not dtsearchcount Is Nothing Then
                    If dtsearchcount.Rows.Count > 0 Then
                        ' Each row's label picks its box; labels matching none of the five are
                        ' ignored. Example: rows ("Success","12") and ("Pending","3") fill Success
                        ' with 12 and Pending with 3, and leave Rejected, In Process and Repunch
                        ' blank.
                        For i = 0 To dtsearchcount.Rows.Count - 1
                            If dtsearchcount.Rows(i)("failure_reason").ToString.Trim = "Success" Then
                                ctxtTotalSuccessCount.Text = dtsearchcount.Rows(i)("repunchCol").ToString.Trim
                            ElseIf dtsearchcount.Rows(i)("failure_reason").ToString.Trim = "Pending" Then
                                ctxtTotalPendingCount.Text = dtsearchcount.Rows(i)("repunchCol").ToString.Trim
                            ElseIf dtsearchcount.Rows(i)("failure_reason").ToString.Trim = "Rejected" Then
                                ctxtTotalRejectedcount.Text = dtsearchcount.Rows(i)("repunchCol").ToString.Trim
                            ElseIf dtsearchcount.Rows(i)("failure_reason").ToString.Trim = "In Process" Then
                                ctxtTotalINprocessCount.Text = dtsearchcount.Rows(i)("repunchCol").ToString.Trim
                            ElseIf dtsearchcount.Rows(i)("failure_reason").ToString.Trim = "Repunch" Then
                                ctxtTotalRepunchcount.Text = dtsearchcount.Rows(i)("repunchCol").ToString.Trim
                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            MiscFunctions.ShowMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, re-enables the two MDI menu items, closes this form, then closes every
    ''' verification child whose title ends in "a", the suffix GrVwMain_DoubleClick gives them.
    ''' </summary>
    Private Sub fnExit()
        Try


            If MessageBox.Show("Do you want to Exit from [" & Me.Text & "]", "Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mlCloseflg = True
                frmMDI.mnuEkyc.Enabled = True
                frmMDI.mnuEkycView.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()
                Dim Fm As Form
                For Each Fm In frmMDI.MdiChildren
                    If TypeOf Fm Is frmEKYCVerification AndAlso Fm.Text.EndsWith("a") Then
                        GC.Collect()
                        GC.SuppressFinalize(Me)
                        Me.Dispose(True)
                        Fm.Close()
                    End If
                Next
            End If

        Catch ex As Exception
            MiscFunctions.ShowMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a new verification child form for the focused row's client code. It does nothing when
    ''' the focused row has no clientcode value, for example when no data row is focused.
    ''' </summary>
    Private Sub GrVwMain_DoubleClick(sender As Object, e As EventArgs) Handles GrVwMain.DoubleClick
        Dim lnfocusrowhandle As Integer
        lnfocusrowhandle = GrVwMain.FocusedRowHandle
        If GrVwMain.GetRowCellValue(lnfocusrowhandle, "clientcode") Is Nothing Then Exit Sub
        ' The wait form is shown while the child form loads and is cleared after Show returns.
        WaitForm.Instance("true") = True
        mcformcode = GrVwMain.GetRowCellValue(lnfocusrowhandle, "clientcode").ToString.Trim

        mfrmVerification = New frmEKYCVerification
        mfrmVerification.MdiParent = frmMDI
        ' The "a" suffix on the title is what fnExit uses to find and close these forms.
        mfrmVerification.Text = mcformcode & "a"
        mfrmVerification.Show()
        WaitForm.Instance("true") = Nothing
    End Sub


    ''' <summary>
    ''' Unchecking resets both pickers to today, so a date search never starts from a previously
    ''' chosen range.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        If chkEditEntireDt.Checked = True Then
            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else
            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
        End If
    End Sub

    ''' <summary>
    ''' Toolbar items are told apart by ImageIndex: 0 runs the search, 1 exits, and any other index
    ''' is ignored.
    ''' </summary>
    Private Sub BarManagerRptAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        Select Case e.Item.ImageIndex
            Case 0
                fnsearch()
            Case 1

                fnExit()

        End Select
    End Sub

    ''' <summary>
    ''' lcCaption packs five fields separated by "|~|": field name, caption, width, summary flag and
    ''' function code. Example: "NETAMT|~|Net Amount|~|80|~|&lt;flag&gt;|~|&lt;function&gt;" adds
    ''' column NETAMT captioned "Net Amount" at width 80. Fewer than five parts, or a non-numeric
    ''' width, raises an exception that the Catch reports.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(lcCaption As String) Handles moShortCutMenu.NewcolumnName
        Dim lcFieldName As String = ""
        Dim lcNewColumnName As String = ""
        Dim lnwidth As Integer
        Dim lcFlag As String = ""
        Dim lcFunction As String = ""
        Dim lcSqlStr As String = ""
        Try
            If lcCaption.ToString.Trim <> "" Then
                Dim lcArray() As String
                lcArray = Split(lcCaption, "|~|", , CompareMethod.Text)
                lcFieldName = lcArray(0).Trim
                lcNewColumnName = lcArray(1).Trim
                lnwidth = lcArray(2).Trim
                lcFlag = lcArray(3).Trim
                lcFunction = lcArray(4).Trim
                ' The column is added only if absent, so redefining an existing field updates it
                ' in place. VisibleIndex 50 places it after the nine standard columns.
                If GrVwMain.Columns.ColumnByFieldName(lcFieldName) Is Nothing Then
                    GrVwMain.Columns.AddField(lcFieldName)
                End If
                GrVwMain.Columns(lcFieldName).VisibleIndex = 50

                ' The function code picks the unbound type. FX_MTH and FX_NMR are decimals that
                ' differ only in their display format, FX_DTE is a date and FX_CHR is text. Other
                ' codes leave the type unchanged.
                Select Case lcFunction
                    Case FlagFxn.FX_MTH
                        GrVwMain.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        GrVwMain.Columns(lcFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        GrVwMain.Columns(lcFieldName).DisplayFormat.FormatString = FORMATNOD2
                    Case FlagFxn.FX_NMR
                        GrVwMain.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        GrVwMain.Columns(lcFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        GrVwMain.Columns(lcFieldName).DisplayFormat.FormatString = FORMATNOD5
                    Case FlagFxn.FX_DTE
                        GrVwMain.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.DateTime
                    Case FlagFxn.FX_CHR
                        GrVwMain.Columns(lcFieldName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select


                GrVwMain.Columns(lcFieldName).Caption = lcNewColumnName
                GrVwMain.Columns(lcFieldName).Width = lnwidth
                GrVwMain.Columns(lcFieldName).Name = lcFieldName

                ' A Sum footer is added only when the flag equals CommonCaptions.One and the
                ' column is numeric (FX_MTH or FX_NMR).
                If lcFlag = CommonCaptions.One Then
                    If lcFunction = FlagFxn.FX_MTH Or lcFunction = FlagFxn.FX_NMR Then
                        GrVwMain.Columns(lcFieldName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lcFunction = FlagFxn.FX_MTH Then
                            GrVwMain.Columns(lcFieldName).SummaryItem.DisplayFormat = SUMINDIHOL
                        Else
                            GrVwMain.Columns(lcFieldName).SummaryItem.DisplayFormat = SUMCOUNTHOL
                        End If
                    End If
                End If

                ' Builds a query against dual that returns constant columns plus the upper-cased
                ' field name. Single quotes in the field name and company code are doubled so they
                ' stay inside their SQL literals.
                lcSqlStr = ""
                lcSqlStr = lcSqlStr & vbCrLf & "Select"
                lcSqlStr = lcSqlStr & vbCrLf & "        ' '                                             P_firm_number,"
                lcSqlStr = lcSqlStr & vbCrLf & "        'ALLDP'                                         P_Finyear_From,"
                lcSqlStr = lcSqlStr & vbCrLf & "        '0122'                                          P_Finyear_To,"
                lcSqlStr = lcSqlStr & vbCrLf & "        '" & lcFieldName.ToUpper.Replace("'", "''") & "'"
                lcSqlStr = lcSqlStr & "         DP_Column_Name"
                lcSqlStr = lcSqlStr & vbCrLf & " from dual where dummy <> '" & strcompanycode.ToUpper.Replace("'", "''") & "'"
                ' For user company "999", the query gets NOTOCXCOL and a random value appended, is
                ' logged, and is then passed through CommonCryptoEngine.EncryptSql before
                ' execution.
                If strUserCompanyCode = "999" Then
                    gcCustomErrorLogMessage = Rnd()
                    lcSqlStr = lcSqlStr & vbCrLf & NOTOCXCOL & gcCustomErrorLogMessage
                    Logger.WriteLog(LogCategory.Debug, " Customize Column Logic Query" & lcSqlStr)
                    lcSqlStr = CommonCryptoEngine.EncryptSql(lcSqlStr, rowtut)
                    Logger.WriteLog(LogCategory.Debug, " Customize Column Logic Encrypted Query" & lcSqlStr)
                End If


                Dim lcCreateLogic As String = String.Empty
                Dim lods As DataTable
                lods = prFun_DT(lcSqlStr, strcompanycode, strFinyear, strConStr(0), lcCreateLogic, strUserCompanyCode)
                ' prFun_DT reports status in lcCreateLogic: the first two characters are a code
                ' compared with crlCd.success, and the rest is the message shown on failure.
                If lcCreateLogic.Substring(0, 2) <> crlCd.success Then
                    Dim lcResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcCreateLogic.Substring(2), "Information " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' When a row comes back, its NEWCOLASSIGN value seeds the column's unbound
                ' expression before the editor opens.
                If lods.Rows.Count > 0 Then
                    GrVwMain.Columns(lcFieldName).UnboundExpression = lods.Rows(0)(NEWCOLASSIGN)
                End If


                ' Opens the expression editor so the user can set or change the logic. The
                ' expression is read back afterwards, so the user's edits are what gets stored.
                GrVwMain.ShowUnboundExpressionEditor(GrVwMain.Columns(lcFieldName))

                Dim lhVar As New ArrayList
                Dim lcalllogic As String
                lcalllogic = GrVwMain.Columns(lcFieldName).UnboundExpression
                ' An empty expression is stored as NOLOGIC rather than as a blank.
                If lcalllogic.Trim = vbNullString Then
                    lcalllogic = NOLOGIC
                End If

                ' Each parameter entry is a "9$" name immediately followed by its value; the first
                ' three entries come from VARNAME, VARVAL and DP_COMP_CODE.
                lhVar.Add(VARNAME)
                lhVar.Add(VARVAL)
                lhVar.Add(DP_COMP_CODE)

                lhVar.Add("9$comp_name" & strcompanycode.ToUpper)
                lhVar.Add("9$field_comp_code" & lcFieldName.ToUpper)
                lhVar.Add("9$Col_Caption" & GrVwMain.Columns(lcFieldName).Caption)
                lhVar.Add("9$Col_Logic" & lcalllogic)
                lhVar.Add("9$Col_Function" & lcFunction)
                lhVar.Add("9$create_layoutname" & moShortCutMenu.LayoutName)
                lhVar.Add("9$CP_Code_Width" & GrVwMain.Columns(lcFieldName).Width)
                ' The current financial year comes from the query result, or is empty when that
                ' returned no rows.
                lhVar.Add("9$finyear_curr" & If(lods.Rows.Count > 0, lods.Rows(0)(CP_FINYEARCURR), String.Empty))

                Dim lcInsertResult As String
                ' The insert result uses the same format as above: a two-character status code
                ' followed by a message. The message is shown on both failure and success.
                lcInsertResult = prFun_varSub("$$insert_in_DP", lhVar, strcompanycode, strFinyear, strConStr(0), 1)
                If lcInsertResult.Substring(0, 2) <> crlCd.success Then
                    Dim lcResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcInsertResult.Substring(2), "Information " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                DevExpress.XtraEditors.XtraMessageBox.Show(lcInsertResult.Substring(2), "Information " & Me.Text, MessageBoxButtons.OK)

                ' After a successful insert, the full grid layout is saved to the server path and
                ' registered as a layout under report id 7, the same id used by the popup menu.
                GrVwMain.SaveLayoutToXml(mcserverpath & frmxmlset & Me.Text & "xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)
                Dim isdefault As Boolean = prfun_addnewlayout(7, Me.Text & "xmlfn", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            MiscFunctions.ShowMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Row menus pass the MDI parent and the clicked row's first-column value to the shortcut menu.
    ''' Column-header menus save the current layout and then merge the layout menu into e.Menu.
    ''' </summary>
    Private Sub GrVwMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GrVwMain.PopupMenuShowing
        Dim lcformname As String = ""
        ' The layout file name is the form title with "Remark" removed, plus "xml".
        lcformname = Me.Text.Replace("Remark", "").Trim & "xml"
        Try
            If Not GrVwMain.Columns.Count <= 0 Then
                If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenu.pcClientCodeProperty = GrVwMain.GetRowCellValue(e.HitInfo.RowHandle, GrVwMain.Columns(0).FieldName)

                End If
            End If

            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Then
                GrVwMain.SaveLayoutToXml(mcserverpath & frmxmlfolder & lcformname.Replace(frmxmlset, "Remark"), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lcformname
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = GrVwMain
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(GrVwMain, e.Menu)
            End If

        Catch ex As Exception
            MiscFunctions.ShowMessage(ex, Me)

        End Try
    End Sub


    ''' <summary>
    ''' Fills the firm lookup only while it has no data source, so a later handle re-creation does
    ''' not add duplicate lookup columns.
    ''' </summary>
    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated

        Dim lcAllfirmnumber As String = ""
        Dim lcerror As String = ""


        Try
            With leldfirmname
                If .Properties.DataSource Is Nothing Then
                    ' getALLFirmnumber returns query text, and prFun_DT runs it; its DefaultView
                    ' becomes the lookup's source.
                    lcAllfirmnumber = moclsldmasterdetails.getALLFirmnumber(strlogincode, 4, strUserCompanyCode)

                    .Properties.DataSource = prFun_DT(lcAllfirmnumber, strcompanycode, strFinyear, strConStr(0), lcerror, strUserCompanyCode).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firm_name", 20, "Firm Name :"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("firmnumber", 10, "Firm Number"))
                    ' The lookup shows firm_name but returns firmnumber as EditValue, which
                    ' fnsearch passes as the firm filter.
                    .Properties.DisplayMember = "firm_name"
                    .Properties.ValueMember = "firmnumber"
                    .Properties.Columns("firmnumber").Visible = False
                    ' Selecting the first firm gives EditValue a value before the first search.
                    .ItemIndex = 0
                End If
            End With
        Catch ex As Exception
            MiscFunctions.ShowMessage(ex)
        End Try

    End Sub
End Class
