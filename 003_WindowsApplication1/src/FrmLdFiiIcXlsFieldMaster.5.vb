' Collects export settings for this form from three grids and many editors, checks them, and turns
' them into separator-delimited text with mstrTime as the separator. WriteMe writes one line per
' selection-criteria row and transfers the file. It stores the resulting file name in
' mStrFileName, which IsListValid then sends with the other request fields through CMDBExecute.
' Leave handlers fill the focused selection row from a lookup's chosen row, or look up a product
' name for typed text. With Option Compare Text, the = and <> string comparisons below, such as
' segment text against constants, ignore case.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports TORVEDOR
Imports System.Text
Imports ZENSATRO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole


    Dim mClsLdmaster As clsLdmasterdetails
    Dim mCtrlfmgr As CCMFileTransfer
    ''' <summary>
    ''' Set only by WriteMe once the write succeeds, and read by IsListValid, so a request sent
    ''' before any successful write carries whatever name this field already holds.
    ''' </summary>
    Dim mStrFileName As String
    Dim mStrContent As String


#Region "Leave Events "
    ''' <summary>
    ''' Empty lookup text leaves the grid untouched; otherwise the source columns for the range end
    ''' and the N value depend on the chosen segment.
    ''' </summary>
    Private Sub LeaveLastRow(ByVal pBase As Object)
        Dim oGrid As LookUpEdit = TryCast(pBase, LookUpEdit)
        Dim mCurrText As String = oGrid.Text
        If mCurrText.Trim.Equals(String.Empty) Then Exit Sub

        Dim strVRangeFrm As String = String.Empty
        Dim strVRangeTo As String = String.Empty
        Dim strNRangeFrm As String = String.Empty

        strVRangeFrm = oGrid.GetColumnValue(clsCMDBConstants.VRFROM)

        If cboEditSegment.Text = CONST_SEGMENT_DERIVATIVES Then
            strVRangeTo = oGrid.GetColumnValue(clsCMDBConstants.VRTO)
            strNRangeFrm = oGrid.GetColumnValue(clsCMDBConstants.NRTO)
        ElseIf cboEditSegment.Text = CONST_SEGMENT_CASH Then
            strVRangeTo = oGrid.GetColumnValue(clsCMDBConstants.CASH_VRTO)
            strNRangeFrm = oGrid.GetColumnValue(clsCMDBConstants.NRFrom)
        End If

        ' The lookup's VRFROM value goes into the SELECTION_CRITERIA cell; for a segment matching
        ' neither constant, the VRTO and NRTO cells are overwritten with empty strings.
        grVwSelectionCriteria.SetFocusedRowCellValue(clsCMDBConstants.SELECTION_CRITERIA, strVRangeFrm)
        grVwSelectionCriteria.SetFocusedRowCellValue(clsCMDBConstants.VRTO, strVRangeTo)
        grVwSelectionCriteria.SetFocusedRowCellValue(clsCMDBConstants.NRTO, strNRangeFrm)


        ' Posting the editor and updating the row commits the new cell values to the bound
        ' DataSource, which WriteMe iterates.
        grVwSelectionCriteria.PostEditor()
        grVwSelectionCriteria.UpdateCurrentRow()

    End Sub
    ''' <summary>
    ''' Commits pending in-place edits in all three grids, so that reads of their DataSource in
    ''' WriteMe and GetRowListValues see the latest typed values.
    ''' </summary>
    Private Sub PostEditors()
        grVwSelectionCriteria.PostEditor()
        grVwSelectionCriteria.UpdateCurrentRow()

        grVwDefaultValue_Exch.PostEditor()
        grVwDefaultValue_Exch.UpdateCurrentRow()

        grVwHeaderFooter.PostEditor()
        grVwHeaderFooter.UpdateCurrentRow()
    End Sub

#End Region

