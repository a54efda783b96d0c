' Maintains book-type setup records for selected firms: each record links an exchange and a book
' type to Demat and CDSL book types, and the form is driven by the shared menu bar through
' IZensatroOperation. Construction binds the exchange lookup, the book-type lookup and the
' navigation list from SQL built by lodtLdmasterdtls.getLDBooktype, using mode numbers 2, 3 and 5;
' DisplayRecord and GetDisplayQuery use mode 1. The grid-focus, row-click, browse and find
' handlers all call FindIndex with a two-part key formatted by CALL_COMMON_TWO_COND_FORMAT_TXT
' plus a firm number. Save and delete both go through AddLDBooktypeMaster, which also reads the
' Firm, DematBookType and CdslBookType columns of the chosen book-type lookup row. Arrow keys, the
' mouse wheel and the popup on the lookups first check that a firm is picked in chkCboEditFirmNo.
Option Compare Text

Imports CCMService.Common

Public Class FrmLdBookTypeSetup
    Implements IZensatroOperation

#Region "Local objects"

    ''' <summary>
    ''' Builds every SQL string this form runs; the second argument of getLDBooktype selects which
    ''' query is built.
    ''' </summary>
    Private lodtLdmasterdtls As New TORVEDOR.clsLdmasterdetails
    Private lnExchange As String = String.Empty
    Private lnBooktype As String = String.Empty
    Private lnfirmname As String = String.Empty
    ''' <summary>
    ''' Set only by CBEditFirmNo, and only from row 0 of moDataTable at load.
    ''' </summary>
    Private lncurrentBooktype As String
    Private lnCurrentexchange As String
#End Region

#Region "Constructor"

    Public Sub New()
        InitializeComponent()
        InitialiseForm()
    End Sub

#End Region

#Region "Property"


    Private Property mcfirm() As String
    ''' <summary>
    ''' The getter ignores lnExchange and reads the "Firm" column of the leBookType data-source row
    ''' whose key equals leBookType.EditValue, so it assumes a book type is selected and present in
    ''' that lookup's rows.
    ''' </summary>
    Private Property lnexchange1() As String
        Get
            Dim ldrVwSel = CType(leBookType.Properties.GetDataSourceRowByKeyValue(leBookType.EditValue), DataRowView)
            Return ldrVwSel("Firm")
        End Get
        Set(ByVal Value As String)
            lnExchange = Value
        End Set
    End Property
    ''' <summary>
    ''' Same lookup as lnexchange1, returning the "DematBookType" column; the setter writes
    ''' lnBooktype, which the getter never reads.
    ''' </summary>
    Private Property lnBooktype1() As String
        Get
            Dim ldrVwSel = CType(leBookType.Properties.GetDataSourceRowByKeyValue(leBookType.EditValue), DataRowView)
            Return ldrVwSel("DematBookType")
        End Get
        Set(ByVal Value As String)
            lnBooktype = Value
        End Set
    End Property
    ''' <summary>
    ''' Same lookup again, returning the "CdslBookType" column; the setter stores into lnfirmname.
    ''' </summary>
    Private Property lncdslbooktype() As String
        Get
            Dim ldrVwSel = CType(leBookType.Properties.GetDataSourceRowByKeyValue(leBookType.EditValue), DataRowView)
            Return ldrVwSel("CdslBookType")
        End Get
        Set(ByVal Value As String)
            lnfirmname = Value
        End Set
    End Property

#End Region

#Region "DisplayRecord funcction"

    ''' <summary>
    ''' Shows the record at navigation index Lnstr; when pFirmNo is given, it picks that firm's row
    ''' among the rows returned for the same exchange and book type. With an empty moDataTable
    ''' nothing happens.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = ZERO_VAL, Optional pFirmNo As String = Nothing)

        If moDataTable.Rows.Count = 0 Then

        Else
            ' The plain display query is replaced straight away by a mode-1 query filtered on the
            ' exchange and book type of row Lnstr, so Lnstr must be a valid row index.
            Dim lcSql As String = GetDisplayQuery()
            If moDataTable.Rows.Count > 0 Then
                Dim lcexchange = moDataTable.Rows(Lnstr).Item("Name")
                Dim lnBooktype = moDataTable.Rows(Lnstr).Item(lcFieldBookType)
                lcSql = lodtLdmasterdtls.getLDBooktype(gobjFirm, 1, lcexchange, lnBooktype, pFirmNo, DsnSecurity)

            End If
            Dim ldtFilldata = GetSQLDataTable(lcSql, DsnSecurity)
            ' No matching rows leaves the current screen untouched, because the controls are
            ' cleared only after this check.
            If ldtFilldata.Rows.Count = ZERO_VAL Then Exit Sub
            Try

                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                ClearCheckedListBox(chkCboEditFirmNo)

                Dim lnRowPosition As Integer = ZERO_VAL
                If Not pFirmNo Is Nothing Then

                    ' Finds rows whose FirmNo equals pFirmNo. With no match, lnRowPosition stays 0
                    ' and the first firm's row is shown.
                    Dim llsFirmNo = (From bb In ldtFilldata.Rows Where bb.Item("FirmNo") = pFirmNo Select bb).ToList()
                    If llsFirmNo.Count > ZERO_VAL Then lnRowPosition = ldtFilldata.Rows.IndexOf(llsFirmNo(ZERO_VAL))

                End If
                leexchange.EditValue = ConvertEmptyToNothing(Of String)(ldtFilldata.Rows(lnRowPosition).Item("Name"))
                leBookType.EditValue = ConvertEmptyToNothing(Of String)(ldtFilldata.Rows(lnRowPosition).Item("DataValueField"))
                ctxtDematBookType.Text = ConvertEmptyToNothing(Of String)(ldtFilldata.Rows(lnRowPosition).Item(lcFieldDematBook))
                ctxtCDSLBookType.Text = ConvertEmptyToNothing(Of String)(ldtFilldata.Rows(lnRowPosition).Item(lcFieldCdslBook))
                ' Loads the firm grid for the chosen row before SetSelect marks the firms present
                ' in ldtFilldata, so the marks land on freshly filled rows.
                FillAndSetFirmDetails(ldtFilldata.Rows(lnRowPosition).Item("FirmNo").ToString.Trim)
                SetSelect(ldtFilldata, grVwFirmDetails)
                If Not pFirmNo Is Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
                FocusProperRow_GrvAlldata("Name", leexchange.EditValue, pFirmNo, "DataValueField", leBookType.EditValue)
                ' Moves the navigator last, after all controls are filled, so the position matches
                ' what is on screen.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch exp As Exception
                HandleException(exp, Me)
            Finally
                ldtFilldata.Dispose() : ldtFilldata = Nothing
            End Try
        End If
    End Sub

#End Region

#Region "Load Event"

    Private Sub FrmLdBookTypeSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CBEditFirmNo()
        Finally
        End Try
    End Sub

#End Region

#Region "New Methods"

    ''' <summary>
    ''' Called from the constructor after InitializeComponent, because every step here touches
    ''' designer-created controls.
    ''' </summary>
    Private Sub InitialiseForm()
        mnuBarAutomate.mnuParentFrm = My.Forms.FrmLdMain.mnubooktypesetup
        SetFormControls()
        FillDNFillDisplay()
    End Sub

    Private Sub SetFormControls()
        SetRepositoryItems()
        LayCtrlSubGroup.StyleController = StyleController
        SetGridViewProperties(grVwFirmDetails)
        ' Starts the firm grid with no filter. frmAdd later clears its source for a fresh entry.
        FillFirmDetails(Nothing, Nothing)
        FilExcahsnge()
        FilBook()
        ' Applies stored settings through the LDExchangeCreation type parameter rather than this
        ' form's own type.
        ApplyFormSettings(Of LDExchangeCreation)(Me)
    End Sub

    Private Sub SetRepositoryItems()
        RepChkEdit = RepChkSelect
    End Sub

    Private Sub CBEditFirmNo()
        ' Hands the layout group to the menu bar and makes the firm grid read-only; frmEdit is the
        ' only place here that makes it editable again.
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
        ' This reads row 0 of moDataTable only when at least one setup row exists when the form
        ' loads.
        If moDataTable.Rows.Count > ZERO_VAL Then
            lnCurrentexchange = moDataTable.Rows(ZERO_VAL).Item("Name")
            lncurrentBooktype = moDataTable.Rows(ZERO_VAL).Item(lcFieldBookType)
        End If
    End Sub

    '------------------to fill the exchange------------

    Private Sub FilExcahsnge(Optional ByVal Firmno As String = Nothing)
        Dim lcsqlexchange As String = String.Empty
        lcsqlexchange = lodtLdmasterdtls.getLDBooktype(gobjFirm, 2, Firmno, "", "", DsnSecurity)
        leexchange.Properties.DataSource = Nothing
        leexchange.Properties.DataSource = GetSQLDataTable(lcsqlexchange, DsnSecurity)
    End Sub
    ''' <summary>
    ''' Loads every book type with a mode-3 query. The rows of this lookup are what lnexchange1,
    ''' lnBooktype1 and lncdslbooktype read.
    ''' </summary>
    Private Sub FilBook()
        Dim lcsqlexchange As String = String.Empty
        lcsqlexchange = lodtLdmasterdtls.getLDBooktype(gobjFirm, 3, "", "", "", DsnSecurity)
        leBookType.Properties.DataSource = Nothing
        leBookType.Properties.DataSource = GetSQLDataTable(lcsqlexchange, DsnSecurity)
    End Sub

    ''' <summary>
    ''' Each parameter is a field-name prefix concatenated with its value. The list starts with
    ''' SpaceString, and the time keeps only its first four characters, so Timeofadd must be at
    ''' least four characters long. Results starting with "2" count as success, and the text after
    ''' the first two characters goes to Error_Msg; for example "2|Saved" yields "Saved". Any other
    ''' result is shown as-is and the function returns CALL_FAILED.
    ''' </summary>
    Private Function AddLDBooktypeMaster(ByRef Error_Msg As String) As Boolean
        Dim larAltParamArray As New ArrayList
        Dim liResult As Object

        With larAltParamArray

            .Add(SpaceString)
            .Add(lcFieldUserCode & mCucat)
            .Add(lcFieldFirmNo & Firms)
            .Add(lcFieldExchange & leexchange.EditValue)
            ' The demat book-type field takes the lookup row's Firm column, and the name fields
            ' take its DematBookType and CdslBookType columns.
            .Add(lcFieldDemateBookType & lnexchange1)
            .Add(lcFieldBookType & leBookType.EditValue)
            .Add(lcFieldDematBookTypeName & lnBooktype1)
            .Add(lcFieldDematBook & ctxtDematBookType.Text.Trim)
            .Add(lcFieldCdslBook & ctxtCDSLBookType.Text.Trim)
            .Add(lcFieldCdslBookTypeName & lncdslbooktype)
            .Add(lcFieldActive & Active)
            .Add(lcFieldDateofAdd & DateOfAdd)
            .Add(lcFieldTimeOfAdd & Timeofadd.Substring(0, 4))
        End With

        liResult = gimplsqlFreefrm.ExecuteSQL_With_AlertParm(lcTableLDBookType,
                                                                   larAltParamArray, InsertQuery,
                                                                   DsnName, gaConnections(0), 1)

        If liResult.ToString.StartsWith("2") Then
            Error_Msg = liResult.ToString.Substring(2, liResult.ToString.Length - 2)
        Else
            Error_Msg = liResult
            ShowMessageBox(Error_Msg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return CALL_FAILED
        End If

        Return CALL_SUCCESS
    End Function

    'function to check empty or not
#End Region

#Region "Button Save, Refresh, Exit, BookType Popup"

    ''' <summary>
    ''' Checks the fields in screen order and stops at the first empty one, which gets a warning
    ''' tooltip. It returns CALL_SUCCESS only when all five fields are filled, despite its name.
    ''' </summary>
    Private Function FrmInputDetailsIsEmpty() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, DNMsgFirmNo, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return CALL_FAILED
        ElseIf leexchange.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leexchange, "Exchange Name Can Not be Empty", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return CALL_FAILED
        ElseIf leBookType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leBookType, "Book Type Can Not be Empty", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return CALL_FAILED
        ElseIf ctxtDematBookType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtDematBookType, "Demat Book Type Can Not be Empty", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return CALL_FAILED
        ElseIf ctxtCDSLBookType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCDSLBookType, "cdsl Book Type Can Not be Empty", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return CALL_FAILED
        End If
        Return CALL_SUCCESS

    End Function
    ''' <summary>
    ''' Checks only the firm selection and shows its tooltip without an icon. Key, wheel and popup
    ''' handlers use it to hold off lookup changes until a firm is picked.
    ''' </summary>
    Private Function FrmInputTopPartDtlsIsEmpty() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, DNMsgFirmNo, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return CALL_FAILED
        End If
        Return CALL_SUCCESS
    End Function

#End Region

#Region "Search chk box edit and details on display after location cahnge"

    ''' <summary>
    ''' GetFirmNumber returns comma-separated firm numbers. Everything from the last comma on is
    ''' cut, so "01,02," becomes "01,02"; a non-empty result with no comma would make Substring
    ''' throw.
    ''' </summary>
    Private Function SearchFirmNo() As String
        Dim lcSQLFirmTable As String = GetFirmNumber(ChrW(44), mCucat)
        If lcSQLFirmTable.Equals(String.Empty) Then Return String.Empty
        Dim LCCO As String = lcSQLFirmTable.Substring(0, lcSQLFirmTable.LastIndexOf(ChrW(44)))
        Return LCCO
    End Function

#End Region

#Region "Overriden Methods"

    ''' <summary>
    ''' Keeps the detail panel in step with the all-data grid by locating the record from the
    ''' focused row's exchange name, book type and firm number.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldrowChanged As DataRow = grVWAllData.GetFocusedDataRow
        Dim lcexchange As String = ldrowChanged.Item("Name").ToString
        Dim lnBooktype As String = ldrowChanged.Item(lcFieldBookType).ToString
        Dim lnFirmNo As String = ldrowChanged.Item("FirmNo").ToString
        FindIndex(String.Format(CALL_COMMON_TWO_COND_FORMAT_TXT, lcexchange, lnBooktype), lnFirmNo, True, False)
    End Sub

#End Region

#Region "FillDnFilldisplay"

    ''' <summary>
    ''' Fills the navigation list from the mode-5 query, keyed by exchange name and book type, and
    ''' binds it to the firm check combo.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcSql As String = String.Empty

        lcSql = lodtLdmasterdtls.getLDBooktype(gobjFirm, 5, "", "", "", DsnSecurity)
        Dim lcDispFields() As String = {"Name", lcFieldBookType}
        FillDNFillDisplay(lcSql, lcDispFields, chkCboEditFirmNo, DsnSecurity)
    End Sub

#End Region

#Region "GetDisplayQuery"
    ''' <summary>
    ''' lnQuerySeq is not used; the query is always mode 1 with empty filters, which lists every
    ''' record.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcSql As String = String.Empty

        lcSql = lodtLdmasterdtls.getLDBooktype(gobjFirm, 1, "", "", "", DsnSecurity)
        Return lcSql
    End Function

#End Region
#Region "Form Closed"
    Private Sub FrmLdBookTypeSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        ' Also disposes MainConn as part of tearing down this form.
        MainConn.Dispose()
        Me.Close()
    End Sub
#End Region

#Region "Key Down on UserControl"

    Private Sub FrmLdBookTypeSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the help file found under the application's startup folder at this form's
            ' topic id.
            System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & HelpManual, Windows.Forms.HelpNavigator.TopicId, "Book Type Setup _Help, Version No:1.0")
        End If
    End Sub

