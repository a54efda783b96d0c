' Runs one report query chosen by the current menu index and shows its rows in the grid.
' ShowReport first applies a print-audit gate for a few report types and checks the from-date. It
' then reads the filter controls and calls one fetch method on a fresh clsReport (or clsletter)
' object. The resulting DataTable is put in p_datarpt1 and bound to grConMain. The method shares
' form state with the rest of the class: p_datarpt1, p_clsRpt, p_ClsLetter, m_pcFileName,
' pcUsrfiltercond, strFilterTyp and strReportTyp. Option Compare Text makes every report-name
' comparison below case-insensitive.
Option Compare Text
#Region "Namespaces"
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

#End Region

Partial Public Class frmRptAll
    Inherits XtraForm

    ''' <summary>
    ''' Takes no arguments and returns nothing; intMenuIndex, pnMenuIndex and I_RptTyp must already
    ''' be set on the form, and the result reaches the caller only through the grid, m_pcFileName
    ''' and the record-found flags.
    ''' </summary>
    Private Sub ShowReport()

        Try
            '04-01-24
            Me.grConMain.DataSource = Nothing
            ' strchecker becomes "0" or "1" from chkDate and is passed only to the audit fetches
            ' in cases 42 and 44.
            Dim strchecker As String = ""
            ' chkapp becomes 0 or 1 from chkfirstTransmit and is passed only to ComRpt1 for menu
            ' indexes 1 to 3.
            Dim chkapp As Integer = 0
            Dim sRptMessage As String = ""
            ' This gate switches on intMenuIndex, while the data fetch further down switches on
            ' pnMenuIndex; only 47, 48 and 55 go through the gate.
            Select Case intMenuIndex '07-07-2023
                Case 47, 48, 55

                    ' A blank report name shows a prompt and stops the run before any date check
                    ' or fetch.
                    If CboReport.Text = "" Then
                        XtraMessageBox.Show("Select Report Name", "ZENSATRO")
                        Exit Sub
                    Else
                        ' Each branch maps the shown report name to its .rpt file and passes that
                        ' file to ReportPrintAuditNew; a False result ends the run, a name
                        ' matching no branch skips the audit call entirely, and the local
                        ' pcResultData is not read again after the call.
                        If CboReport.Text = "DailyCIPMonitoring" Then
                            Dim RptName As String = "rptDailyCipMonitoring.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub
                        ElseIf CboReport.Text = "DailyCipMonitoringDetailed" Then
                            Dim RptName As String = "rptDailyCipMonitoringDetailed.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub

                        ElseIf CboReport.Text = "Work_In_Progress_Status" Then
                            Dim RptName As String = "rptWorkInProgressStatus.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub

                        ElseIf CboReport.Text = "DailyCipSummary Report" Then
                            Dim RptName As String = "rptCipSummary.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub

                        ElseIf CboReport.Text = "HoldingReport" Then
                            Dim RptName As String = "RptCIPCountSummary.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub
                        ElseIf CboReport.Text = "EnrolmentSummaryreport" Then
                            Dim RptName As String = "rptenrolmentsummaryold.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub
                        ElseIf CboReport.Text = "InwardOutwardReport" Then
                            Dim RptName As String = "rptBranchInwardOutward.rpt"
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub
                        ElseIf CboReport.Text = "YOUTHCountsummary" Then
                            ' This entry passes an empty file name to the same audit call, and its
                            ' Boolean result still decides whether the run continues.
                            Dim RptName As String = ""
                            Dim pcResultData As String = ""
                            Dim blnres As Boolean = ReportPrintAuditNew(RptName, pcResultData)
                            If blnres = False Then Exit Sub

                        End If
                    End If
            End Select '07-07-2023

            ' DateFormatReportCtrl receives the from-date control and returns a message; any
            ' non-blank text is shown as the control's error, the filter result is emptied and the
            ' run stops.
            sRptMessage = DateFormatReportCtrl(ddpFromDate, sRptMessage)
            If sRptMessage.Trim <> "" Then
                ddpFromDate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpFromDate.ErrorText = sRptMessage.Trim
                UsrRptComFilter1.pcResultData = ""
                Exit Sub
            End If
            ' Second guard on the from-date; it also empties the filter result before leaving.
            If Not IsDate(ddpFromDate.DateTime) Then
                UsrRptComFilter1.pcResultData = ""
                Exit Sub
            End If
            ' strchecker is a String, so the integers 0 and 1 are stored as "0" and "1".
            If chkDate.CheckState = CheckState.Unchecked Then '12-04-24
                strchecker = 0
            Else
                strchecker = 1
            End If
            If chkfirstTransmit.CheckState = CheckState.Unchecked Then '12-04-24
                chkapp = 0
            Else
                chkapp = 1
            End If
            ' Every Exit Sub from here on is still inside the Try, so the Finally block restores
            ' the cursor even on these early exits.
            Me.Cursor = Cursors.WaitCursor

            '27-04-24
            m_pcFileName = I_RptTyp

            ' Validate is called before pcResultData is read; the value NORIGHTS moves focus back
            ' to the filter control and stops the run.
            UsrRptComFilter1.Validate()
            If UsrRptComFilter1.pcResultData = "NORIGHTS" Then UsrRptComFilter1.Focus() : Exit Sub
            ' A menu index matched by no Case below keeps this empty table, so the grid is bound
            ' to zero rows instead of an old result.
            p_datarpt1 = New DataTable

            ' The filter control is hidden before the fetch and is not shown again anywhere in
            ' this method.
            UsrRptComFilter1.Visible = False
            ' A new clsReport is made on each run, so the p_bRecordfound value read after the
            ' fetch belongs to this instance.
            p_clsRpt = New clsReport
            ' Most fetches share one parameter shape: I_RptTyp, the menu index, module and
            ' org-level codes, the from and to date texts, page 1, a mode string, four flags, a
            ' filter, then company, country, branch and provider values with the first service
            ' branch; from case 47 on, I_RptTyp is dropped, and from 60 on only dates and branch
            ' values are passed.
            Select Case pnMenuIndex
                Case 1, 2, 3
                    ' Menu indexes 1 to 3 take their filter from UsrRptComFilter1.pcResultData
                    ' rather than pcUsrfiltercond, plus the date checkbox as "Y"/"N" and chkapp as
                    ' 0/1.
                    p_datarpt1 = p_clsRpt.ComRpt1(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "", "", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0), IIf(chkDate.CheckState = CheckState.Checked, "Y", "N"), chkapp) '05-07-2023 '12-04-24
                Case 4
                    p_datarpt1 = p_clsRpt.ComRptUti1(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "", "", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0)) '05-07-2023
                Case 5
                    ' The first option of the inward radio group gives "C" and any other choice
                    ' gives "I"; the value is kept in the form field strFilterTyp.
                    strFilterTyp = IIf(rdoptionInward.SelectedIndex = 0, "C", "I")
                    p_datarpt1 = p_clsRpt.ComRptUti2(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, strFilterTyp, 1, "SEARCH", "", "", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0)) '05-07-2023

                Case 6
                    p_datarpt1 = p_clsRpt.ComRptUti3(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0)) '05-07-2023
                Case 7 '12-07-2023 S
                    p_datarpt1 = p_clsRpt.ComRptUti4(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0)) '12-07-2023 E
                Case 8 '12-07-2023 S
                    p_datarpt1 = p_clsRpt.ComRptUti5(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0)) '12-07-2023 E
                Case 9 '12-07-2023 S
                    p_datarpt1 = p_clsRpt.ComRptUti6(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0)) '12-07-2023 E
                Case 10 '24-07-2023 S
                    p_datarpt1 = p_clsRpt.ComRptUti7(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 15 '24-07-2023 E
                    p_datarpt1 = p_clsRpt.ComRptUti8(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 16 '24-07-2023 E
                    p_datarpt1 = p_clsRpt.ComRptUti9(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 17 '28-07-2023 S
                    ' Only this fetch among cases 4 to 19 also receives the selected report name.
                    p_datarpt1 = p_clsRpt.ComRptUti10(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0), CboReport.Text)
                Case 18 '29-07-2023 S
                    p_datarpt1 = p_clsRpt.ComRptUti11(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 19 '05-10-2023 S
                    p_datarpt1 = p_clsRpt.ComRptUti12(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 20
                    ' The first option gives "RCIP" and any other gives "RDropped", again kept in
                    ' strFilterTyp.
                    strFilterTyp = IIf(rdOption.SelectedIndex = 0, "RCIP", "RDropped")
                    p_datarpt1 = p_clsRpt.ComRptUti13(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, strFilterTyp, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0), IIf(chkDate.CheckState = CheckState.Checked, "Y", "N"))
                Case 21 '27-04-24
                    ' Case 21 uses a fresh clsletter instead of clsReport, and the record-found
                    ' checks below read p_ClsLetter for this index only.
                    p_ClsLetter = Nothing
                    p_ClsLetter = New clsletter
                    p_datarpt1 = p_ClsLetter.Norbeno_rpt(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 22, 23 '05-07-2023
                    ' Indexes 22 and 23 share one fetch, which tells them apart by the menu index
                    ' argument.
                    p_datarpt1 = p_clsRpt.ComRpttracker(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 24 '18-07-2023
                    ' Cases 24 and 25 call the same duplicate fetch and differ only in the .rpt
                    ' name; both add the free text from ctxtCondition.
                    p_datarpt1 = p_clsRpt.ComRptDuplicate(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "ClientDetailsDuplicate.rpt", ctxtCondition.Text, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 25 '08-03-24
                    p_datarpt1 = p_clsRpt.ComRptDuplicate(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "ClientDetailsDuplicateModified.rpt", ctxtCondition.Text, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 26 '21-08-23
                    p_datarpt1 = p_clsRpt.ComRptInventory(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 27 '31-08-23
                    p_datarpt1 = p_clsRpt.ComRptutiPOA(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 28 '06-09-23
                    p_datarpt1 = p_clsRpt.ComRptutiSA(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 29 '15-12-23
                    ' Starts at "N", so a report name not listed keeps "N"; for example "PAN
                    ' Report" gives "P" and "Email ID Updation Report" gives "E".
                    strReportTyp = "N"
                    If Me.CboReport.Text = "Dropped PAN Feed Report" Then
                        strReportTyp = "D"
                    ElseIf CboReport.Text = "Modified PAN Feed Report" Then
                        strReportTyp = "M"
                    ElseIf CboReport.Text = "New PAN Feed Report" Then
                        strReportTyp = "N"
                    ElseIf CboReport.Text = "PAN Report" Then
                        strReportTyp = "P"
                    ElseIf CboReport.Text = "Email ID Updation Report" Then
                        strReportTyp = "E"
                    End If
                    p_datarpt1 = p_clsRpt.ComRptutiKRA(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0), strReportTyp) '16-01-24

                Case 30 '18-09-23
                    ' VB names ignore case, so this local hides the form field strFilterTyp inside
                    ' this Case and leaves the field unchanged; a checked chkinward gives "Y".
                    Dim strfiltertyp = "N"
                    If chkinward.Checked = True Then
                        strfiltertyp = "Y"
                    End If
                    ' The ageing fetch also receives the raw UCC code text, untrimmed.
                    p_datarpt1 = p_clsRpt.ComRptAgeing(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0), txtUccCode.Text, strfiltertyp)
                Case 34 '04-12-23
                    p_datarpt1 = p_clsRpt.ComRptUtiLogon(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 35 '08-12-23
                    p_datarpt1 = p_clsRpt.ComRptutiUSERGroupProfile(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 36 '08-12-23
                    ' Cases 36 to 38 pass chkDate.CheckState as the enum value itself, not as
                    ' "Y"/"N", and use the filter control's result as the filter.
                    p_datarpt1 = p_clsRpt.ComRptutiUSERLIST(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCompany, "", chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 37 '04-01-24
                    p_datarpt1 = p_clsRpt.ComAuditRptutiUSERLIST(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCompany, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 38 '05-01-24
                    p_datarpt1 = p_clsRpt.ComAuditRptutiUSERGroupProfile(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCompany, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 39 '20-05-24
                    p_datarpt1 = p_clsRpt.ComRptutiOracleAudit(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 40 '07-06-24
                    p_datarpt1 = p_clsRpt.ComRptutiProfileAudit(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 41 '11-06-24
                    p_datarpt1 = p_clsRpt.ComRptActionAudit(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 42 '21-08-24
                    ' strchecker goes in here as "0" or "1" from the date checkbox.
                    p_datarpt1 = p_clsRpt.InwardOutAudit(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCompany, "", strchecker, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 43 '04-02-25
                    p_datarpt1 = p_clsRpt.ClientUpdateAudit(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCompany, "", "", gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 44
                    ' Case 44 uses its own mode string and passes the from and to date texts a
                    ' second time at the end.
                    p_datarpt1 = p_clsRpt.ClientUpdateRequestAudit(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "ClientComUpdateAudit", "N", "N", "N", "N", UsrRptComFilter1.pcResultData, gCompany, gCountry, "", strchecker, gBrnchDesc, gSerProvider, gSerBranch(0), ddpFromDate.Text, ddpTodate.Text)
                Case 46 '19-11-25
                    ' This mapping differs from case 29: "PAN Report" and a blank name both give
                    ' an empty string, and no name yields "D" or "P"; an unlisted name keeps "N".
                    strReportTyp = "N"
                    If CboReport.Text = "New PAN Feed Report" Then
                        strReportTyp = "N"
                    ElseIf CboReport.Text = "Modified PAN Feed Report" Then
                        strReportTyp = "M"
                    ElseIf CboReport.Text = "PAN Report" Then
                        strReportTyp = ""
                    ElseIf CboReport.Text = "Email ID Updation Report" Then
                        strReportTyp = "E"
                    ElseIf CboReport.Text = "" Then
                        strReportTyp = ""
                    End If
                    p_datarpt1 = p_clsRpt.UCCExpRpt(I_RptTyp, CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "SEARCH", "", "", "N", "N", pcUsrfiltercond, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0), IIf(chkDate.CheckState = CheckState.Checked, "Y", "N"), strReportTyp)
                Case 47
                    ' From here on each case clears the grid columns before fetching, so a new
                    ' table with different columns does not inherit the previous layout.
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.TeleAuditorRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 48
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.ComrptFatca(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "N", CboReport.EditValue, leAccountType.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 49
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.InwardDetailsRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 50
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.SplitModificationRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 51
                    ' Case 51 rewrites the shared pcUsrfiltercond before fetching: with filter
                    ' "All" it prefixes CDD_Type=D for CDDClientDetails and CIP_Type=C otherwise,
                    ' "Update" prefixes CDD_Type=U and "New" prefixes CDD_Type=N; for example
                    ' "Update" with filter text "a=1" gives "CDD_Type=U  and  a=1", and any other
                    ' filter value leaves the previous condition in place.
                    If CType(cboFilter.Text.Trim(), String) = "All" Then
                        If CType(CboReport.Text.Trim(), String) = "CDDClientDetails" Then
                            pcUsrfiltercond = "CDD_Type=D  and  " + ctxtFilter.Text.Trim() + ""
                        Else
                            pcUsrfiltercond = "CIP_Type=C  and  " + ctxtFilter.Text.Trim() + ""
                        End If
                    ElseIf CType(cboFilter.Text.Trim(), String) = "Update" Then
                        pcUsrfiltercond = "CDD_Type=U  and  " + ctxtFilter.Text.Trim() + ""
                    ElseIf CType(cboFilter.Text.Trim(), String) = "New" Then
                        pcUsrfiltercond = "CDD_Type=N  and  " + ctxtFilter.Text.Trim() + ""
                    End If
                    grvwmain.Columns.Clear() '14-01-24
                    p_datarpt1 = p_clsRpt.CDDClientDetailsRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 52
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.CDDClientAuditRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 53
                    grvwmain.Columns.Clear() '14-01-24
                    p_datarpt1 = p_clsRpt.CIPClientDetails(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 54 '05-02-25
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.UtiUIDAuthDetailsRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 55 '04-03-25
                    grvwmain.Columns.Clear() '21-05-25
                    ' Cell selection set here stays on the grid for later runs, since this method
                    ' never sets the mode back.
                    Me.grvwmain.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect '21-05-25
                    Dim strcode As String = ""
                    ' The UCC code is sent only for HoldingReport; every other report in this case
                    ' sends an empty code.
                    If Me.CboReport.Text = "HoldingReport" Then
                        strcode = txtUccCode.Text.ToString.Trim
                    Else
                        strcode = ""
                    End If
                    p_datarpt1 = p_clsRpt.StockHoldingRpt(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", "N", pcUsrfiltercond, "N", CboReport.EditValue, leAccountType.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0), strcode)
                Case 56
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.comRptUtiRelBankReport(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 57
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.UpdateReekycData(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 58
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.CkycModifiedData(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 59
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.AutoEmailSMSLog(CInt(pnMenuIndex), pcModuleCd, pcOrgLevelCd, ddpFromDate.Text, ddpTodate.Text, 1, "Seacrh", "N", "N", "N", cboFilter.Text.Trim(), pcUsrfiltercond, "N", CboReport.EditValue, gCompany, gCountry, chkDate.CheckState, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 60
                    grvwmain.Columns.Clear()
                    ' Cases 60 to 72 pass only the date texts, branch and provider values, and in
                    ' some cases the selected report or account type.
                    p_datarpt1 = p_clsRpt.DocumentDetails(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0)) 'added for Document details
                Case 61
                    grvwmain.Columns.Clear() '05-07-2023
                    p_datarpt1 = p_clsRpt.ClientBankDetails(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0), CboReport.Text)
                Case 62
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.BeneficiaryDetails(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 63
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.StateChargesReport(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0), CboReport.Text, leAccountType.Text)
                Case 64
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.PanVerifyReport(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 65
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.ActionAuditReport(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0), CboReport.Text)

                Case 66
                    grvwmain.Columns.Clear() '18-03-25
                    p_datarpt1 = p_clsRpt.InwardRejectionLog(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 67
                    grvwmain.Columns.Clear() '09-03-25
                    p_datarpt1 = p_clsRpt.UCCBatchWiseLog(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 68
                    grvwmain.Columns.Clear()
                    ' This fetch takes no dates, so the date pickers have no effect on case 68.
                    p_datarpt1 = p_clsRpt.DeptWiseClosingStage(gBrnchDesc, gSerProvider, gSerBranch(0)) '17-07-2025

                Case 69 '22-10-2025
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.AutoClientImport(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0))
                Case 70
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.CIPStatusReport(ddpFromDate.Text, ddpTodate.Text, gBrnchDesc, gSerProvider, gSerBranch(0)) '14-11-2025
                Case 71
                    grvwmain.Columns.Clear()
                    ' Like case 68, this fetch is driven only by the branch and provider values.
                    p_datarpt1 = p_clsRpt.ldccmtomilesrpt(gBrnchDesc, gSerProvider, gSerBranch(0))

                Case 72
                    grvwmain.Columns.Clear()
                    p_datarpt1 = p_clsRpt.cbtsreport1(gBrnchDesc, gSerProvider, gSerBranch(0), ddpFromDate.Text, ddpTodate.Text)

            End Select
            ' Default file name, used when no record is found; a found record replaces it with a
            ' PDF name built from I_RptTyp, so I_RptTyp "5" gives "rptBranchChildeSign5.pdf".
            m_pcFileName = "NODATA1234" '17-09-2020
            ' The flag is read from the same object that ran the fetch: p_ClsLetter for index 21,
            ' p_clsRpt for all others.
            If pnMenuIndex = 21 Then
                If p_ClsLetter.p_bRecordfound = True Then
                    m_pcFileName = "rptBranchChildeSign" & I_RptTyp & ".pdf" '26-04-2024
                End If
            Else
                If p_clsRpt.p_bRecordfound = True Then
                    m_pcFileName = "rptBranchChildeSign" & I_RptTyp & ".pdf" '26-04-2024
                End If
            End If
            ' With no columns left, the XtraGrid view builds its columns from the newly bound
            ' table's schema.
            grvwmain.Columns.Clear() '04-01-24

            If p_datarpt1 Is Nothing Then
                Me.grConMain.DataSource = Nothing

            Else
                grConMain.DataSource = p_datarpt1
                ' A single row whose first cell text is blank gets no count footer; a non-blank
                ' one gets a count on the first column.
                If grvwmain.RowCount = 1 Then
                    If Me.grvwmain.GetRowCellValue(0, grvwmain.Columns(0)).ToString.Trim() <> "" Then
                        grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "")
                    End If
                ElseIf grvwmain.RowCount > 1 Then
                    ' Two or more rows always get a count footer on the first column, which is
                    ' also widened to fit its content.
                    grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "")
                    grvwmain.Columns(0).BestFit()
                End If
            End If
            ' pGrid runs on every completed fetch, whether or not a table was bound.
            pGrid()
            ' The If operator evaluates only the matching branch, so p_ClsLetter is read only for
            ' index 21; the message appears only when that flag is False and p_bOldRptRecord is
            ' also False.
            If If(pnMenuIndex = 21, p_ClsLetter.p_bRecordfound, p_clsRpt.p_bRecordfound) = False And p_bOldRptRecord = False Then
                Dim iAnswer As DialogResult '21-07-2017
                iAnswer = XtraMessageBox.Show("Record not found", "ZENSATRO") '21-07-2017
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Any exception from the fetch or the binding is passed to C__DBPrc with this form,
            ' and Finally still runs afterwards.
            C__DBPrc(ex, Me)
        Finally
            Me.Cursor = Cursors.Arrow
            ' Only the form field is released; the grid keeps its own reference to the table
            ' through DataSource, so the shown rows stay.
            p_datarpt1 = Nothing
        End Try
    End Sub

End Class
