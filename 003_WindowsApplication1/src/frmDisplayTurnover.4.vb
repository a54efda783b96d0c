' Option Compare Text makes the = comparisons below case-insensitive (the category test and the
' reply-prefix test), but not String.Equals or String.Contains. The code edits turnover brokerage
' slabs for a brokerage code: header controls are switched on or off together, and grid cells are
' checked as focus leaves a column. The grid rows are packed into one delimited string, which
' GetInsCommand sends with the header fields to a stored-procedure call and whose reply it reads
' back. CheckValidations runs the header and grid checks in a fixed order. mGridValidator, mCucat
' and mLogCucat are shared by these paths.
Option Compare Text

Imports CCMService

Partial Public Class frmDisplayTurnover
    Inherits FrmLdBase

    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Used by both the column-change handler and CheckValidations; it is not assigned here, so it
    ''' must be set before either runs or the calls throw.
    ''' </summary>
    Private mGridValidator As GridValidator

    ''' <summary>
    ''' Holds the checkbox state copied in GetInsCommand; joined with &amp;, a Boolean becomes the
    ''' text "True" or "False" in the parameter.
    ''' </summary>
    Private Property boolChkBrokDefault As Object

    ''' <summary>
    ''' Every flag defaults to False, so a call with no arguments disables all five header text
    ''' boxes; pass named arguments to enable only some of them.
    ''' </summary>
    Private Sub EnableDisableControls(
        Optional enbBroCode As Boolean = False, Optional enbBroName As Boolean = False,
        Optional enbMaker As Boolean = False, Optional enbChecker As Boolean = False,
        Optional enbStatus As Boolean = False)

        ctxtBrokCode.Enabled = enbBroCode
        ctxtBrokName.Enabled = enbBroName
        ctxtMaker.Enabled = enbMaker
        ctxtChecker.Enabled = enbChecker
        ctxtStatus.Enabled = enbStatus
    End Sub


    ''' <summary>
    ''' Checks the column the user just left, but only for a real row, a DOM or AOM category, a
    ''' pending preview key-down flag and add or edit mode.
    ''' </summary>
    Private Sub frmDisplayTurnover_grVwTurnbrokslabFocusedColumnChanged(
                        e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)

        ' DevExpress uses negative row handles for group rows, the new-item row and invalid rows,
        ' so there is no data cell to check.
        If grVwTurnbrokslab.FocusedRowHandle < 0 Then Return

        ' Set before the category test, so the caption changes even when no validation follows.
        StatusLblCaption = gc_FIRMCODE_STR
        If Not (mCucat.Equals(gc_DOM) Or mCucat.Equals(gc_AOM)) Then
            Exit Sub
        End If

        ' The flag is reset as it is read, so each key press triggers at most one check; a column
        ' change with the flag unset checks nothing.
        If IsPreviewKeyDown Then
            IsPreviewKeyDown = False
        Else
            Exit Sub
        End If

        If Not IsInAddOrEditMode Then
            Exit Sub
        End If

        ' For End, the value is validated first and compared against Start only if it passes; the
        ' other columns get a single value check with their own message.
        If (e.PrevFocusedColumn.Equals(ColEnd)) Then
            If mGridValidator.ValidateColumn(False, A.Col.EndC, True) = False Then Exit Sub
            mGridValidator.CompareColumns(A.Str.EndAboveStart, A.Col.Start, A.Col.EndC, False)
        ElseIf (e.PrevFocusedColumn.Equals(ColJobBrok)) Then
            mGridValidator.ValidateColumnValue(False, A.Col.JobBrok, A.Str.JobBrok_Invalid, True)
        ElseIf (e.PrevFocusedColumn.Equals(ColDelBrok)) Then
            mGridValidator.ValidateColumnValue(False, A.Col.DeliveryBrok, A.Str.DeliveryBrok_Invalid, True)
        ElseIf (e.PrevFocusedColumn.Equals(ColDelShare)) Then
            mGridValidator.ValidateColumnValue(False, A.Col.DeliveryShare, A.Str.DeliveryShare_Invalid, True)
        ElseIf (e.PrevFocusedColumn.Equals(ColJobShare)) Then
            mGridValidator.ValidateColumnValue(False, A.Col.JobShare, A.Str.JobShare_Invalid, True)
        End If

    End Sub

    Private Function GetRateType(enumVal As Integer) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' PostEditor commits the cell being edited, so its typed value is read. Each row's fields are
    ''' joined by chSemi, then chSemi, chPipe, chPipe close that row. With two rows the result is
    ''' row1 fields, terminator, row2 fields, terminator. An empty grid gives an empty string.
    ''' </summary>
    Private Function EnterPressCitiesDetail() As String

        Dim strReturn As String = String.Empty

        grVwTurnbrokslab.PostEditor()

        ' A DOM-code or empty login category sends eleven fields per row; any other category adds
        ' Status as a twelfth. The field order is the same in both branches.
        If mLogCucat = gc_DOM_CODE Or mLogCucat = "" Then
            For i As Integer = 0 To grVwTurnbrokslab.RowCount - 1
                strReturn += "" + grVwTurnbrokslab.GetRowCellValue(i, A.Col.Start).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.EndC).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.JobBrok).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.StartBrok).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.DeliveryBrok).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.EndBrok).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.JobShare).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.Increment).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.DeliveryShare).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.[End]).ToString().Trim() + chSemi +
                             grVwTurnbrokslab.GetRowCellValue(i, A.Col.Type).ToString().Trim() +
                             chSemi + chPipe + chPipe
            Next
        Else


            For i As Integer = 0 To grVwTurnbrokslab.RowCount - 1
                strReturn += "" + grVwTurnbrokslab.GetRowCellValue(i, A.Col.Start).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.EndC).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.JobBrok).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.StartBrok).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.DeliveryBrok).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.EndBrok).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.JobShare).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.Increment).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.DeliveryShare).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.[End]).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.Type).ToString().Trim() + chSemi +
                            grVwTurnbrokslab.GetRowCellValue(i, A.Col.Status).ToString().Trim() +
                            chSemi + chPipe + chPipe
            Next

        End If

        Return strReturn

    End Function

    ''' <summary>
    ''' The first list entry is the call text, and each further entry is a parameter name from A.Par
    ''' joined to its value; the order of the Add calls is the order of the list. Scrip returns the
    ''' reply identifier on success, or the shown message on failure.
    ''' </summary>
    Private Function GetInsCommand(ByRef Scrip As String) As Boolean
        Dim clientlist As ArrayList = New ArrayList()
        Dim data As Object
        Dim RetStr() As String
        clientlist.Add("CALL sp_set_cm_turnoverslab_temp(")
        clientlist.Add(A.Par.Firms + Firms)
        clientlist.Add(A.Par.TerminalId + Terminal.ID)
        clientlist.Add(A.Par.Cucat + mCucat)
        clientlist.Add(A.Par.BrokCode + ctxtBrokCode.Text.ToString().Trim)
        clientlist.Add(A.Par.BrokName + ctxtBrokName.Text.ToString().Trim)
        clientlist.Add(A.Par.MinBrok + dtxtMinBrok.Text)
        boolChkBrokDefault = ChkBrokDefault.Checked
        clientlist.Add(A.Par.BrokDefault & boolChkBrokDefault)
        ' Val reads only the leading numeric part of the text: "" gives 0 and "12abc" gives 12.
        clientlist.Add(A.Par.FreeIntraDay & Val(dtxtFreeIntraDay.Text.ToString().Trim))
        clientlist.Add(A.Par.FreeDelivery & Val(dtxtFreeDelivery.Text.ToString().Trim))
        clientlist.Add(A.Par.SubscCharge & Val(dtxtSubscCharge.Text.ToString().Trim))
        clientlist.Add(A.Par.SubscInterval + cboSubscInterval.Text)
        clientlist.Add(A.Par.TurnSchType + cboTurnSchType.Text)
        clientlist.Add(A.Par.TurnInterval + cboTurnInterval.Text)
        clientlist.Add(A.Par.SlabDetail + EnterPressCitiesDetail())
        clientlist.Add(A.Par.LogCucat + mLogCucat)
        clientlist.Add(A.Par.ConfirmedUser + Terminal.CONFIRMED_USER)
        clientlist.Add(A.Par.CrossBrokApply + ntxtCrossBrokApply.Text)

        data = oDmgr.InitiateCommand("CALL SP_SET_CM_TURNOVERSLAB_TEMP(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                    clientlist, Terminal.CONFIRMED_USER, Terminal.PARA_PREFIX, Terminal.DB_LIST(0), 1L)
        ' Success is judged by the first two characters of the reply alone. The second
        ' chSemi-separated field, trimmed, is returned; for parts [p, " 42 "], Scrip becomes "42".
        If data.Substring(0, 2) = A.Str.SuccessPrefix Then
            RetStr = Split(CStr(data), chSemi)
            Scrip = RetStr(1).Trim
        Else
            ' String.Contains is ordinal, so this test is case-sensitive. The message is cut from
            ' the first space-separated token, starting six characters past where A.Str.WarningTag
            ' begins.
            If data.Contains("Warning") Then

                RetStr = data.Split(SPACE1)

                Scrip = RetStr(0).Substring(RetStr(0).IndexOf(A.Str.WarningTag) + 6)
                Terminal.ShowMessage(Scrip, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False

            End If
            ' Any other reply is shown whole; Scrip then holds message text, so callers should use
            ' it only when True is returned.
            Scrip = CStr(data)
            Terminal.ShowMessage(Scrip, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' ctrl is late-bound and needs a text property. The text counts as missing when it is empty or
    ''' equals gc_NO_STR, using ordinal String.Equals. The tooltip is shown to the left of the
    ''' control.
    ''' </summary>
    Private Function CheckMandatory(ctrl As Object, strErrMsg As String) As Boolean

        If ctrl.text.ToString.Equals(String.Empty) Or ctrl.text.ToString.Equals(gc_NO_STR) Then
            moCcmTooltip.ShowToolTip(ctrl, strErrMsg, SystemIcons.Exclamation.ToBitmap(),
                                     DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' The checks stop at the first failure, so the user sees one message at a time. The
    ''' code-existence check runs between the code and name checks.
    ''' </summary>
    Private Function CheckValidations() As Boolean

        If Not CheckMandatory(chkCboEditFirmNo, A.Str.FirmNo_Empty) Then Return False
        If Not CheckMandatory(ctxtBrokCode, A.Str.BrokCode_Empty) Then Return False
        If Not CheckCodeExist(Nothing) Then Return False
        If Not CheckMandatory(ctxtBrokName, A.Str.BrokName_Empty) Then Return False
        If Not CheckMandatory(cboSubscInterval, A.Str.SubscInterval_Empty) Then Return False
        If Not CheckMandatory(cboTurnSchType, A.Str.TurnSchType_Empty) Then Return False
        If Not CheckMandatory(cboTurnInterval, A.Str.TurnInterval_Empty) Then Return False
        ' These grid checks pass True as the flag that the column-change handler passes as False.
        ' End is then held at or below 9999999999.99 before the remaining grid checks run.
        If Not mGridValidator.ValidateColumn(True, A.Col.EndC, True) Then Return False
        If Not mGridValidator.CompareColumns(A.Str.EndAboveStart, A.Col.Start, A.Col.EndC, True) Then Return False
        If Not mGridValidator.ValidateColumnLimit(True, 9999999999.99, A.Col.EndC) Then Return False
        If Not CheckGridDetails(False) Then Return False

        Return True

    End Function
End Class
