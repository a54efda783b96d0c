' Case-insensitive string comparison applies to every "=" test of strings in this part of
' frmDisplayTerminalBrok, such as the UI mode checks and the DataOkStringValue prefix check. The
' class lists terminal brokerage records in grVWAllData and edits one record's terminal rows in
' grVwTerminalbrok. Queries come from PickFromCcmFacade.getDisplayTerminalBrok, and the number
' passed selects the query: 3 for the display list, 1 for the search query and 2 for the detail
' grid. InitializeForm must run first, because it creates objLdAppHelper, which the grid handlers
' and clearing overrides all use. On save, IsBrokDeclarationOk packs the header fields and the
' rows serialised by getTermBrok into one list, sends it to LdError and turns the reply into a
' message and a pass or fail.
Option Compare Text

Imports clsLibSpCm.clsPickFromDb
Imports LdLibrary
Imports LdBusinessLayer.ModLevels

Partial Public Class frmDisplayTerminalBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Private WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem


    ''' <summary>
    ''' Backing field for IsDefault; it holds the mapped value, never the value that was assigned.
    ''' </summary>
    Private m_IsDefault As Object
    Public Property IsDefault As Object
        Get
            Return m_IsDefault
        End Get
        Set(ByVal value As Object)
            ' The setter swaps values: True stores "", "" stores True, False stores
            ' UIModeInsertText, and UIModeInsertText stores False. Any other value leaves the
            ' field unchanged, and assigning Nothing throws because Equals is called on it.
            If value.Equals(True) Then
                m_IsDefault = ""
            ElseIf value.Equals("") Then
                m_IsDefault = True
            ElseIf value.Equals(False) Then
                m_IsDefault = UIModeInsertText
            ElseIf value.Equals(UIModeInsertText) Then
                m_IsDefault = False
            End If
        End Set
    End Property

#Region "IOperation Implementation"
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' The base handling runs first, then the copy grid held by objLdAppHelper is cleared.
        MyBase.CommonAfterOperation(grVwFirmDetails)
        objLdAppHelper.ClearGridForCopy()
    End Sub

#End Region
    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, _
            ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' The CType throws if e is not a CcmKeyEventArgs; the copy grid is cleared only when the
        ' user confirmed the clear.
        If CType(e, CcmKeyEventArgs).mbClearYes Then
            objLdAppHelper.ClearGridForCopy()
        End If
    End Sub

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' For example, a focused row with BrokCode "B1" and TermFirm "10" gives the filter
        ' "TermFirm = '10'", which is passed to FindIndex with code "B1".
        Dim row As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcBrokCode As String = row("BrokCode").ToString
        Dim lcFirmNo As String = row("TermFirm").ToString
        FindIndex(String.Format("TermFirm = '{0}'", lcFirmNo), lcBrokCode, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        Dim CmdText As String
        ' The display list uses query 3 with empty filters and the current UI mode, and it also
        ' fills chkCboEditFirmNo from the TermFirm column.
        CmdText = PickFromCcmFacade.getDisplayTerminalBrok(m_LBServers, 3, "", "", CurrentUIMode, ResDBType)
        Dim arrGridColumns() As String = {"TermFirm"}
        FillDNFillDisplay(CmdText, arrGridColumns, chkCboEditFirmNo, ResDBType)
    End Sub

    Public Overrides Function GetOrderBy() As String
        'Do not Replace GetOrderBy
    End Function
    'To Perform Search on Display Commands without Sequence No.
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' lnQuerySeq is not used; the search always uses query 1 with empty filters and an empty
        ' mode.
        Dim CmdText As String
        CmdText = PickFromCcmFacade.getDisplayTerminalBrok(m_LBServers, 1, "", "", "", ResDBType)
        Return CmdText
    End Function
    Private Sub InitializeForm()
        Try
            ' The menu parent is set before the components are built, and m_CllhFormEvent is
            ' created only after objLdAppHelper exists. Any failure is shown through ShowErrMsgBox
            ' rather than raised to the caller.
            mnuBarAutomate.mnuParentFrm = mnuMenu.mnuTerminalBrok
            InitializeComponenets()
            m_CllhFormEvent = New LanbeDexTeminalBrok_Helper(Me)
            FillDNFillDisplay()
        Catch ex As Exception
            ShowErrMsgBox(ex, Me)
        End Try
    End Sub

    Private Sub ModifyFormForSecurities()
        If IsViewOnlyForm Then
            ' Every link on Bar1 is hidden first, then only Exit and Help are shown again; a link
            ' whose item is not a BarButtonItem makes the cast throw.
            For Each j As DevExpress.XtraBars.BarItemLink In mnuBarAutomate.Bar1.ItemLinks
                CType(j.Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Next
            mnuBarAutomate.SetBarItemVisibility(BarItemConstants.ExitMenu, True)
            mnuBarAutomate.SetBarItemVisibility(BarItemConstants.HelpMenu, True)
        End If
    End Sub
    Private Sub InitializeComponenets()
        ' objLdAppHelper is bound to grVwTerminalbrok and must exist before the grid setup and the
        ' firm detail fill that follow.
        objLdAppHelper = New LdApplicationHelpers(Me, grVwTerminalbrok)
        InitializeProperties()
        LayCtrlNarration.StyleController = StyleController
        SetGridFeatures(grVwFirmDetails)
        SetGridFeatures_Base(grVwTerminalbrok, False, 3, False)
        FillFirmDetails(Nothing, Nothing)
        SetCurrentLanbeDexConScripHelper(Of LanbeDexConScripBrok)(Me)
    End Sub

    Private Sub InitializeProperties()
        ' These assignments point the base form's generic code, name and check-edit members at
        ' this form's own controls.
        TxtCode = ctxtBrokCode
        TxtName = ctxtTerminal
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub SetPropertiesForEditing()
        ' Both grids become read-only before the security check hides the menu items.
        grVwFirmDetails.OptionsBehavior.Editable = False
        grVwTerminalbrok.OptionsBehavior.Editable = False
        ModifyFormForSecurities()
    End Sub
    ''This routine is created to facilitate the interaction of the grid values with the Helper class values
    Private Sub FillDNFillGrid(Optional ByVal accCodeName As String = Nothing, Optional ByVal accCodeValue As String = Nothing)
        Dim CmdText As String
        ' Without a name, query 2 runs with empty filters and an empty mode; otherwise the name,
        ' value and current mode narrow it. The data source is set to Nothing first so the grid
        ' rebinds to the new table.
        If accCodeName Is Nothing Then
            CmdText = PickFromCcmFacade.getDisplayTerminalBrok(m_LBServers, 2, "", "", "", ResDBType)
        Else
            CmdText = PickFromCcmFacade.getDisplayTerminalBrok(m_LBServers, 2, accCodeName, accCodeValue, CurrentUIMode, ResDBType)
        End If
        grConTerminalbrok.DataSource = Nothing
        grConTerminalbrok.DataSource = GetDisplayGridDT(CmdText, ResDBType)
    End Sub

    Private Sub SetPropertiesForButtons( _
            Optional ByVal Save As Boolean = False, _
            Optional ByVal Print As Boolean = False, _
            Optional ByVal Maker As Boolean = False, _
            Optional ByVal Checker As Boolean = False, _
            Optional ByVal Status As Boolean = False)
        ctxtBrokCode.Enabled = Save
        ctxtTerminal.Enabled = Save
        ctxtMaker.Enabled = Maker
        ctxtChecker.Enabled = Checker
        ctxtStatus.Enabled = Status
    End Sub

    Private Sub grVwFirmDetails_FocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        ' A negative handle means no data row is focused, so there is nothing to check.
        If (grVwTerminalbrok.FocusedRowHandle < 0) Then
            Exit Sub
        End If
        If (mCucat.Equals(UIModeEditText) OrElse mCucat.Equals(UIModeInsertText)) Then

            ' The flag is reset once it is consumed, so a single key press triggers at most one
            ' cell check.
            If Not IsPreviewKeyDown Then
                Exit Sub
            End If
            IsPreviewKeyDown = False
            If IsInAddOrEditMode() Then
                ' Leaving ColEnd validates BrokFirm and, if that passes, appends a row when the
                ' current row is the last one. Leaving ColBrok runs the entry check for BrokRise
                ' instead.
                If (e.PrevFocusedColumn.Equals(ColEnd)) Then
                    If Not objLdAppHelper.ExitCellCheck(False, "BrokFirm", True) Then Exit Sub
                    objLdAppHelper.AddNewRowIfLastRow(UcNonEditColumns, "TermCode", "BrokFirm", False)
                ElseIf (e.PrevFocusedColumn.Equals(ColBrok)) Then
                    objLdAppHelper.EnterCellCheck(False, True, "BrokRise", UcNonEditColumns)
                End If
            End If
        End If
    End Sub
    Private Sub grVwTerminalbrok_PreviewKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode.Equals(Keys.Enter) Then
            ' On Enter the pending edit is posted, and the grid is validated with 999999999.9999
            ' as the limit. A new row is then added whose first column is the current BrokFirm
            ' plus 0.0001 (100 gives 100.0001), with 0, 0 and "" for the next columns in table
            ' column order. Focus moves to ColEnd of the last row.
            Dim lbPosted As Boolean = grVwTerminalbrok.PostEditor
            If Not objLdAppHelper.ValidateGridRecords(True, "", "", "TermCode", "BrokFirm", 999999999.9999) Then Exit Sub
            Dim objVRec As ValidateParameters = objLdAppHelper.GetCurrentRowValues(grVwTerminalbrok, UcNonEditColumns)
            Dim lcTermCode As Decimal = Val(objVRec.GrvRow("BrokFirm")).ToString.Trim
            Dim lcTermCode1 As Double = Convert.ToDouble(lcTermCode) + 0.0001
            Dim dt As DataTable = TryCast(grVwTerminalbrok.DataSource, DataView).Table
            Dim dr As DataRow = dt.Rows.Add(lcTermCode1, 0, 0, "")
            grVwTerminalbrok.FocusedRowHandle = grVwTerminalbrok.RowCount - 1
            grVwTerminalbrok.FocusedColumn = ColEnd
        End If
    End Sub
    Private Function getTermBrok() As String
        Dim lcTempretor As String = String.Empty
        ' PostEditor commits any open cell edit so the values read below are current.
        Dim lbValidated As Boolean = grVwTerminalbrok.PostEditor
        ' In insert or empty mode each row gives TermCode, BrokFirm, BrokRise, BrokFall and SlNo;
        ' other modes add cdTermBrok as a sixth field. Fields are joined by gcCharPipe, every row
        ' including the last ends with gcCharTilde, and an empty grid yields an empty string.
        If (CurrentUIMode = UIModeInsertText) Or (CurrentUIMode = "") Then
            For i As Integer = 0 To grVwTerminalbrok.RowCount - 1
                lcTempretor = lcTempretor + grVwTerminalbrok.GetRowCellValue(i, "TermCode").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "BrokFirm").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "BrokRise").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "BrokFall").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "SlNo").ToString.Trim & gcCharTilde
            Next
        Else
            For i As Integer = 0 To grVwTerminalbrok.RowCount - 1
                lcTempretor = lcTempretor + grVwTerminalbrok.GetRowCellValue(i, "TermCode").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "BrokFirm").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "BrokRise").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "BrokFall").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "SlNo").ToString.Trim & gcCharPipe & grVwTerminalbrok.GetRowCellValue(i, "cdTermBrok").ToString.Trim & gcCharTilde
            Next
        End If
        Return lcTempretor
    End Function
    Private Function IsBrokDeclarationOk(ByRef outErrorMesg As String) As Boolean
        ' Each entry is a name=value text; the whole list goes to LdError together with the
        ' DisplayDesktopTerminalBrok identifier, the database name and the servers.
        Dim arrInputs As New ArrayList
        With arrInputs
            .Add(DisplayDesktopTerminalBrok)
            .Add("" + Firms)
            .Add("Mode=" + FlashInsertHelper)
            .Add("Cucat=" + mCucat)
            .Add("BrokCode=" + ctxtBrokCode.Text.ToString.Trim)
            .Add("Terminal=" + ctxtTerminal.Text.ToString.Trim)
            ' The assignment goes through the IsDefault setter, so a checked box appends "" and an
            ' unchecked one appends UIModeInsertText.
            IsDefault = chkIsBrokDefault.Checked
            .Add("Isdefault" & IsDefault)
            .Add("MinBroke=" + dtxtMinBrok.Text)
            .Add("TermDetail=" + getTermBrok())
            .Add("LdCmAcc_Narration=" + CurrentUIMode)
            .Add("ResDB=" + ResDBName)
            .Add("MinApplicable=" + CmbMinApplicable.EditValue.ToString.Trim)
            .Add("FARContractBrok=" + ntxtFARContractBrok.Text.ToString.Trim)
        End With
        Dim rData As Object = LdError(DisplayDesktopTerminalBrok, arrInputs, ResDBName, m_DBServers, LBServers(0), 1)
        ' A reply starting with DataOkStringValue passes, and its second gcCharPipe field becomes
        ' the message. In a reply containing "ORA-", the message starts 11 characters after that
        ' marker: "ORA-20001: Bad" leaves "Bad". That message, or any other reply text in full, is
        ' shown in a box and the method returns False.
        If rData.Substring(0, 2) = DataOkStringValue Then
            Dim lcResult As String() = Split(rData, gcCharPipe)
            outErrorMesg = lcResult(1).Trim
        ElseIf rData.Contains("ORA-") Then
            Dim lcResult As String() = rData.Split("")
            outErrorMesg = lcResult(0).Substring(lcResult(0).IndexOf("ORA-") + 11)
            Dim lbErr As DialogResult = CustomMesgBox(outErrorMesg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        Else
            outErrorMesg = rData
            Dim lbErr As DialogResult = CustomMesgBox(outErrorMesg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function

End Class
