' Checks the report date range, then either opens the results in a separate table form or loads
' the report data through clsReport and, for Crystal Reports output, prints it. Option Compare
' Text makes every string comparison in the file case-insensitive, so "table" or "TABLE" in
' LESendOutput also takes the table path. The menu index pnMenuIndex decides both the table form's
' options and which clsReport method fills the shared dsExportData field. Crystal_print is called
' only after that field holds at least one row. Each path out of the method, including the error
' handler, sets WaitForm.Instance(1011) to False.
Option Compare Text

Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the export. The from date is checked first, then the to date, and the first failure
    ''' stops the method with its message shown on that date editor.
    ''' </summary>
    Private Sub ExportButton_Click()
        ' Every early exit below turns the wait form off with WaitForm.Instance(1011) = False, so
        ' any new exit path needs the same call.
        WaitForm.Instance(2404, Me) = True
        Dim errpos As String = ""
        Dim pcReportName As String = ""

        Dim pcExportFile As String = ""
        Dim pnRows As Long = 0
        Dim pnCols As Long = 0
        Dim pcRepeatMergedCol As String = ""
        Dim pcmg1 As String = ""
        Dim pcmg2 As String = ""
        Dim pcExportSheet As String = String.Empty
        Try

            ' GetRequiredFieldValue returns a non-empty message when the editor fails its check.
            ' The message becomes the editor's error text, focus moves there, and the method stops
            ' before any data is requested. errpos is passed in as the empty string it started
            ' with.
            errpos = GetRequiredFieldValue(ddpFromdate, errpos)
            If errpos.Trim <> "" Then
                Select Case 1 : Case 0

                End Select
                ddpFromdate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpFromdate.ErrorText = errpos.Trim
                ddpFromdate.Focus()
                Me.Cursor = Cursors.Arrow
                WaitForm.Instance(1011) = False
                Exit Sub

            End If

            ' errpos is still empty here, because a non-empty result from the from-date check has
            ' already exited. This call therefore starts from the same state as the first.
            errpos = GetRequiredFieldValue(ddpTodate, errpos)
            If errpos.Trim <> "" Then
                ddpTodate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpTodate.ErrorText = errpos.Trim
                ddpTodate.Focus()
                Me.Cursor = Cursors.Arrow
                WaitForm.Instance(1011) = False
                Exit Sub

            End If
            ' The table path never creates clsReport and never touches dsExportData. It hands the
            ' inputs to a new frmRptAll child window of frmMain and returns.
            If LESendOutput.Text = "Table" Then


                Dim frmAll As New frmRptAll
                WaitForm.Instance(1011) = False
                With frmAll
                    .MdiParent = frmMain
                    .pnMenuIndex = pnMenuIndex
                    ' An empty or whitespace-only filter becomes " (1=1) ", an always-true
                    ' condition, so the table form never receives a blank filter. Only the form's
                    ' copy is set here; the filter control keeps its own value, unlike on the
                    ' export path below.
                    If UsrRptComFilter1.pcResultData.Trim <> "" Then
                        .pcUsrfiltercond = UsrRptComFilter1.pcResultData
                    Else
                        .pcUsrfiltercond = " (1=1) "
                    End If
                    ' Dates are passed as text with a two-digit day, the current culture's
                    ' abbreviated month name and a four-digit year. The export path below passes
                    ' the editors' Text instead.
                    .pcDatefrom = ddpFromdate.DateTime.ToString("dd-MMM-yyyy")
                    .pcDateto = ddpTodate.DateTime.ToString("dd-MMM-yyyy")

                    ' Only menus 20 and 5 carry a radio choice. Index 0 maps to "ODIN" or "COMM",
                    ' any other index maps to "Exposure" or "Stock", and other menus do not assign
                    ' pcRdtext here. The same mappings feed pcFileName on the export path.
                    If pnMenuIndex = 20 Then
                        .pcRdtext = IIf(rdoption.SelectedIndex = 0, "ODIN", "Exposure")
                    ElseIf pnMenuIndex = 5 Then
                        .pcRdtext = IIf(rdoptionInward.SelectedIndex = 0, "COMM", "Stock")
                    End If


                    .Show()


                End With
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
            ' A new clsReport is created on every export and kept in the clsobj field.
            clsobj = New clsReport

            ' Unlike the table path, this writes " (1=1) " back into the filter control itself, so
            ' the always-true filter stays in pcResultData after this run.
            If UsrRptComFilter1.pcResultData.Trim = "" Then UsrRptComFilter1.pcResultData = " (1=1) "
            WaitForm.Instance(1213, Me) = True
            ' Each listed menu index calls its own clsReport loader with mostly the same
            ' arguments: an empty string, the menu index, the file name box, the output choice,
            ' the from and to date text, 1, five empty strings, the filter, the segment twice, the
            ' user, the branch and the first pcseg entry. An index not listed, such as 11 or 21,
            ' leaves dsExportData holding whatever it held before.
            Select Case pnMenuIndex
                Case 1, 2, 3
                    dsExportData = clsobj.ComRpt1("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0), Nothing, 0)
                Case 4
                    dsExportData = clsobj.ComRptUti1("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 5

                    ' Menus 5 and 20 insert the radio-derived pcFileName between the to-date text
                    ' and the 1, which shifts every later argument by one position.
                    pcFileName = IIf(rdoptionInward.SelectedIndex = 0, "COMM", "Stock")
                    dsExportData = clsobj.ComRptUti2("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, pcFileName, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 6
                    dsExportData = clsobj.ComRptUti3("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))

                Case 7
                    dsExportData = clsobj.ComRptUti4("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 8
                    dsExportData = clsobj.ComRptUti5("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 9
                    dsExportData = clsobj.ComRptUti6("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 10
                    dsExportData = clsobj.ComRptUti7("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 15
                    dsExportData = clsobj.ComRptUti8("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 16
                    dsExportData = clsobj.ComRptUti9("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 17
                    dsExportData = clsobj.ComRptUti10("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0), "")
                Case 18
                    dsExportData = clsobj.ComRptUti11("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 19
                    dsExportData = clsobj.ComRptUti12("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 20
                    pcFileName = IIf(rdoption.SelectedIndex = 0, "ODIN", "Exposure")
                    dsExportData = clsobj.ComRptUti13("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, pcFileName, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0), Nothing)

                Case 22, 23
                    dsExportData = clsobj.ComRpttracker("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 26 ' Inventory Report 
                    dsExportData = clsobj.ComRptInventory("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))

                Case 27
                    dsExportData = clsobj.ComRptutiPOA("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 28
                    dsExportData = clsobj.ComRptutiSA("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))

                Case 29 ' Activity for KRA
                    dsExportData = clsobj.ComRptutiKRA("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0), "User")
                Case 30 ' Ageing Report 
                    dsExportData = clsobj.ComRptAgeing("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0), "", "User1")
                Case 31 ' FATCA ActivityReports
                    dsExportData = clsobj.ComRptutiFATCA("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0))
                Case 32
                    ' Menus 32 and 42 add two extra empty strings between the second segment and
                    ' pcuser.
                    dsExportData = clsobj.ComRptutiUSERLIST("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, "", "", pcuser, pcBranch, pcseg(0))
                Case 42
                    ' Menu 42 also differs in its third and fourth arguments. It passes the output
                    ' choice where the others pass cTxtFileName.Text, and the literal "Table"
                    ' where the others pass the output choice.
                    dsExportData = clsobj.InwardOutAudit("", Me.pnMenuIndex, LESendOutput.EditValue, "Table", Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, "", "", pcuser, pcBranch, pcseg(0))

                Case 46 ' UCC expiration report on the report screen
                    dsExportData = clsobj.UCCExpRpt("", Me.pnMenuIndex, cTxtFileName.Text, LESendOutput.EditValue, Me.ddpFromdate.Text, Me.ddpTodate.Text, 1, "", "", "", "", "", UsrRptComFilter1.pcResultData, pcSegment, pcSegment, pcuser, pcBranch, pcseg(0), Nothing, "UCCExpRpt")
            End Select
            ' A loader that returns Nothing, or a result with no rows, ends the export with no
            ' message shown here. dsExportData is left as Nothing, the cursor is reset and the
            ' wait form is hidden.
            If dsExportData Is Nothing Then

                dsExportData = Nothing
                Me.Cursor = Cursors.Arrow
                WaitForm.Instance(1011) = False
                Exit Sub
            End If
            ' The Nothing check has to come first, because reading Rows.Count on Nothing would
            ' throw and end up in the Catch block.
            If dsExportData.Rows.Count <= 0 Then
                dsExportData = Nothing
                Me.Cursor = Cursors.Arrow
                WaitForm.Instance(1011) = False
                Exit Sub
            End If
            ' Only "Crystal Reports" output, matched without regard to case, triggers
            ' Crystal_print. Any other output choice ends with the data loaded into dsExportData
            ' and nothing more done here.
            If LESendOutput.EditValue = "Crystal Reports" Then
                Dim retval = Crystal_print()
            End If
            WaitForm.Instance(1011) = False
        Catch ex As Exception
            ' Any exception from validation, the loaders or printing first hides the wait form and
            ' then goes to RaiseErrorMaster with this form.
            WaitForm.Instance(1011) = False
            RaiseErrorMaster(ex, Me)
        End Try


    End Sub

End Class
