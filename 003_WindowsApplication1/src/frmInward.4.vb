' Loads and configures the inward form's document grids and handles its Refresh and Save toolbar
' events. Refresh clears and re-enables the inward or outward tab according to BOFrm, then fills
' the inward-document grid and both rejection grids through getInwardDocument and
' getrejectionDocument. checkdetail and checkrejectiondetail reload a rejection grid and tick the
' rows named in a pipe-delimited list. Save passes the inward number to
' UpdateNewInwardTransaction, then calls CallSeqReject and AssignDetailRefNo in that order. With
' Option Compare Text, every "=" or "<>" string test here ignores case, so "rejection" matches
' "REJECTION" and "br" matches "BR".
Option Compare Text

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub getInwardDocument()
        'UserClick Inward Detail Grid
        Try
            ' Sets the shared dtUpdate_In flag before loading, even when the query returns no rows
            ' or fails.
            dtUpdate_In = True
            ' Unbinding first means an empty result leaves the grid blank instead of showing the
            ' previous record's documents.
            grConDocDetail.DataSource = Nothing
            Dim dtinwarddocumentdetailref As New DataTable
            ' Mode 1 of getInwardfill builds the inward document query; the empty strings are the
            ' unused filter arguments.
            Dim stmt As String = getInwardfill(gHoBo, 1, "", "", "", "", "", CM_USRId)
            dtinwarddocumentdetailref = FillDataTable(stmt, CM_USRId)
            If dtinwarddocumentdetailref.Rows.Count > 0 Then
                grConDocDetail.DataSource = dtinwarddocumentdetailref.DefaultView

                ' Columns are addressed by position, so the query must return at least six columns
                ' in a fixed order: 0 is a read-only label, 2 and 3 are checkboxes, 4 is a KYC
                ' remarks combo, and 1 and 5 are hidden.
                grvwDocDetail.OptionsView.ColumnAutoWidth = False
                grvwDocDetail.Columns.Item(0).OptionsColumn.AllowEdit = False
                grvwDocDetail.Columns.Item(0).Width = 100
                grvwDocDetail.Columns.Item(2).Width = 40
                grvwDocDetail.Columns.Item(3).Width = 40
                grvwDocDetail.Columns.Item(4).Width = 70
                grvwDocDetail.Columns.Item(1).Visible = False
                grvwDocDetail.Columns.Item(2).ColumnEdit = chkreasonIn
                grvwDocDetail.Columns.Item(3).ColumnEdit = chkreasonIn
                grvwDocDetail.Columns.Item(4).ColumnEdit = CmbKYCRemarks
                grvwDocDetail.Columns.Item(5).Visible = False

            End If
        Catch ex As Exception
            DisplayErrMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one of two rejection grids from the same mode-2 query; a type matching neither branch
    ''' loads nothing.
    ''' </summary>
    Private Sub getrejectionDocument(ByVal type As String)
        'UserClick In Rejection Details Tab Grid
        Try
            dtUpdate_In = True
            Dim dtrejectionDetail As New DataTable

            ' Both type tests ignore case, so "Rejection" also takes this branch.
            If type = "REJECTION" Then
                grConRejectionDetail.DataSource = Nothing

                Dim stmt As String = getInwardfill(gHoBo, 2, "", "", "", "", "", CM_USRId)

                dtrejectionDetail = FillDataTable(stmt, CM_USRId)
                If dtrejectionDetail.Rows.Count > 0 Then
                    grConRejectionDetail.DataSource = dtrejectionDetail.DefaultView
                    grvwRejectionDetail.OptionsView.ColumnAutoWidth = True
                    ' Makes this grid read-only, but the Refresh handler sets Editable back to
                    ' True after calling this method.
                    grvwRejectionDetail.OptionsBehavior.Editable = False
                    grvwRejectionDetail.Columns.Item(0).OptionsColumn.AllowEdit = False
                    grvwRejectionDetail.Columns.Item(0).Width = 150
                    grvwRejectionDetail.Columns.Item(2).Width = 50

                    grvwRejectionDetail.Columns.Item(1).Visible = False
                    grvwRejectionDetail.Columns.Item(2).ColumnEdit = Repchkedit1
                End If
            End If

            ' Fills the second rejection grid with the same mode-2 result, without the read-only
            ' setting used in the branch above.
            If type = "INTELCASTREJECTION" Then


                grconInRejection.DataSource = Nothing
                If grconInRejection.DataSource Is Nothing Then

                    Dim stmt As String = getInwardfill(gHoBo, 2, "", "", "", "", "", CM_USRId)

                    dtrejectionDetail = FillDataTable(stmt, CM_USRId)
                    ' DataTable.ToString returns the table's name when no display expression is
                    ' set, so a table with this name is never bound.
                    If dtrejectionDetail.ToString <> "Table not present" Then
                        If dtrejectionDetail.Rows.Count > 0 Then
                            grconInRejection.DataSource = dtrejectionDetail.DefaultView

                            grvwInRejection.OptionsView.ColumnAutoWidth = True
                            grvwInRejection.Columns.Item(0).OptionsColumn.AllowEdit = False
                            grvwInRejection.OptionsView.ShowGroupPanel = False
                            grvwInRejection.Columns.Item(0).Width = 150
                            grvwInRejection.Columns.Item(2).Width = 50
                            grvwInRejection.Columns.Item(1).Visible = False
                            grvwInRejection.Columns.Item(2).ColumnEdit = Repchkedit1
                        End If

                    End If

                End If
            End If
        Catch ex As Exception
            DisplayErrMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the second rejection grid, then sets status to 1 on every row whose trimmed
    ''' documentname equals a segment of EmpDetails. Each segment must end with "|". For
    ''' "PAN|Photo|", PAN and then Photo are marked. For "PAN|Photo", the loop exits on "Photo"
    ''' without marking it.
    ''' </summary>
    Private Sub checkrejectiondetail(ByVal EmpDetails As String, ByVal type As String)

        Try

            ' The reload always targets this grid whatever type is passed, so ticks applied
            ' earlier are discarded.
            getrejectionDocument("INTELCASTREJECTION")
            If EmpDetails <> "" Then
                Dim index As Integer = 1
                Dim str As String = ""

                While Not (EmpDetails = "")
                    ' InStr is 1-based, so index is the 1-based position of the next pipe.
                    ' Substring(0, index - 1) gives the text before it, and Substring(index) below
                    ' skips past it.
                    index = InStr(1, EmpDetails, "|", CompareMethod.Text)
                    If (index = 0) Then Exit Sub
                    str = EmpDetails.Substring(0, index - 1)
                    ' With any other type, segments are still consumed but no row is marked.
                    If type = "INTELCASTREJECTION" Then
                        For i As Integer = 0 To grvwInRejection.RowCount - 1
                            ' Matching ignores case under Option Compare Text, so "pan" ticks a
                            ' row named "PAN ".
                            If grvwInRejection.GetRowCellValue(i, "documentname").ToString().Trim() = str Then
                                grvwInRejection.SetRowCellValue(i, "status", 1)

                            End If
                        Next
                    End If
                    EmpDetails = EmpDetails.Substring(index)
                End While


            End If

        Catch ex As Exception
            DisplayErrMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Same parsing and ticking as checkrejectiondetail, applied to the first rejection grid, which
    ''' is always reloaded through the REJECTION branch.
    ''' </summary>
    Private Sub checkdetail(ByVal EmpDetails As String, ByVal type As String)

        Try
            getrejectionDocument("REJECTION")
            If EmpDetails <> "" Then
                Dim index As Integer = 1
                Dim str As String = ""

                While Not (EmpDetails = "")
                    index = InStr(1, EmpDetails, "|", CompareMethod.Text)
                    ' A final segment without a trailing pipe ends the method unmarked.
                    If (index = 0) Then Exit Sub
                    str = EmpDetails.Substring(0, index - 1)
                    If type = "REJECTION" Then
                        For i As Integer = 0 To grvwRejectionDetail.RowCount - 1
                            If grvwRejectionDetail.GetRowCellValue(i, "documentname").ToString().Trim() = str Then
                                grvwRejectionDetail.SetRowCellValue(i, "status", 1)

                            End If
                        Next
                    End If
                    EmpDetails = EmpDetails.Substring(index)
                End While
            End If

        Catch ex As Exception
            DisplayErrMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs only if the user holds the Refresh right; returns early on the global search tab and
    ''' does nothing on tab index 0.
    ''' </summary>
    Private Sub IMenuDetails_RefreshEvent() Handles Me.RefreshEvent
        Dim strFormName As String = "frmInward"
        Dim strRightName As String = "Refresh"
        If CheckUserRights(strFormName, strRightName) Then
            Try
                System.GC.Collect()
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)

                If (TabMain.SelectedTabPage.Name = "tbpagglobalsearch") Then

                    Exit Sub
                End If

                If TabMain.SelectedTabPageIndex <> 0 Then
                    Dim getInwardid As Object = lecourieredit.GetColumnValue("InwardId")     'Hidden 

                    chkTelcaller.CheckState = CheckState.Unchecked
                    ChkAuditor.CheckState = CheckState.Unchecked
                    cmbTokenbypass.Text = "No"
                    cmbkraflag.Text = "No"
                    If BOFrm = 1 Then
                        ' Clears only the tab of the active mode (1 inward, 2 outward).
                        ' LD_EnableChange then enables the form, and individual controls are
                        ' disabled afterwards, so this order decides what stays enabled.
                        LD_ClearControls(tbpagInward)
                    ElseIf BOFrm = 2 Then
                        LD_ClearControls(tbpagOutward)
                    End If

                    LD_EnableChange(Me, True)

                    dtReceivedDate.Enabled = False
                    If BOFrm = 1 Then
                        ctxtInEmailID.Properties.ReadOnly = False
                        ctxtInFirstName.Properties.ReadOnly = False
                        ctxtInMiddleName.Properties.ReadOnly = False
                        ctxtInLastName.Properties.ReadOnly = False

                        DnFillDisplayIn.Enabled = False
                        ntxtInwardNo.Enabled = False
                        dtInwardDate.Enabled = False
                        dtInwardDate.DateTime = DateTime.Now
                        ctxtInFirstName.Text = ""
                        ctxtInMiddleName.Text = ""
                        ctxtInLastName.Text = ""

                        leInAccountType.ItemIndex = 0
                        leInDocumentType.ItemIndex = 0

                        ' Users whose group code at index 16 is BR or BRA cannot edit the scheme,
                        ' token, KYC and code fields, and their focus later goes to the document
                        ' type.
                        If CM_USRGROUP(16) = "BR" Or CM_USRGROUP(16) = "BRA" Then
                            GroupControl1.Enabled = False
                            cmbTokenbypass.Enabled = False
                            LeDpScheme.Enabled = False
                            cmbkraflag.Enabled = False
                            chkhold.Enabled = False
                            ctxteqcommformcode.Enabled = False
                            ctxtdematcode.Enabled = False
                            ctxtRequestNo.Enabled = False
                            ctxtLastRejectReason.Enabled = False
                        End If
                    ElseIf BOFrm = 2 Then
                        ctxtOutEmailID.Properties.ReadOnly = False
                        ctxtOutFirstname.Properties.ReadOnly = False
                        ctxtOutMiddleName.Properties.ReadOnly = False
                        ctxtOutLastName.Properties.ReadOnly = False
                        DnFillDisplayOut.Enabled = False
                        dtOutwardDate.Enabled = False
                        dtOutwardDate.DateTime = DateTime.Now
                        ctxtOutFirstname.Text = ""
                        ctxtOutMiddleName.Text = ""
                        ctxtOutLastName.Text = ""
                        leOutAccountType.ItemIndex = 0
                        leOutDocumentType.ItemIndex = 0
                    End If

                    ' Shared module name stays set while the grids below load; Save replaces it
                    ' with "SAVE".
                    CM_ModuleName = "INTELCASTREJECTION"

                    ChkVerify = False
                    btnInPANVerify.Enabled = True

                    getInRejectionReason()
                    ContactPrefill()
                    getInwardDocument()
                    getrejectionDocument("INTELCASTREJECTION")
                    getrejectionDocument("REJECTION")
                    ' Runs after the grid loads so that it overrides the read-only setting applied
                    ' in the REJECTION branch.
                    grvwDocDetail.OptionsBehavior.Editable = True
                    grvwRejectionDetail.OptionsBehavior.Editable = True
                    grvwInRejection.OptionsBehavior.Editable = True

                    LD_EnableDisableToolBar(brMainMenu, "EDIT")                  '-- Edit Menu Enable

                    ' After the EDIT toolbar state is applied, Save and SaveClose are disabled by
                    ' caption, compared without regard to case, so a refresh alone cannot be
                    ' saved.
                    For Each lobjItem As Object In brMainMenu.Items
                        If lobjItem.Caption = "Save" Or lobjItem.Caption = "SaveClose" Then
                            lobjItem.Enabled = False
                        End If
                    Next

                    If BOFrm = 1 Then
                        If CM_USRGROUP(16) = "BR" Or CM_USRGROUP(16) = "BRA" Then
                            leInDocumentType.Focus()
                        Else
                            leInAccountType.Focus()
                        End If
                    ElseIf BOFrm = 2 Then
                        ctxtoutInNo.Focus()
                    End If

                    CmbteleRemarks.Enabled = False
                    CmbAuditorRemarks.Enabled = False
                    grdvwAOFDetail.DataSource = Nothing
                    grvwAOFMobEmailDetail.OptionsBehavior.Editable = True


                    'Account Operation Group Refresh control
                    ctxtRequestNo.Enabled = False
                    getMethodforOTransfer()
                    ctxtmodifystatus.Enabled = False
                End If

            Catch ex As Exception
                DisplayErrMsg(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs only if the user holds the Save right; tab index 3 returns before the try block, and
    ''' tab index 0 saves nothing.
    ''' </summary>
    Private Sub IMenuDetails_SaveEvent() Handles Me.SaveEvent
        Dim strFormName As String = "frmInward"
        Dim strRightName As String = "Save"
        If CheckUserRights(strFormName, strRightName) Then
            If (TabMain.SelectedTabPageIndex = 3) Then
                Exit Sub
            End If
            Try
                If TabMain.SelectedTabPageIndex <> 0 Then
                    ' Online requests show a notice and return without saving; "online" in any
                    ' case matches.
                    If strInwardMode = "ONLINE" Then
                        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("This is a Online Inward Request.. No need to Save it...It will be CLosed by System Automatically..!!", "Note! - " + Me.Text)
                        Exit Sub
                    End If
                    ' Module name is set to "SAVE" before the update, then the inward update,
                    ' rejection sequencing and detail reference assignment run in that fixed
                    ' order.
                    CM_ModuleName = "SAVE"
                    Call UpdateNewInwardTransaction(ntxtInwardNo.Text.ToString.Trim)
                    Call CallSeqReject()
                    Call AssignDetailRefNo()
                End If

            Catch ex As Exception
                DisplayErrMsg(ex, Me)
            End Try
        End If
    End Sub
End Class
