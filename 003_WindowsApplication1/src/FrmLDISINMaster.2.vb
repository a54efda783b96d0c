' Handles the ISIN master form's key, toolbar, navigator, grid and validation events. It looks
' data up through oLdmaster.getLdISINMaster, passing a numeric mode, and turns each delimited
' string result into a DataTable with ConvertStringToDatatable. The form-level strCondition
' controls behaviour: validators run only while it equals cSave or cEdit, and focusing an ISIN
' grid row reloads details only outside those states. The form-level dt filled by
' getISINmasterData backs the data navigator, whose buttons index into it through CurrentRow.
' Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Partial Public Class FrmLDISINMaster
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Holds the table loaded by getISINmasterData, which the navigator handler indexes by row.
    ''' Methods that declare their own local dt shadow this field and do not change it.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Compared against cSave and cEdit to turn field validation on and to stop row focus from
    ''' overwriting fields during entry.
    ''' </summary>
    Dim strCondition As String
    Dim toollip As CCMToolTipCtrl
    ''' <summary>
    ''' Zero-based row index into dt, computed from the navigator position on each button click.
    ''' </summary>
    Dim CurrentRow As Integer

    Private oLdmaster As clsLdmasterdetails

    ''' <summary>
    ''' F2 opens the ISIN help. Any exception is logged without a form reference.
    ''' </summary>
    Private Sub FrmLDISIN_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs)
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.F2 Then
                Call ShowISINHelp()
            End If

        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' An empty security code shows a required tooltip and cancels, which keeps focus in the box.
    ''' Otherwise the code is checked with mode 7, filtered by firm when one is present. In save
    ''' mode the firm comes from the combo. In edit mode it comes from the ticked firm grid rows.
    ''' </summary>
    Private Sub SecurityCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            If strCondition = cSave Or strCondition = cEdit Then
                If Me.cTxtSecurityCode.Text = "" Then
                    Me.toollip.ShowToolTip(Me.cTxtSecurityCode, cRequired, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                Else
                    Dim strResult As String = ""
                    Dim dt As DataTable = New DataTable
                    Dim strFirm As String
                    Dim i As Integer
                    ' This unfiltered result is the one kept when no firm is chosen, or when no
                    ' firm row is ticked in edit mode.
                    strResult = oLdmaster.getLdISINMaster(CCMUserLevel, 7, Me.cTxtSecurityCode.Text, "", "", CCMPassword)
                    If Me.CmbFirmNumber.EditValue <> "" Then
                        If strCondition = cSave Then
                            ' Quotes in the combo value are replaced before it is formatted into
                            ' gCmbString, so the firm text is passed in that escaped form.
                            strFirm = String.Format(gCmbString, Me.CmbFirmNumber.EditValue.Replace(gSingleQuot, gSingleNotQuot))
                            strResult = oLdmaster.getLdISINMaster(CCMUserLevel, 7, Me.cTxtSecurityCode.Text, "", strFirm, CCMPassword)
                        Else
                            Dim strArray As String = ""
                            ' For example, ticked rows with firm numbers A and B produce A, cPipe,
                            ' B, cPipe. The trailing separator is then cut off, and each cPipe is
                            ' replaced by gSingleNotQuot.
                            For i = 0 To Me.grVwFirm.RowCount - 1
                                If Me.grVwFirm.GetRowCellValue(i, cIsSel) = 1 Then
                                    strArray = strArray + Me.grVwFirm.GetRowCellValue(i, cFIRMNUMBER).ToString + cPipe
                                End If
                            Next
                            If strArray.Length > 0 Then
                                strArray = strArray.Substring(0, strArray.Length - 1)
                                strFirm = String.Format(gCmbString, strArray.Replace(cPipe, gSingleNotQuot))
                                strResult = oLdmaster.getLdISINMaster(CCMUserLevel, 7, Me.cTxtSecurityCode.Text, "", strFirm, CCMPassword)
                            End If
                        End If
                    End If
                    dt = ConvertStringToDatatable(strResult, COLSEPARATORBYT, ROWSEPARATORBYT, ID_LdApplication(0), 1, CCMPassword)
                    ' When no row matches, only a message box appears. e.Cancel is not set, so
                    ' focus can still leave the field.
                    If dt.Rows.Count = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(cSecuritycode, cError)
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' An empty firm shows a tooltip and moves focus back to the combo. The event is not cancelled.
    ''' </summary>
    Private Sub CmbFirmNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            If strCondition = cSave Or strCondition = cEdit Then
                If Me.CmbFirmNumber.EditValue = "" Then
                    Me.toollip.ShowToolTip(Me.CmbFirmNumber, cRequired, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    Me.CmbFirmNumber.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Skipped when the ISIN text equals cNewFlg. Otherwise mode 2 looks up the ISIN code, and any
    ''' returned row is treated as a duplicate that cancels leaving the field.
    ''' </summary>
    Private Sub ISINCODE_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try
            If strCondition = cSave Or strCondition = cEdit Then
                If Me.cTxtISINCode.Text <> cNewFlg Then
                    Dim strResult As String = ""
                    Dim errMsg As String = ""
                    Dim dt As DataTable = New DataTable
                    strResult = oLdmaster.getLdISINMaster(CCMUserLevel, 2, "", Me.cTxtISINCode.Text, "", CCMPassword)
                    dt = ConvertStringToDatatable(strResult, COLSEPARATORBYT, ROWSEPARATORBYT, ID_LdApplication(0), errMsg, CCMPassword)
                    If dt.Rows.Count > 0 Then
                        Me.toollip.ShowToolTip(Me.cTxtISINCode, cDuplicate, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwISINMaster_FocusedRowChanged(ByVal eventSender As Object, ByVal eventArgs As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Loads the focused row's SMICODE only outside save and edit states, so values being typed
        ' are not replaced. VB's And evaluates both conditions.
        If Me.grVwISINMaster.RowCount > 0 And strCondition <> cSave And strCondition <> cEdit Then
            Call fillEdit(CStr(Me.grVwISINMaster.GetRowCellValue(Me.grVwISINMaster.FocusedRowHandle, "SMICODE")), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's name, which is compared case-insensitively. Names that
    ''' match no branch do nothing.
    ''' </summary>
    Private Sub tlbISINMaster_ItemClick(ByVal eventSender As Object, ByVal eventArgs As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            If eventArgs.Item.Name = cNewFlg Then
                Call ResetDisplayModeNew()
            ElseIf eventArgs.Item.Name = cSave Then
                Call validation()
            ElseIf eventArgs.Item.Name = cEdit Then
                Call ResetDisplayModeEdit()
            ElseIf eventArgs.Item.Name = cView Then
                Call ResetDisplayModeView()
            ElseIf eventArgs.Item.Name = cDelete Then
                Call ResetDisplayModeDelete()
            ElseIf eventArgs.Item.Name = cReport Then
                Call ViewReportFromTool()
            ElseIf eventArgs.Item.Name = cRefresh Then
                Call RefreshDisplay()
            ElseIf eventArgs.Item.Name = cClose Then
                Call CloseForm()
            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts from the navigator's Position and adjusts it for First, Next, Last or Prev. Other
    ''' buttons keep the current position.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs)
        Try
            Me.CurrentRow = Me.dnFillDisplay.Position

            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                Me.CurrentRow = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                Me.CurrentRow = Me.CurrentRow + 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                Me.CurrentRow = Me.dt.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                Me.CurrentRow = Me.CurrentRow - 1
            End If

            ' Out-of-range indexes load nothing. For example, Position 0 with Prev gives -1, and
            ' Next on the last row gives dt.Rows.Count.
            If Me.CurrentRow >= 0 And Me.CurrentRow < Me.dt.Rows.Count Then
                ' The same trimmed SMICODE fills the edit fields first and then the firm binding.
                Call fillEdit(Me.dt.Rows(Me.CurrentRow)("SMICODE").ToString().Trim(), Nothing)
                Call bindtoCmb(Me.dt.Rows(Me.CurrentRow)("SMICODE").ToString().Trim(), Nothing)
            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    Private Sub grVwFirm_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Try
            ' Negative handles, such as the auto filter row, are ignored. Handle 0 (the first
            ' data row) is handled like any other data row.
            If Me.grVwFirm.FocusedRowHandle >= 0 Then
                ' Acts only when the focused firm row is ticked. It reloads details for the
                ' current ISIN text, then copies the row's cFirmName cell into the combo's
                ' EditValue and Text. These assignments come after fillEdit, so they are the last
                ' values applied.
                If Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, cIsSel) = 1 Then
                    Call fillEdit(Me.cTxtISINCode.Text, Nothing)
                    Me.CmbFirmNumber.EditValue = Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, cFirmName)
                    Me.CmbFirmNumber.Text = CStr(Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, cFirmName))
                End If
            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    Private Sub CmbFirmNumber_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' The space key opens the firm drop-down instead of typing a space.
            If e.KeyCode = Keys.Space Then
                Me.CmbFirmNumber.ShowPopup()
            End If
        Catch Ex As Exception
            Call WriteToErrorLogFile(Ex, Nothing)
        End Try
    End Sub

    Private Sub GetdataLoadtoCmb()
        Try
            Dim strResult As String = ""
            Dim errMsg As String = ""
            ' Mode 6 supplies rows for grConISINMaster.
            strResult = oLdmaster.getLdISINMaster(CCMUserLevel, 6, "", "", "", CCMPassword)
            Dim dt As DataTable = New DataTable
            dt = ConvertStringToDatatable(strResult, COLSEPARATORBYT, ROWSEPARATORBYT, ID_LdApplication(0), errMsg, CCMPassword)
            ' An empty result leaves the previous data source and the filter setup unchanged.
            If dt.Rows.Count > 0 Then

                Me.grConISINMaster.DataSource = dt

                Call AutoFilterRowGridView(Me.grVwFirm)

            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try

    End Sub

    Private Sub getISINmasterData()
        Try
            Dim strResult As String = ""
            Dim errMsg As String = ""
            ' Mode 4 reloads the whole ISIN list into the form-level dt.
            strResult = oLdmaster.getLdISINMaster(CCMUserLevel, 4, "", "", "", CCMPassword)
            Me.dt = ConvertStringToDatatable(strResult, COLSEPARATORBYT, ROWSEPARATORBYT, ID_LdApplication(0), errMsg, CCMPassword)
            ' dt is replaced even when empty, so navigator bounds checks use the new count. The
            ' navigator is only rebound when rows exist.
            If Me.dt.Rows.Count > 0 Then
                Me.dnFillDisplay.DataSource = Me.dt
            End If
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

    Private Sub BindCmbData()
        Try
            Dim strResult As String = ""
            Dim errMsg As String = ""
            ' Mode 1 returns every firm. The same string is converted twice, once for the combo
            ' and once for the firm grid.
            strResult = oLdmaster.getALLFirmnumber(CCMUserLevel, 1, CCMPassword)
            With Me.CmbFirmNumber
                .Properties.DataSource = ConvertStringToDatatable(strResult, COLSEPARATORBYT, ROWSEPARATORBYT, ID_LdApplication(0), errMsg, CCMPassword)
                ' The combo shows the firm name but stores the firm number as its value.
                .Properties.DisplayMember = cFirmName
                .Properties.ValueMember = cFIRMNUMBER
            End With

            With Me.grConFirm
                .DataSource = ConvertStringToDatatable(strResult, COLSEPARATORBYT, ROWSEPARATORBYT, ID_LdApplication(0), errMsg, CCMPassword)
            End With
        Catch ex As Exception
            Call WriteToErrorLogFile(ex, Me)
        End Try
    End Sub

End Class
