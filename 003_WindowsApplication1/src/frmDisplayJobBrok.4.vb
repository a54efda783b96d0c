' Validates the brokerage slab grid as the user moves between its columns, checks the required
' header fields before a save, and sends the whole brokerage setup to the server. SchFunction_1
' gathers the header control values as prefixed entries and calls SchlstrSaveFunction to flatten
' every slab grid row into one delimited string. It then passes the list to ExecuteSchema and
' turns the reply into a message. The objbl object holds all slab checks, and oVariables.Brokshm
' picks the slab record layout. Option Compare Text makes string comparisons such as the Brokshm
' test case-insensitive.
Option Compare Text

Partial Public Class frmDisplayJobBrok
    Inherits Global.WindowsApplication1.FrmLdBase

#Region "Variable Declaration"

    ''' <summary>
    ''' Business-logic object whose slab checks are used both per column while editing and for the
    ''' whole grid in SchedulecheckControls.
    ''' </summary>
    Dim objbl As clsBrokerageBL

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Negative row handles are DevExpress group or new-item rows, so no status text or check runs
    ''' for them.
    ''' </summary>
    Private Sub grVwJobbbrokslab_FocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        If grVwJobbbrokslab.FocusedRowHandle < 0 Then Exit Sub

        StatusLblCaption = ("Slab: Press Insert Key to add row; Press Delete Key To Delete Selected Row.")

        ' Validation runs only when the key-preview flag was set, and the flag is cleared here so
        ' one key press triggers at most one check.
        If IsPreviewKeyDown = True Then
            IsPreviewKeyDown = False
        Else
            Exit Sub
        End If

        ' Only the column the user just left (e.PrevFocusedColumn) is checked, and only in add or
        ' edit mode; browsing mode skips all checks.
        If Me.IsInAddOrEditMode = True Then
            '***End SLAB CHECKING
            If e.PrevFocusedColumn.Equals(colEnd) Then
                If objbl.CheckSlabWrongInput(False, "End", True) = False Then Exit Sub
                If objbl.CheckSlabrangeWrongInput("Lot Start", "BrokCode", "End", False) = False Then Exit Sub
            ElseIf e.PrevFocusedColumn.Equals(ColBrokerage) Then
                If objbl.CheckSlabWrongInput(False, True, "Brokerage", "UNREADABLE_3") = False Then Exit Sub
            ElseIf e.PrevFocusedColumn.Equals(ColDsquare) Then
                If objbl.CheckSlabWrongInput_d2(False, True) = False Then Exit Sub
            ElseIf e.PrevFocusedColumn.Equals(ColVSquare) Then
                If objbl.CheckSlabWrongInput(False, "V2", "Brok_V2", True) = False Then Exit Sub
            ElseIf e.PrevFocusedColumn.Equals(ColOpenPosition) Then
                If objbl.CheckSlabWrongInput_OpenPos(False, True) = False Then Exit Sub
            End If
        End If
    End Sub

#End Region

