' Lets the operator pick a branch, a courier and a dispatch date, then copies ticked rows from the
' courier details grid into the selected-courier grid. The key handler runs F2 branch search and
' F1 help for the entry controls. Branch validation calls ReadknowledgeData, which refills three
' tables that the check then reads, so that order matters. The formName field decides which mode
' runs, and Option Compare Text makes its string tests ignore case. The Diary_id and tablecntrl
' counters are shared across accepts.
Option Compare Text
Imports App_Common.Common_Functions
Imports TORVEDOR
Imports DevExpress.XtraEditors
Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Filled by ReadknowledgeData from query kind 10. ValidateBranch reads the branch name from
    ''' its first row.
    ''' </summary>
    Private dtSearch1 As DataTable
    ''' <summary>
    ''' Filled from query kind 11. It is the second place ValidateBranch looks for the branch name.
    ''' </summary>
    Private dtCoueirdetails As DataTable
    ''' <summary>
    ''' Filled from query kind 12. It is the last place ValidateBranch looks for the branch name.
    ''' </summary>
    Private dtCourierLineitems As DataTable
    ''' <summary>
    ''' cmdAccept binds the selected-courier grid to this table's default view before writing rows
    ''' into it.
    ''' </summary>
    Private dtCourierSelectedItems As DataTable
    Private common As LDcommonFunctions
    ''' <summary>
    ''' Selects the mode. When it is empty, the key handler does nothing, and branch and date
    ''' validation run only for the two mode names they test.
    ''' </summary>
    Private formName As String
    Private dispathdocid As Integer
    ''' <summary>
    ''' Written as Diarisation_Id on each accepted row and then raised by one. A start of 5 with
    ''' three ticked rows gives 5, 6, 7 and leaves 8.
    ''' </summary>
    Private Diary_id As Integer
    Private pcid As String
    ''' <summary>
    ''' Index of the next selected-grid row to write. cmdAccept resets it to zero, so every accept
    ''' overwrites from the first row.
    ''' </summary>
    Private tablecntrl As Integer
    Private masterother As clsMasterother

    ''' <summary>
    ''' One handler serves eight controls. Whichever control has focus, an F2 result always fills
    ''' the branch code and branch name. The search form is created first and disposed on every
    ''' path.
    ''' </summary>
    Private Sub ctxtBranch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtBranch.KeyDown, dtRecgivDate.KeyDown, ctxtDocType.KeyDown, ctxtOperator.KeyDown, lecourieredit.KeyDown, cmbIOFlag.KeyDown, ctxtrefcode.KeyDown, ntxtQuantity.KeyDown
        Dim frmCommonSearchNew As New frmCommonSearch
        ' With no mode set, the search form is released at once and neither search nor help runs.
        If formName = "" Then
            frmCommonSearchNew.Dispose()
            Exit Sub
        End If
        Try
            If e.KeyCode = Keys.F2 Then
                ' Opens common search help.
                GLStartcode = 1183100
                frmCommonSearchNew.ShowDialog(Me)
                GLStartcode = ""
                If frmCommonSearchNew.pcSearchRetString <> "" Then
                    ' The result is split on a backslash, part 0 being the code and part 1 the
                    ' name. For example, "001\Main" gives code "001" and name "Main". A result
                    ' with no backslash fails on index 1, and the Catch below reports it.
                    Dim strArray As String() = Split(frmCommonSearchNew.pcSearchRetString, "\", , vbTextCompare)
                    ctxtBranch.Text = strArray(0).ToString
                    lblBranchName.Text = strArray(1).ToString
                End If

            ElseIf e.KeyCode = Keys.F1 Then
                ' The Tag is compared as text. A tag that matches no case shows no help.
                Select Case sender.Tag
                    Case Is = "True"
                        ' Main Help for the Form
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965717")
                    Case Is = "4964307"
                        'Bank/Branch
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965726")
                    Case Is = "4964406"
                        'IO Flag 
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965735")
                    Case Is = "4964454"
                        ' Accept Date.
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965744")
                    Case Is = "4964557"
                        ' Courier Name.
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965753")
                    Case Is = "4964381"
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965762")
                    Case Is = "4963747"
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965771")
                    Case Is = "4822298"
                        'Quantity
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965780")
                    Case Is = "4963724"
                        Help.ShowHelp(Me, (Application.StartupPath & "\Help\Unnati.chm"), HelpNavigator.TopicId, "4965789")
                End Select

            End If
        Catch es As Exception
            ' Errors go to MsgOnError. Finally still disposes the search form.
            MsgOnError(es, Me)
        Finally
            frmCommonSearchNew.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' e.Cancel is never set, so a failed check returns focus through ValidateBranch's own Focus
    ''' calls.
    ''' </summary>
    Private Sub ctxtBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBranch.Validating
        ValidateBranch()
    End Sub
    Private Sub ValidateBranch()

        If formName = "CCMFORMFLOW" Or formName = "CCMFORMDISPTCHED1" Then
            If ctxtBranch.Text = "" Then
                XtraMessageBox.Show(ConfirmMsg(526669), "Confirmation", MessageBoxButtons.OK)
                ctxtBranch.Focus()
            Else
                ' This must run before the row counts are read, because it replaces all three
                ' tables.
                ReadknowledgeData()
                ' The branch is accepted if any one of the three queries returned rows. The name
                ' comes from the first non-empty table, taken in the order 10, 11, 12.
                If dtSearch1.Rows.Count > 0 Or dtCoueirdetails.Rows.Count > 0 Or dtCourierLineitems.Rows.Count > 0 Then
                    If dtSearch1.Rows.Count > 0 Then
                        lblBranchName.Text = dtSearch1.Rows(0)("Brnch_Name").ToString.Trim
                    ElseIf dtCoueirdetails.Rows.Count > 0 Then
                        lblBranchName.Text = dtCoueirdetails.Rows(0)("Brnch_Name").ToString.Trim
                    ElseIf dtCourierLineitems.Rows.Count > 0 Then
                        lblBranchName.Text = dtCourierLineitems.Rows(0)("Brnch_Name").ToString.Trim
                    End If
                    ' The courier lookup is enabled only once the branch is known.
                    lecourieredit.Enabled = True
                    lecourieredit.Focus()
                Else
                    XtraMessageBox.Show(ConfirmMsg(410039), "Confirmation", MessageBoxButtons.OK)
                    ctxtBranch.Text = ""
                    ctxtBranch.Focus()
                End If

            End If
        Else
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Runs the same builder three times, changing only the kind argument (10, 11, 12). Each call
    ''' passes the trimmed branch code and empty strings for the next three arguments, and each
    ''' result replaces its field.
    ''' </summary>
    Private Sub ReadknowledgeData()
        Dim datatableread As New DataTable
        Dim stext As String = ""
        Dim strFilter As String = ""
        Dim shflag As String = ""
        stext = ""
        'Bring the pending mail from Cour_Mailtracking
        stext = masterother.getFormTrackerDispatched(GLUserCode, 10, ctxtBranch.Text.ToString.Trim, "", "", "", GLPOrgId)
        ' Reads through the global connection string, provider, first sub-product and
        ' organisation, with shflag left empty.
        dtSearch1 = db.readData(stext, GLODBConectionString, GLDBProvider, GLSubProduct(0), shflag, GLPOrgId)

        'Bring the pending mail from Cour_Mailtracking
        stext = masterother.getFormTrackerDispatched(GLUserCode, 11, ctxtBranch.Text.ToString.Trim, "", "", "", GLPOrgId)
        dtCoueirdetails = db.readData(stext, GLODBConectionString, GLDBProvider, GLSubProduct(0), shflag, GLPOrgId)

        'Bring the pending mail from Cour_Mailtracking
        stext = masterother.getFormTrackerDispatched(GLUserCode, 12, ctxtBranch.Text.ToString.Trim, "", "", "", GLPOrgId)
        dtCourierLineitems = db.readData(stext, GLODBConectionString, GLDBProvider, GLSubProduct(0), shflag, GLPOrgId)
    End Sub

    Private Sub dtRecgivDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtRecgivDate.Validating
        If formName = "CCMFORMFLOW" Or formName = "CCMFORMDISPTCHED1" Then
            ' Only a date later than the current moment is refused, so any time earlier today
            ' passes.
            If dtRecgivDate.DateTime > Date.Now Then
                XtraMessageBox.Show(ConfirmMsg(526673), "Confirmation", MessageBoxButtons.OK)
                dtRecgivDate.Focus()
            Else
                ' In flow mode the details grid becomes editable and is refilled by
                ' setCouirdetails before it takes focus.
                If formName = "CCMFORMFLOW" Then
                    grvwcourierDetails.OptionsBehavior.Editable = True
                    setCouirdetails()

                    grvwcourierDetails.Focus()
                End If
                If formName = "CCMFORMDISPTCHED1" Then
                    For i As Integer = 0 To grvwSelectedCourier.RowCount - 1
                        ' Only rows that already carry a Dispatched_Date are restamped. The text has a
                        ' two-digit day, an abbreviated month name and a four-digit year.
                        If grvwSelectedCourier.GetRowCellValue(i, "Dispatched_Date").ToString <> "" Then
                            grvwSelectedCourier.SetRowCellValue(i, "Dispatched_Date", dtRecgivDate.DateTime.ToString("dd-MMM-yyyy"))
                        End If
                    Next
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies every ticked details row into the selected grid as one dispatch entry, then locks the
    ''' form.
    ''' </summary>
    Private Sub cmdAccept_Click(sender As Object, e As System.EventArgs) Handles cmdAccept.Click

        GC.Collect()
        ' Rebinding happens before any writes, so the SetRowCellValue calls below land in
        ' dtCourierSelectedItems.
        grConSelectedCourier.DataSource = dtCourierSelectedItems.DefaultView
        tablecntrl = 0
        grvwSelectedCourier.OptionsBehavior.Editable = True
        ' The courier type is read once from the lookup's current selection and stamped on every
        ' row.
        pcid = lecourieredit.GetColumnValue("Courier_Type_Id").ToString.Trim

        For cntrl1 As Integer = 0 To grvwcourierDetails.RowCount - 1

            ' A row counts as ticked when its "sel" cell equals 1.
            If grvwcourierDetails.GetRowCellValue(cntrl1, "sel") = 1 Then
                With grvwSelectedCourier
                    .SetRowCellValue(tablecntrl, "Selected_for", "CCMFORMFLOW")
                    .SetRowCellValue(tablecntrl, "CC_ID", dispathdocid)
                    .SetRowCellValue(tablecntrl, "Diarisation_Id", Diary_id)
                    .SetRowCellValue(tablecntrl, "Dispatched_Date", dtRecgivDate.DateTime.ToString("dd-MMM-yyyy"))
                    .SetRowCellValue(tablecntrl, "Sign_Branch_Code", ctxtBranch.Text)
                    .SetRowCellValue(tablecntrl, "Sign_Operator_Code", ctxtOperator.Text)
                    .SetRowCellValue(tablecntrl, "Cour_Id", pcid)
                    .SetRowCellValue(tablecntrl, "Cour_Name", lecourieredit.Text)
                    .SetRowCellValue(tablecntrl, "Reference_Code", ctxtrefcode.Text)
                    ' The first IO item gives the flag "CCMFORMFLOW", and any other index gives
                    ' "JC".
                    If cmbIOFlag.SelectedIndex = 0 Then
                        .SetRowCellValue(tablecntrl, "Flag", "CCMFORMFLOW")
                    Else
                        .SetRowCellValue(tablecntrl, "Flag", "JC")
                    End If
                    .SetRowCellValue(tablecntrl, "Select_Type", "jobid")
                    .SetRowCellValue(tablecntrl, "Cur_Id", grvwcourierDetails.GetRowCellValue(cntrl1, "Cur_Id"))
                    .SetRowCellValue(tablecntrl, "Lfd_No", grvwcourierDetails.GetRowCellValue(cntrl1, "Lfd_No"))
                    .SetRowCellValue(tablecntrl, "Form_Ref_No", grvwcourierDetails.GetRowCellValue(cntrl1, "Form_Ref_No"))
                    .SetRowCellValue(tablecntrl, "JobID", grvwcourierDetails.GetRowCellValue(cntrl1, "JobId"))
                    .SetRowCellValue(tablecntrl, "Dispatched_To", grvwcourierDetails.GetRowCellValue(cntrl1, "Dispatched_To"))
                End With

                ' Both counters move only for ticked rows, so target rows stay packed. For
                ' example, ticked details rows 0 and 3 fill selected rows 0 and 1.
                Diary_id = Diary_id + 1
                tablecntrl = tablecntrl + 1
            End If

        Next
        ' After copying, the form's controls are turned off through LD_EnableChange, and the
        ' selected grid goes back to read-only.
        common.LD_EnableChange(Me, False)

        grvwSelectedCourier.OptionsBehavior.Editable = False
    End Sub

End Class