#End Region

#Region "After select grvwfirmdetail"

    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are non-data rows and are ignored. Rows whose Mark is "0" and the two
        ' listed user codes also end here without moving the record.
        If e.RowHandle < ZERO_VAL Then
        ElseIf grVwFirmDetails.GetRowCellValue(e.RowHandle, "Mark").Equals("0") Then
            Exit Sub
        ElseIf mCucat = "LD3XD91" Or mCucat = "CCMXD02" Then
            Exit Sub
        Else
            Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNo")
            Dim lnExchange1 As Object = leexchange.EditValue
            Dim lnBooktype As Object = leBookType.EditValue
            ' Keeps the current exchange and book type and switches only the firm; note the flags
            ' are passed as False, True, unlike the True, False used by the focus, browse and find
            ' handlers.
            FindIndex(String.Format(CALL_COMMON_TWO_COND_FORMAT_TXT, lnExchange1, lnBooktype), lcFirmNo, False, True)
        End If
    End Sub


#End Region

#Region "KeyDown On Combo and Look up Events"

    ''' <summary>
    ''' Every F1 branch opens the same help topic. The firm-combo branch is never reached because
    ''' that control is not in the Handles list.
    ''' </summary>
    Private Sub SearchCombo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leBookType.KeyDown, leexchange.KeyDown, ctxtDematBookType.KeyDown, ctxtCDSLBookType.KeyDown
        If e.KeyCode = Keys.F1 Then
            If sender.name = "chkCboEditFirmNo" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & HelpManual, Windows.Forms.HelpNavigator.TopicId, "Book Type Setup _Help, Version No:1.0")
            ElseIf sender.name = "leexchange" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & HelpManual, Windows.Forms.HelpNavigator.TopicId, "Book Type Setup _Help, Version No:1.0")
            ElseIf sender.name = "leBookType" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & HelpManual, Windows.Forms.HelpNavigator.TopicId, "Book Type Setup _Help, Version No:1.0")
            ElseIf sender.name = "ctxtDematBookType" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & HelpManual, Windows.Forms.HelpNavigator.TopicId, "Book Type Setup _Help, Version No:1.0")
            ElseIf sender.name = "ctxtCDSLBookType" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & HelpManual, Windows.Forms.HelpNavigator.TopicId, "Book Type Setup _Help, Version No:1.0")

            End If
        End If
        ' Up and Down would step through lookup values, so they are swallowed while no firm is
        ' picked.
        If e.KeyCode = Keys.Up _
            OrElse e.KeyCode = Keys.Down Then
            If FrmInputTopPartDtlsIsEmpty() = CALL_FAILED Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub leexchange_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles leexchange.Popup
        ' Only shows the tooltip; the popup still opens even when no firm is chosen.
        FrmInputTopPartDtlsIsEmpty()
    End Sub


    Private Sub chkCboEditFirmNo_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Reloads the exchange list each time the firm dropdown closes, so the choices follow the
        ' firm selection.
        FilExcahsnge()
    End Sub

    Private Sub leexchange_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles leexchange.MouseWheel
        ' The check applies only while the list is closed, when the wheel would change the value
        ' directly; marking the event Handled stops that change when no firm is picked.
        If leexchange.IsPopupOpen = CALL_FAILED Then
            If FrmInputTopPartDtlsIsEmpty() = CALL_FAILED Then
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If
        End If
    End Sub