#Region "Functions"
    ''' <summary>
    ''' Each grid row becomes one record whose fields are joined by FREETEXTDELIM and which ends
    ''' with CTXTDELIM. For example, two rows give two records back to back, and an empty grid gives
    ''' an empty string.
    ''' </summary>
    Private Function SchlstrSaveFunction() As String
        Dim retstr2 As String = String.Empty
        ' Commits the cell currently being edited so its value is read below rather than the old
        ' one.
        grVwJobbbrokslab.PostEditor()

        ' In "U" mode (or "u", because comparisons ignore case) each record has 12 fields ending
        ' with an extra column. Otherwise it has 11 fields ending with Currency.
        If oVariables.Brokshm = "U" Then
            For i As Integer = 0 To grVwJobbbrokslab.RowCount - 1
                retstr2 = retstr2 & (grVwJobbbrokslab.GetRowCellValue(i, "BrokCode")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "End")).ToString.Trim _
                    & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "Brokerage")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "TOpen")).ToString.Trim _
                    & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "D2")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "UNREADABLE_1")).ToString.Trim _
                    & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "V2")).ToString.Trim _
                    & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "DelLot")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "DelVal")).ToString.Trim _
                    & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "MGrpCode")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "Currency")).ToString.Trim _
                    & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "UNREADABLE_2")).ToString.Trim & CTXTDELIM
            Next
        Else
            For i As Integer = 0 To grVwJobbbrokslab.RowCount - 1
                retstr2 = retstr2 & (grVwJobbbrokslab.GetRowCellValue(i, "BrokCode")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "End")).ToString.Trim _
                   & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "Brokerage")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "TOpen")).ToString.Trim _
                   & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "D2")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "UNREADABLE_1")).ToString.Trim _
                   & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "V2")).ToString.Trim _
                   & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "DelLot")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "DelVal")).ToString.Trim _
                   & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "MGrpCode")).ToString.Trim & FREETEXTDELIM & (grVwJobbbrokslab.GetRowCellValue(i, "Currency")).ToString.Trim & CTXTDELIM
            Next
        End If
        Return retstr2
    End Function
    ''' <summary>
    ''' Every list entry is a constant prefix joined to a control value. The slab string from
    ''' SchlstrSaveFunction is one entry. SaveRetMsg is filled on every path.
    ''' </summary>
    Private Function SchFunction_1(ByRef SaveRetMsg As String) As Boolean

        Dim objResult As Object
        Dim stringarr() As String
        Dim partarr As New ArrayList

        With partarr
            .Add(ApplicationConstants.APPLICATIONCABINETNAME)
            .Add(AUTHENTICATED & Firms)
            .Add(TASKSCOMMISSION & LoginDate.Substring(0, 4))
            .Add(USERCUCAT & mCucat)

            '****AddField
            .Add(BROKCODE & ctxtBrokCode.Text)
            .Add(BROK_NAME & ctxtBrokName.Text.Trim)

            .Add(BROK_MINRATE & dtxtminbrok.Text)
            ' Updates IsDefault from the checkbox as a side effect before its value is added.
            IsDefault = chkSetAsDefault.Checked

            .Add(ApplicationCodeTable.Brok_Default & IsDefault)
            .Add(BROK_MINTOTAL & dtxtMinTotalbrok.Text)
            .Add(BROk_MINAPP & cboMinApplicability.EditValue)
            .Add(SECSLAB & SchlstrSaveFunction())
            .Add(SAVEDTIME & oVariables.Brokshm)
            .Add(BROK_MAXAMT & dtxtMaxOrderBrok.Text)
            .Add(SCHCURRENCY & oVariables.Currency)
            .Add(BROK_FARMONMINI & ctxtFARMonthMini.Text)
            .Add(BROK_minorderper & ctxtMinOrderPer.Text)
            .Add(BROK_FOMAXBROK & ctxtFOMaxBrok.Text)
            .Add(BROK_MINTOTALCASHBROK & ctxtMintotalcashbrok.Text)
            .Add(BROK_MAXORDERPERLEG_2 & ctxtmaxordbroleg2.Text)
            .Add(BROK_TOTALBROKPERLEG_2 & ctxttotbrokleg2.Text)
            .Add(BROK_OPEN_BROKERAGE & ctxtopenbrok.Text)
            .Add(BROK_LOTWISE_BROK & ctxtlotwisebrok.Text)
        End With

        objResult = oCCMCltFact.ExecuteSchema("ATG_CMBrokerage", partarr, oVariables.Currency, ServicesType, DataSecurity(0), 1)

        ' Success is read from element (0, 2) of the reply. The reply is then split on
        ' FREETEXTDELIM, and the second piece is the message.
        If objResult.GetValue(0, 2) = SUCCESSUSCASE Then
            stringarr = Split(objResult, FREETEXTDELIM, -1, CompareMethod.Text)
            SaveRetMsg = stringarr(1).Trim
        Else
            If objResult.GetValue(Constants.ERRORSTATUS) Then
                stringarr = objResult.GetValue(Constants.ERRORCODES)
                ' Keeps the text starting six characters after the first ColonSign in the first
                ' error code. For example, a colon at index 10 gives text from index 16.
                SaveRetMsg = stringarr(0).Substring(stringarr(0).IndexOf(ColonSign) + 6)
                CCMMsgBox(SaveRetMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            Else
                ' A reply that is neither a success nor flagged as an error is shown whole as the
                ' message.
                SaveRetMsg = objResult
                CCMMsgBox(SaveRetMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
        End If
        Return True

    End Function
    ''' <summary>
    ''' Reads .text late-bound, so any control with a text property works. Empty, ZeroVal and
    ''' ZeroStr all count as not filled and show an exclamation tooltip at the left of the control.
    ''' </summary>
    Private Function CheckFilledControlValue(ByVal ctrlObj As Object, ByVal ctrlTooltipmsg As String) As Boolean
        Dim retValue As Boolean = True
        If ctrlObj.text.Trim.Equals(String.Empty) Or ctrlObj.text.Trim.Equals(ZeroVal) Or ctrlObj.text.Trim.Equals(ZeroStr) Then
            moCcmTooltip.ShowToolTip(ctrlObj, ctrlTooltipmsg, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            retValue = True
        End If
        Return retValue
    End Function

#End Region

#Region "Override Functions"
    ''' <summary>
    ''' Checks run in order, and the first failure stops the chain with its own tooltip or message.
    ''' </summary>
    Private Function SchedulecheckControls() As Boolean
        If CheckFilledControlValue(chkCboEditFirmNo, firmmsg) = False Then
            Return False
        ElseIf CheckFilledControlValue(ctxtBrokCode, BROKCODE_TOOLTIPMSG) = False Then
            Return False
        ElseIf Me.CheckCodeExist(Nothing) Then

            If CheckFilledControlValue(ctxtBrokName, Brokname_msg) = False Then
                Return False
            ElseIf objbl.CheckSlabWrongInput(True, "End", True) = False Then
                Return False
            ElseIf objbl.CheckSlabWrongInput(True, 999999999.9999, "End") = False Then
                Return False
            ElseIf objbl.CheckSlabWrongInput(True, "V2", "Brok_V2") = False Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

#End Region

End Class