#Region "Defined Functions"

    ''' <summary>
    ''' Each entry is a prefix constant joined to its value. CommonExch.Substring(0, 4) needs
    ''' CommonExch to hold at least four characters.
    ''' </summary>
    Private Function IsListValid(ByRef pContent As String) As Boolean
        Dim lstString As New ArrayList
        Dim mRes
        With lstString
            .Add(BKDUC)
            .Add(BKDFIL + Firms)
            .Add(BKDEXC + CommonExch.Substring(0, 4))
            .Add(BKDBRK + ctxtClientCode.Text)
            .Add(BKDSEG + cboEditSegment.Text)
            .Add(CONST_FORMO + CStr(seFormatNo.Value))
            .Add(BKDMAC + meMailBody.Text)
            .Add(BKDFI + mStrFileName)
            .Add(CONST_USR + mCucat)
        End With
        mRes = (CMDBOA.CMDBExecute(BACKDAT, lstString, SysDate, Date2, RowCountParam(0), 1))
        ' Success means the third field of the first result row is "True"; anything else is shown
        ' to the user and the method returns False.
        If mRes.FieldByName(0, 2) <> "True" Then
            Dim mrsp As DialogResult = ShowMessage(mRes, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            ' On success the result is handed back to the caller through the ByRef pContent.
            pContent = mRes
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks stop at the first failure, which gets a tooltip on the offending control. Exit
    ''' Function in a Boolean function returns the default False, matching the explicit Return
    ''' False.
    ''' </summary>
    Private Function _Validations() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, SELECT_THE_FIRM_NUMBER, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtClientCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtClientCode, CLIENT_CODE_CANNOT_BE_BLANK, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Exit Function
        ElseIf grVwSelectionCriteria.RowCount = 0 Then
            moCcmTooltip.ShowToolTip(leSelection, ENTER_ATLEAST_ONE_SELECTION_CRITERIA, SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' With pClms True only the selection lookup text is checked. Otherwise only the last grid row
    ''' is checked: with 3 rows, row index 2 must have non-blank SELECTION_CRITERIA. An empty grid
    ''' passes.
    ''' </summary>
    Private Function _ValidateGrid(ByVal pClms As Boolean) As Boolean
        Dim Msg As String = ddv_AtLeastOneSeln

        If pClms Then
            If leSelection.Text.Equals(String.Empty) Then
                StatusLblCaption = Msg
                moCcmTooltip.ShowToolTip(leSelection, Msg, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
            Return True
        End If

        Dim lRowHand As Integer = grVwSelectionCriteria.RowCount
        If lRowHand = 0 Then Return True
        If grVwSelectionCriteria.GetRowCellValue(lRowHand - 1, clsCMDBConstants.SELECTION_CRITERIA).ToString.Trim.Equals(String.Empty) Then
            StatusLblCaption = Msg
            moCcmTooltip.ShowToolTip(Msg, grVwSelectionCriteria, lRowHand - 1, Me.colSelection, Nothing)
            Return False
        End If
        Return True

    End Function

    Private Function _validateExchDetails() As Boolean
        ' An empty result from GetFirmNumber is treated as no firm selected.
        Dim mCordinatorCode As String = GetFirmNumber(mstrTime)
        If mCordinatorCode.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, SELECT_THE_FIRM_NUMBER, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The header/footer string and exchange defaults are built once and repeated on every line.
    ''' Every field, including the last, is followed by mstrTime, so each line ends with a
    ''' separator. The NRFrom value appears twice per line.
    ''' </summary>
    Private Function WriteMe() As Boolean
        Dim strbuilder As New StringBuilder
        Dim strHeaderFooter As String = GetRowListValues()
        Dim strExchDflt As String = GetExchDefaultValues()

        For Each Drv As DataRowView In grVwSelectionCriteria.DataSource
            strbuilder.AppendLine(Drv(clsCMDBConstants.SELECTION_CRITERIA) & mstrTime & Drv(clsCMDBConstants.VRFROM) & mstrTime & Drv(clsCMDBConstants.PROD_NAME) & mstrTime & Drv(clsCMDBConstants.VRTO) & mstrTime & Drv(clsCMDBConstants.NRFrom) & mstrTime & Drv(clsCMDBConstants.NRTO).ToString.Trim & _
                   mstrTime & Drv(clsCMDBConstants.TRCD).ToString.Trim & mstrTime & Drv(clsCMDBConstants.NRFrom).ToString.Trim & mstrTime & ctxtDefaultBuy.Text.Trim & mstrTime & ctxtDefaultSell.Text.Trim & mstrTime & ctxtDefaultSqOffBuy.Text.Trim & mstrTime & ctxtDefaultSqOffSell.Text.Trim _
                   & mstrTime & strHeaderFooter & mstrTime & strExchDflt & mstrTime & Drv(clsCMDBConstants.DFNM) & mstrTime & cboFileType.Text & mstrTime & ceTradeWiseDetails.EditValue & mstrTime & ceShowGrpByDetail.EditValue & mstrTime & ctxtFileNaming.Text & mstrTime & ceVerticalContract.EditValue & mstrTime & ctxtFileSeparator.Text & _
                   mstrTime & ctxtEmailId.Text.Trim & mstrTime & ctxtMailSubject.Text & mstrTime & cboExchFileOutput.EditValue & mstrTime & imgCboBuySellSepSheet.EditValue & mstrTime & imgCboShowHeadInOp.EditValue & mstrTime)

        Next

        ' Writing and transfer happen in order, and either failure returns False. mStrFileName is
        ' updated between them, so a failed transfer still leaves the new name stored. The Using
        ' block disposes the CCMFile on every exit path.
        Using mCCMFile As New CCMFile(CONST_LD_FII_IC_EXCEL_FIELD)
            If Not mCCMFile.WriteFile(strbuilder.ToString, Nothing, mStrContent) Then Return False
            mStrFileName = mCCMFile.FileName
            If Not mCtrlfmgr.FileTransferToDP(mCCMFile.FilePath, Me, CurrentDp, Nothing) Then Return False

        End Using
        Return True
    End Function

    ''' <summary>
    ''' pBase is typed Object, so EditValue is resolved late-bound at run time. The firm check runs
    ''' first, and a blank value clears the optional range box and fails.
    ''' </summary>
    Private Function _ValidateSelectionCriteriaLeaveEvent(ByVal pBase As Object, Optional ByVal pVRangeFrm As DevExpress.XtraEditors.TextEdit = Nothing) As Boolean

        If Not _validateExchDetails() Then Return False

        If pBase.EditValue.Trim.Equals(String.Empty) Then
            If pVRangeFrm IsNot Nothing Then pVRangeFrm.Text = String.Empty
            Return False
        End If


        ' Query variant 7 is built with the trimmed entered value as its only non-empty filter.
        Dim mStrQuery As String = mClsLdmaster.getLdFiiIcXlsFieldMaster(qrySelSelectionCriteria, 7,
                                                                        CStr(pBase.EditValue.ToString.Trim), "", "", 0, LdConnString)


        Dim mDTblReader As DataTable = CmDbOperations.CMDBQueryExecute(mStrQuery, LdConnString)

        ' The first matching row replaces the entered value with its PROD_NAME and fills the range
        ' box from VRFROM. No match clears both and shows the tooltip.
        If mDTblReader IsNot Nothing AndAlso mDTblReader.Rows.Count > 0 Then
            pBase.EditValue = mDTblReader.Rows(0).Item(clsCMDBConstants.PROD_NAME)
            If pVRangeFrm IsNot Nothing Then pVRangeFrm.Text = CStr(mDTblReader.Rows(0).Item(clsCMDBConstants.VRFROM))
        Else
            pBase.EditValue = String.Empty
            If pVRangeFrm IsNot Nothing Then pVRangeFrm.Text = String.Empty
            moCcmTooltip.ShowToolTip(pBase, UD_VALUE_SHOULD_BE_DD_PIPE, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' All headers come first, then all footers, each followed by mstrTime. For rows (H1,F1) and
    ''' (H2,F2) with separator S, the text is H1 S H2 S F1 S F2 S.
    ''' </summary>
    Private Function GetRowListValues() As String
        Dim dt As DataTable = TryCast(grVwHeaderFooter.DataSource, DataView).Table
        Dim strHeader As New StringBuilder
        Dim strFooter As New StringBuilder
        Dim strAllVal As String = String.Empty
        Try
            For Each r As Object In dt.Rows
                strHeader.Append(r(clsCMDBConstants.FILE_HEADER).ToString + mstrTime)
                strFooter.Append(r(clsCMDBConstants.FILE_FOOTER).ToString + mstrTime)
            Next
            strAllVal = strHeader.ToString + strFooter.ToString
        Catch ex As Exception
            HandleError(ex, Me)
        Finally
            strHeader = Nothing
            strFooter = Nothing
        End Try
        ' Cutting at the last separator drops the trailing one, so the example returns H1 S H2 S
        ' F1 S F2.
        Return strAllVal.Substring(0, strAllVal.LastIndexOf(mstrTime))
    End Function
#End Region


End Class
