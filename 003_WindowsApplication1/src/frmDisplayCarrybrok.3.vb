' Maintains one broker record made of a code, a description, a default flag, a minimum value and a
' grid of begin/end/percentage slabs. Loading sets the menu parent, creates the helper, runs
' formEdit to set up validation and grids, and then fills the display list from
' mDbLayerObj.getCarryBrok. Slab cells are validated when the user leaves the end or brokerage
' column. Enter on the end slab appends a new row that begins one past the previous row's end. On
' save, GetQuery sends parameter lines that include the rows serialized by getCheckList, and the
' returned string decides between success and a shown message.
Option Compare Text

Imports WindowsApplication1.clsUtility
Imports WindowsApplication1.clsLogin
Imports WindowsApplication1.clsResourceManager
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmDisplayCarrybrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Supplies every query string used here through getCheckList's sequence numbers, so it must be
    ''' set before FillDNFillDisplay or GetDisplayQuery run.
    ''' </summary>
    Private mDbLayerObj As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Created in formEdit and bound to grVwCarrybrokslab, so the slab handlers depend on formEdit
    ''' having run first.
    ''' </summary>
    Private objValidator As Validation


    ''' <summary>
    ''' Builds a filter of the key column, SearchText and the quoted key, so a key B01 becomes
    ''' mColPK + SearchText + "'B01'", and passes it to FindIndex together with the row id.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As FocusedRowChangedEventArgs)
        Dim row As DataRow = GrVWAllData.GetFocusedDataRow
        Dim mRowId As String = row(mColRowID).ToString
        Dim mPk As String = row(mColPK).ToString
        FindIndex(String.Format(mColPK + clsResourceManager.SearchText + "'{0}'", mPk), mRowId, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim dtOutput As String
        ' Query sequence 4 with empty firm and broker arguments lists all records, and the result
        ' is bound with mColPK as the key.
        dtOutput = mDbLayerObj.getCarryBrok(mbQueryFlag, 4, String.Empty, String.Empty, mFincurrent, mFincurprev)
        FillDNFillDisplay(dtOutput, {mColPK}, chkCboEditFirmNo, mFincurprev)

    End Sub

    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        ' Sequence 1 is requested with mColRowKey in the broker argument position.
        Dim dtMiscQuerySQL = mDbLayerObj.getCarryBrok(mbQueryFlag, 1, String.Empty, mColRowKey, mFincurrent, mFincurprev)
        Return dtMiscQuerySQL
    End Function


    Private Sub FrmIn_Load()
        Try
            mnuBarAutomate.mnuParentFrm = frmLDCreation.mnuBarMaintenance.mnucarryBrok

            ObjHelper = New LanbeDexCarrybrok_Helper(Me)

            ' formEdit must precede FillDNFillDisplay so the validator, the code-exists settings
            ' and the grid features exist before data arrives.
            formEdit()
            FillDNFillDisplay()

        Catch ex As Exception

            HandError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' When logged in, hides every Bar1 button and then re-shows only the two info items.
    ''' </summary>
    Private Sub SetSecurityPatch()

        If LoginSuccessful Then
            For Each lnkItem As DevExpress.XtraBars.BarItemLink In mnuBarAutomate.Bar1.ItemLinks
                CType(lnkItem.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next

            mnuBarAutomate.SetBarItemVisibility(mConInfo, True)
            mnuBarAutomate.SetBarItemVisibility(mConInfoTree, True)
        End If


    End Sub

    Private Sub formEdit()
        objValidator = New Validation(Me, grVwCarrybrokslab)

        SetUserControl()
        UserCodeExist()
        setSpecialChars()

        ' Gives the narration layout control the form's shared style.
        LayCtrlNarration.StyleController = StyleController

        SetRowIndicatorDisplay(grVwFirmDetails)
        SetGridFeatures_Base(grVwCarrybrokslab, False, -1, True)
        CheckAndAddColumnProperty(Of LanbeDexConScripBrok)(Me)

    End Sub






    Private Sub SetUserControl()
        TxtCode = ctxtBrokCode
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' The duplicate-code check uses mTable when the current and previous financial values match,
    ''' and oldTrnTable otherwise.
    ''' </summary>
    Private Sub UserCodeExist()
        moCodeExistStruct.CodeColumnName = mColCode

        If mFincurrent = mFinPrev Then
            moCodeExistStruct.TableName = mTable
        Else
            moCodeExistStruct.TableName = oldTrnTable
        End If
        moCodeExistStruct.NameShown = mConBroker

    End Sub


    Private Sub setSpecialChars()
        ' A space and parentheses are the extra characters accepted as valid input.
        mcSpecialChars = " () "
        mbTreatCharAsValid = True
    End Sub

    ''' <summary>
    ''' Locks both grids as read-only before the security pass adjusts the menu.
    ''' </summary>
    Private Sub SetGridsProperty()

        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwCarrybrokslab.OptionsBehavior.Editable = False
        SetSecurityPatch()
    End Sub

    Private Sub GridViewFirmList(Optional mChklistFirm As String = Nothing, Optional mChklistBroker As String = Nothing)
        Dim dtOutput As String
        ' In VB a Nothing string equals String.Empty, so calling with no arguments also takes this
        ' branch, which sends empty firm, broker and current values.
        If mChklistFirm = String.Empty Then

            dtOutput = mDbLayerObj.getCarryBrok(mbQueryFlag, 2, String.Empty, String.Empty, String.Empty, mFinCurPrev)
        Else

            dtOutput = mDbLayerObj.getCarryBrok(mbQueryFlag, 2, mChklistFirm, mChklistBroker, mFincurrent, mFincurPrev)
        End If
        ' Clearing the DataSource first forces a full rebind even if the new view matches the old
        ' one.
        grConCarrybrokslab.DataSource = Nothing
        grConCarrybrokslab.DataSource = GetTable(dtOutput, mFinCurPrev).AsDataView
    End Sub

    ''' <summary>
    ''' Every flag defaults to False, so a call with no arguments disables all five editors.
    ''' </summary>
    Private Sub SetEditMode(Optional ctxtBrokCodeVal As Boolean = False, Optional ctxtBrokDescVal As Boolean = False, Optional ctxtMakerVal As Boolean = False, Optional ctxtCheckerVal As Boolean = False, Optional ctxtStatusVal As Boolean = False)

        ctxtBrokCode.Enabled = ctxtBrokCodeVal
        ctxtBrokDesc.Enabled = ctxtBrokDescVal
        ctxtMaker.Enabled = ctxtMakerVal
        ctxtChecker.Enabled = ctxtCheckerVal
        ctxtStatus.Enabled = ctxtStatusVal
    End Sub

    Private Sub GrCarryBrok_FocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)

        ' Acts only on a real data row, for the mBucat or mFbucat category, right after a flagged
        ' PreviewKeyDown (the flag is consumed here), and only in add or edit mode.
        If grVwCarrybrokslab.FocusedRowHandle < 0 Then Exit Sub
        If (mCucat.Equals(mBucat) OrElse mCucat.Equals(mFbucat)) = False Then Exit Sub
        If IsPreviewKeyDown Then : IsPreviewKeyDown = False : Else : Exit Sub : End If
        If Not IsInAddOrEditMode Then Exit Sub
        If e.PrevFocusedColumn.Equals(ColEnd) Then
            If objValidator.ValidateDateInFocusedCellTakeLowerValueFromPrevRow(False, mObrokCslabEnd, True) = False _
                Then Exit Sub

            ' After a valid end value, the next row's begin slab is derived from it.
            objValidator.FillLowerSlab(mConslabBegin, mObrokCslabBegin, mObrokCslabEnd, False)

        ElseIf e.PrevFocusedColumn.Equals(ColBrok) Then
            objValidator.ValidateNumericWithDecimalInFocusedCell(False, True, mObrokPercentage, mConslabBrokPercent)
        End If
    End Sub

    Private Sub TxtEndSlab_PreviewKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode.Equals(Keys.Enter) Then
            Dim objValidationParameter As ValidateParameters

            ' Commits the cell being edited so validation reads the typed value rather than the
            ' stale one.
            grVwCarrybrokslab.PostEditor()

            If ValidateSlabValues() = False Then Exit Sub

            objValidationParameter = objValidator.GetLastColumnValueFromPreviousRow(grVwCarrybrokslab,
                                                                                    mObrokCslabEnd)

            ' Val tolerates blank or non-numeric text, so an empty previous end yields 0 and the
            ' new row begins at 1. A previous end of 500 gives a new row beginning at 501.
            Dim lastValue As Integer = CInt(Val(objValidationParameter.GrvRow(mObrokCslabEnd)).ToString.Trim)
            Dim value As Integer = lastValue + 1


            Dim dtValue As DataTable = TryCast(grVwCarrybrokslab.DataSource, DataView).Table

            Dim dr As DataRow
            ' The new row is added to the bound table as begin, 0, 0 and blank, and focus then
            ' moves to its end column.
            dr = dtValue.Rows.Add(New Object() {value, 0, 0, mConBlank})

            grVwCarrybrokslab.FocusedRowHandle = grVwCarrybrokslab.RowCount - 1
            grVwCarrybrokslab.FocusedColumn = ColEnd
        End If
    End Sub

    Private Sub ShowToolTip(ByVal strMsg As String)
        moCcmTooltip.ShowToolTip(ctxtBrokCode, strMsg, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        ctxtBrokCode.Text = String.Empty
        ctxtBrokDesc.Text = String.Empty
        ctxtBrokCode.Focus()
    End Sub

    Private Sub ctxtBrokDesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtBrokDesc.KeyPress
        Try
            Dim objValidation As New clsValidate.CustomValidationRule
            Dim blnValidate As Boolean = objValidation.Validate(Me, CObj(e.KeyChar), CStr(sender.Text.ToString), mValidateDescKey, False)
            If Not blnValidate Then e.KeyChar = Chr(0)
        Catch ex As Exception
            HandError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure: the end is at most 99999 and within
    ''' range, the next begin can be filled, and the percentage is valid.
    ''' </summary>
    Private Function ValidateSlabValues() As Boolean

        If objValidator.ValidateNumericMaxInFocusedCell(False, mObrokCslabEnd, 99999) = False Then _
                Return False
        If objValidator.ValidateValueRangeInFocusedCell(True, 99999, mObrokCslabEnd) = _
            False Then Return False
        If objValidator.FillLowerSlab(mConslabBegin, mObrokCslabBegin, mObrokCslabEnd, True) = False Then _
            Return False
        If objValidator.ValidatePercentInFocusedCell(True, mObrokPercentage, mConslabBrokPercent, True) = False Then Return False

        Return True
    End Function


    Private Function getCheckList() As String
        getCheckList = String.Empty
        grVwCarrybrokslab.PostEditor()
        ' Each row becomes begin:end:percent:minimum:flag followed by mCLSQuotesemicolon. For
        ' example, 0:500:1.5:10:Y is produced when mFincurrent equals mFinnextPrev or is empty.
        If mFincurrent = mFinnextPrev Or mFincurrent = String.Empty Then
            For lcount As Integer = 0 To grVwCarrybrokslab.RowCount - 1
                getCheckList += grVwCarrybrokslab.GetRowCellValue(lcount, mObrokCslabBegin).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokCslabEnd).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokPercentage).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mConSlabminBrok).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokSlabFlag).ToString.Trim + mCLSQuotesemicolon
            Next

        Else
            ' In every other period the row id is appended as a sixth field.
            For lcount As Integer = 0 To grVwCarrybrokslab.RowCount - 1
                getCheckList += grVwCarrybrokslab.GetRowCellValue(lcount, mObrokCslabBegin).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokCslabEnd).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokPercentage).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mConSlabminBrok).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokSlabFlag).ToString.Trim + mColon + grVwCarrybrokslab.GetRowCellValue(lcount, mObrokRowID).ToString.Trim + mCLSQuotesemicolon
            Next
        End If
    End Function


    Private Function GetQuery(ByRef returnmessage As String) As Boolean
        Dim arl As New ArrayList
        With arl
            .Add("begin")
            .Add(mSpExecute + Firms)
            .Add(mSpCompcodeStart + mFinCode)
            .Add(mSpbucat + mCucat)
            .Add(mSpBroker + ctxtBrokCode.Text.ToString.Trim)
            .Add(mSpBrokerdesc + ctxtBrokDesc.Text.ToString.Trim)
            ' Also stores the checkbox state in IsDefault as a side effect.
            IsDefault = chkIsBrokDefault.Checked
            .Add(mSpisdefault & IsDefault)
            .Add(mSpMinBrok & Val(dtxtMinBrok.Text))
            .Add(mSpCglmtStart + getCheckList())


            .Add(mSpLoginname + mLoginname)
            .Add(mSpMackingDate + mSysDate)
        End With
        ' The returned string is classified in three ways: it starts with mValid, it contains
        ' mErrTag, or it is anything else.
        Dim dt As Object = mSqlFinal(mColRetstring, arl, mSysDate, mLoginname, mSessionInfo(0), 1)

        If dt.Substring(0, 2) = mValid Then
            ' On success, the text after the first mColon becomes returnmessage.
            Dim returnCheckerMAkerName() As String = Split(CStr(dt), mColon)
            returnmessage = returnCheckerMAkerName(1).Trim
        ElseIf dt.Contains(mErrTag) Then
            Dim returnCheckerMAkerName() As String = dt.split(".")
            ' Takes the text before the first period and keeps it from six characters past the
            ' first "|", which skips the bar and the five characters after it.
            returnmessage = returnCheckerMAkerName(0).Substring(returnCheckerMAkerName(0).IndexOf("|") + 6)
            ShowMessage(returnmessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False

        Else
            ' An unrecognized reply is shown as-is and treated as a failure.
            returnmessage = CStr(dt)
            ShowMessage(returnmessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False

        End If

        Return True

    End Function

End Class