#End Region

#Region "frmSave"

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' msgBoxResult holds the user's answer from the menu bar. Yes validates and saves, No
        ' resets without saving, and Cancel leaves the form as it is.
        Select Case mnuBarAutomate.msgBoxResult
            Case MsgBoxResult.Yes
                If FrmInputDetailsIsEmpty() = CALL_FAILED Then
                    Exit Sub
                End If
                Dim lcErrorString As String = String.Empty
                Dim llResult As Boolean =
                       AddLDBooktypeMaster(lcErrorString)
                ' A failed save has already shown its own message, so the success message and the
                ' reset are skipped.
                If llResult = CALL_FAILED Then Exit Sub
                ShowMessageBox(lcErrorString, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(grVwFirmDetails)
            Case MsgBoxResult.No
                CommonAfterOperation(grVwFirmDetails)
            Case MsgBoxResult.Cancel
        End Select
    End Sub

#End Region

#Region "frmAdd()"

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' Unlocks the controls, empties the firm grid and puts the cursor in the firm combo so
        ' that a new record starts from the firm choice.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

#End Region

#Region "frmDelete()"
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lcErrorString As String = String.Empty

        ' Runs through AddLDBooktypeMaster, the same routine frmSave uses, with no validation
        ' first.
        Dim llResult = AddLDBooktypeMaster(lcErrorString)
        ' A failed call has already shown its message.
        If llResult = CALL_FAILED Then Exit Sub
        CommonAfterOperation(grVwFirmDetails)
        ' The message appears after CommonAfterOperation, and only when the call returned text.
        If Not lcErrorString.Equals(String.Empty) Then
            ShowMessageBox(lcErrorString, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
#End Region

#Region "frmEdit()"

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' Exchange and book type form the record's lookup key, so they are locked during editing.
        ' Only the firm grid and the book-type text boxes stay changeable.
        leexchange.Enabled = False
        leBookType.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtDematBookType.Focus()

    End Sub

#End Region


#Region "frmbrowse"

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcSql As String = GetDisplayQuery()
        Dim lfrmCommonBrowse As New FrmCommonBrowse
        Dim lnArg() As String
        With lfrmCommonBrowse

            .pcBrowFormCap = "Find a " & Me.Text
            .pcColWidth = CALL_COMMON_COL_WIDTH

            .pcBrowQuery = lcSql
            .pcBrowseInputString = "Enter a Four Digit Bookcode to search Record"
            .mbmultivalue = CALL_SUCCESS
            .ShowDialog(Me)


            ' A Nothing return means the dialog closed without a pick.
            If .pcBrowRetString Is Nothing Then
            Else

                ' The return string is comma-separated: piece 0 is the firm and piece 1 is the
                ' first key part. The exchange comes from the focused row's name column, so "A,B"
                ' locates firm A with the key built from B and that name.
                lnArg = Split(lfrmCommonBrowse.pcBrowRetString, ChrW(44))
                If lnArg.Count > ZERO_VAL Then
                    Dim lcExchange As String = CType(lfrmCommonBrowse.grvwBrowse.GetFocusedRowCellValue(lcFieldName), Object).ToString
                    FindIndex(String.Format(CALL_COMMON_TWO_COND_FORMAT_TXT, lnArg(1), lcExchange), lnArg(0), True, False)

                End If
            End If
        End With
    End Sub

#End Region

#Region "frmFind"

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lcSQL As String = GetDisplayQuery()
        Dim lnArg() As String
        ' When DsnSecurity is "1", the stored query is decrypted and cut at the LEFTDECRYPT marker
        ' so that the search dialog receives plain SQL.
        If DsnSecurity = "1" Then
            lcSQL = CommonCryptoEngine.DecryptSql(lcSQL, LEGEND)
            lnArg = Split(lcSQL, LEFTDECRYPT)
            lcSQL = lnArg(ZERO_VAL)
        End If
        Dim lcFrmFindCommon As New frmCommonSearch
        lcFrmFindCommon.pcSearchFormCap = "Search a" & Me.Text
        With lcFrmFindCommon
            .pcColWidth = CALL_COMMON_COL_WIDTH
            .Height = 348
            .SearchSQL = lcSQL
            .SearchFiledsList = "Name,Cucat/FirmNo"
            .ShowDialog(Me)
        End With
        ' Pieces are separated by character 255. The first is the firm and the next two form the
        ' key, so [F, X, Y] calls FindIndex with the key built from X and Y and firm F; a return
        ' with one piece or none does nothing.
        Dim lcRetValues() As String = Split(lcFrmFindCommon.pcSearchRetString, ChrW(255))
        If lcRetValues.Count > ONE_VAL Then
            FindIndex(String.Format(CALL_COMMON_TWO_COND_FORMAT_TXT, lcRetValues(1), lcRetValues(2)), lcRetValues(ZERO_VAL), True, False)
        End If
    End Sub

#End Region

#Region "UnImplemented methods"


    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub


    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

#End Region

End Class
