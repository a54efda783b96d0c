' Partial form class that shows rows from one stored procedure, General.spDisplayJobBrok2, passed
' to SpQueries.getDisplayJobBrok with sequence 1 for the display query, 2 for the slab grid and 3
' for the firm-number checked combo. InitLocalVar drives setup: it builds objPartFrmJobBrok, then
' FormatScreen creates objCommonFrmFunc and configures the grids, then the combo is filled. Later
' overrides and key handling rely on objCommonFrmFunc, so they assume setup has run. Pressing
' Enter in the slab grid validates the current row and appends a new row whose start continues
' from the previous value.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class frmDisplayJobBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    Private objPartFrmJobBrok As PartFrmJobBrok
    Private moIsDefault As Object

    Private Property IsPreviewKeyDown As Boolean

    Public Property IsDefault As Object
        Get
            Return moIsDefault
        End Get
        Set(ByVal value As Object)
            If value.Equals(True) Then
                moIsDefault = ""
            ElseIf value.Equals("") Then
                moIsDefault = True
            ElseIf value.Equals(False) Then
                moIsDefault = ""
            ElseIf value.Equals("") Then
                moIsDefault = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' After the base handling, focus returns to the code text box through objCommonFrmFunc.
    ''' </summary>
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        objCommonFrmFunc.TxtFocus()
    End Sub

    ''' <summary>
    ''' The focus move happens only when the base clear set mbClearYes; e must really be a
    ''' CcmKeyEventArgs, or DirectCast throws InvalidCastException.
    ''' </summary>
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        If DirectCast(CObj(e), CcmKeyEventArgs).mbClearYes Then
            objCommonFrmFunc.TxtFocus()
        End If

    End Sub

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim drFocusedRow As DataRow
        Dim lsJobBrokResNo As String
        Dim lsFindColumn As String

        ' GetFocusedDataRow returns Nothing when no data row has focus (an empty grid or a
        ' group row); then there is nothing to find.
        drFocusedRow = Me.grVWAllData.GetFocusedDataRow
        If drFocusedRow Is Nothing Then Exit Sub
        lsJobBrokResNo = drFocusedRow("").ToString
        lsFindColumn = drFocusedRow("").ToString
        ' The filter text is built from the focused row's value, so a value of 12 gives
        ' "[JobBrokSno]= 12".
        Me.FindIndex(String.Format("[JobBrokSno]= {0}", lsJobBrokResNo), lsFindColumn, True, True)

    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lsSql As String = ""
        Dim lsSqlFirmCode As String = ""
        Dim lsFirmCode As String = ""
        Dim lsStatusList As String = ""

        ' Sequence 3 returns the firm list; the result feeds chkCboEditFirmNo, keyed by pKFields.
        lsSqlFirmCode = SpQueries.getDisplayJobBrok(General.spDisplayJobBrok2, 3, "", "", Domain, BhavcopyDb)
        Dim pKFields() As String = {""}
        FillDNFillDisplay(lsSqlFirmCode, pKFields, chkCboEditFirmNo, BhavcopyDb)
    End Sub

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lsSql As String

        ' The query always uses sequence 1, whatever lnQuerySeq holds.
        lsSql = SpQueries.getDisplayJobBrok(General.spDisplayJobBrok2, 1, "", "", Domain, BhavcopyDb)

        Return lsSql
    End Function

    Private Sub InitLocalVar()

        ' objPartFrmJobBrok must exist before FormatScreen, because SetPrimaryControls reads
        ' column and table names from it. Any failure is passed to General.ComErr rather than
        ' thrown.
        Try
            mnuBarAutomate.mnuParentFrm = frmAutomate.MnuBarUser.mnuJobBrok
            objPartFrmJobBrok = New PartFrmJobBrok(Me)
            Call FormatScreen()
            Call FillDNFillDisplay()
        Catch ex As Exception
            General.ComErr(ex, Me)
        End Try
    End Sub

    Private Sub SetMenuReadOnly()
        If IsAccEnrolled Then
            Dim ctrlObject As DevExpress.XtraBars.BarItemLink
            ' Every bar button is hidden first, so only the two items re-shown below stay visible
            ' when IsAccEnrolled is set.
            For Each ctrlObject In mnuBarAutomate.Bar1.ItemLinks
                CType(ctrlObject.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next
            mnuBarAutomate.SetBarItemVisibility("", True)
            mnuBarAutomate.SetBarItemVisibility("", True)
        End If
    End Sub

    Private Sub FormatScreen()
        ' objCommonFrmFunc is created here, and CommonAfterOperation, ClearForm and insertrow all
        ' use it.
        objCommonFrmFunc = New CommonFrmFunc(Me, grVwJobbbrokslab)
        SetUpperMost()
        SetPrimaryControls()
        SetInitialCharForTextBoxes()
        LayCtrlNarration.StyleController = StyleController
        General.setCurrentDoKey(grVwFirmDetails)
        SetGridFeatures_Base(grVwJobbbrokslab, False, 8, False)
        FillFirmDetails(Nothing, Nothing)
        ' The saved layout is restored last, after SetGridFeatures_Base has configured the grid.
        GridLayoutHelper.RestoreLayout(Of LanbeDexJobBrok)(Me)

    End Sub

    Private Sub SetUpperMost()
        TxtCode = ctxtBrokCode
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub SetPrimaryControls()
        moCodeExistStruct.CodeColumnName = CStr(objPartFrmJobBrok.GetColumnName("", ""))
        moCodeExistStruct.TableName = CStr(objPartFrmJobBrok.GetColumnName("", ""))
        moCodeExistStruct.NameShown = ""
    End Sub

    Private Sub SetInitialCharForTextBoxes()
        mcSpecialChars = ""
        mbTreatCharAsValid = True
    End Sub

    Private Sub SetFormInitial()
        mnuBarAutomate.moFormLayCtrl = LayCtrlNarration
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwJobbbrokslab.OptionsBehavior.Editable = False
        SetMenuReadOnly()

    End Sub

    Private Sub FillJobBrokSlab(Optional ByVal fcCode As String = Nothing, Optional ByVal fncode As String = Nothing)
        Dim lsSql As String

        ' With no code given, the query runs with empty filters and without Domain; otherwise it
        ' is filtered by code, name and Domain.
        If fcCode Is Nothing Then
            lsSql = SpQueries.getDisplayJobBrok(General.spDisplayJobBrok2, 2, "", "", "", BhavcopyDb)
        Else
            lsSql = SpQueries.getDisplayJobBrok(General.spDisplayJobBrok2, 2, fcCode, fncode, Domain, BhavcopyDb)
        End If
        ' The grid is unbound first, so it then binds to the newly loaded table instead of keeping
        ' the old one.
        grConJobbbrokslab.DataSource = Nothing

        grConJobbbrokslab.DataSource = General.FillRecordSet(lsSql, BhavcopyDb)

    End Sub

    Private Sub insertrow(ByVal e As KeyEventArgs)
        If e.KeyCode.Equals(Keys.Enter) Then
            Dim lbIsEditing As Boolean
            Dim lbIsDataChanged As Boolean
            Dim lValParam As ValidateParameters

            Dim lnVal As Decimal
            Dim lnPlusEnd As Double
            Dim lnNewStart As Double
            Dim dtbl As DataTable

            lbIsEditing = grVwJobbbrokslab.PostEditor()
            ' If the current row fails validation, nothing is added and focus stays where it is.
            If Not objCommonFrmFunc.ValidateCurrentRow(True, "", "", "", "", 9999999.9999) Then Exit Sub

            lValParam = objCommonFrmFunc.FindPrevCol(grVwJobbbrokslab, "")
            lnVal = Val(lValParam.GrvRow("")).ToString.Trim
            ' The new row starts just past the previous row's value, so a previous value of 100
            ' gives 100.0001.
            lnPlusEnd = Convert.ToDouble(lnVal) + 0.0001
            dtbl = TryCast(grVwJobbbrokslab.DataSource, DataView).Table

            Dim lnNewRow As DataRow

            ' The ten values are placed in column order, so the first column gets the computed
            ' start and the others start at zero or empty.
            lnNewRow = dtbl.Rows.Add(lnPlusEnd, 0, 0, "", 0, "", 0, "", 0, "")

            ' Focus moves to the appended last row, in colEnd, ready for its end value.
            grVwJobbbrokslab.FocusedRowHandle = grVwJobbbrokslab.RowCount - 1
            grVwJobbbrokslab.FocusedColumn = colEnd
        End If
    End Sub

    ''' <summary>
    ''' Each flag enables exactly one text box, and the flags default to False, so any flag left out
    ''' disables its box.
    ''' </summary>
    Private Sub FormLevelRight(Optional ByVal ScreenMaker As Boolean = False, Optional ByVal ScreenChecker As Boolean = False, Optional ByVal ScreenStatus As Boolean = False, Optional ByVal ScreenCancel As Boolean = False)
        ctxtBrokCode.Enabled = ScreenMaker
        ctxtMaker.Enabled = ScreenChecker
        ctxtChecker.Enabled = ScreenStatus
        ctxtStatus.Enabled = ScreenCancel
    End Sub

End Class
'end of class
