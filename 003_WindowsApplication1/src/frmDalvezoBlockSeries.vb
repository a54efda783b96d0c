' Edits block series records: a series code, an option, a start and end range, and a key column
' value. Both constructors run InitialiseForm, which wires common controls and fills the
' navigation table. DisplayRecord copies one navigation row's record into the controls and into
' pnFirmIndex. SaveData sends those same values to AddDeleteData for both OnSave and OnDelete. The
' ICCMOperation members just forward to the On* methods, and Option Compare Text makes the "="
' string comparisons below ignore case.
Option Compare Text

Public Class frmDalvezoBlockSeries
    Implements IZensatroOperation
    Implements ICCMFindOperation
    Implements IOperationRole
    ''' <summary>
    ''' Only DisplayRecord assigns this, from the key column of the loaded record; SaveData sends it
    ''' as the last parameter, so it stays 0 until a record has been displayed.
    ''' </summary>
    Private pnFirmIndex As Integer = 0
    ''' <summary>
    ''' Builds every query here through getcytavikblockseries: mode 1 with a key fetches records,
    ''' mode 2 feeds navigation.
    ''' </summary>
    Private moClientMaster As New TORVEDOR.clsClientMaster

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitialiseForm()
    End Sub

    ''' <summary>
    ''' AssignCurrentDp runs before InitialiseForm, so the Dp is already set when the navigation
    ''' data is first filled.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(pCurrentDp)
        InitialiseForm()
    End Sub

    Private Sub frmLDCdalvezoBlockSeries_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub ctxtSeriesCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtSeriesCode.KeyPress
        ' A rejected keystroke gets an information tooltip, and setting Handled stops the
        ' character reaching the textbox.
        If Not (moCcmValidation.ValidateCharacter(e, False, True)) Then
            moCcmTooltip.ShowToolTip(ctxtSeriesCode, aSpfile.GetString(6157966), System.Drawing.SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.TopCenter, True)
            e.Handled = True
        End If
    End Sub
#Region "Fill Data Routine"

    ''' <summary>
    ''' Lnstr is a row position in moDataTable; for example, Lnstr = 3 reads the key from the fourth
    ''' row, fetches that single record in mode 1, fills the controls, then moves the grid focus and
    ''' the navigator to match.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Int32 = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcQuery As String
        Dim lcObsID As Object
        Dim loDt As DataTable
        ' An empty navigation table means nothing to show, and this also keeps Rows(Lnstr) from
        ' indexing an empty table.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        lcQuery = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            lcObsID = moDataTable.Rows(Lnstr)(aSpfile.GetString(4807707))

            lcQuery = moClientMaster.getcytavikblockseries(CurrentKey, 1, CInt(lcObsID), EnDeKey)
        End If
        ' If the lookup returns no rows, the method leaves before the clear, so the previous
        ' record stays on screen.
        loDt = clookTable(lcQuery, EnDeKey)
        If loDt.Rows.Count = 0 Then Exit Sub
        Try

            ' to bind the controls on form thru common function
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            Dim iCounter As Integer = 0
            '*********Header Level Details*************
            ctxtSeriesCode.Text = lsClean(Of String)(loDt.Rows(iCounter)(aSpfile.GetString(4709593)))
            cbooption.EditValue = lsClean(Of String)(loDt.Rows(iCounter)(aSpfile.GetString(1812666)))
            spnStartRange.Value = lsClean(Of Integer)(loDt.Rows(iCounter)(aSpfile.GetString(6158013)))
            spnEndRange.Value = lsClean(Of Integer)(loDt.Rows(iCounter)(aSpfile.GetString(6158034)))
            pnFirmIndex = lsClean(Of Integer)(loDt.Rows(iCounter)(aSpfile.GetString(4807707)))

            ' Focuses the grid row whose key column equals the index just loaded.
            FocusProperRow_GrvAlldata(aSpfile.GetString(4807707), pnFirmIndex, Nothing, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr


        Catch ex As Exception
            ex.Handled(Me)
        Finally
            ' Runs on success or error, so the lookup table is always released.
            loDt.Dispose()
            loDt = Nothing
        End Try

    End Sub
#End Region


#Region "INITIALISING THE CONTROLS REQUIRED FO COMMON OPERATIONS"


    ''' <summary>
    ''' ChangeCurrentDp calls this again, so a Dp switch re-points the parent menu and reloads
    ''' navigation with the same steps as construction.
    ''' </summary>
    Private Sub InitialiseForm()
        Try
            mnuBarAutomate.mnuParentFrm = My.Forms.LDSCHILL.mnuDalvezoSeriesBlock

            ' to initialise all the controls required for the common operations to be performed
            InitialiseCommonControls()

            ' to fill the navigation and current position
            FillDNFillDisplay()

        Catch ex As Exception
            ex.Handled(Me)
        End Try
    End Sub


    ''' <summary>
    ''' The code control and the code-exist settings must be set before AssignEntitySettings runs.
    ''' </summary>
    Private Sub InitialiseCommonControls()
        AssignCodeControl()
        AssignCodeExistStruct()
        LayCtrlCourier.StyleController = StyleController
        AssignEntitySettings(Of DalvezoBlockSeries)(Me)
    End Sub
    Private Sub AssignCodeControl()

        ' Points the shared code control at the series code box.
        TxtCode = ctxtSeriesCode
    End Sub
    Private Sub AssignCodeExistStruct()

        ' These three values describe where CheckCodeExist looks the code up during ValidateData,
        ' and how the code is named.
        moCodeExistStruct.CodeColumnName = aSpfile.GetString(6158051)
        moCodeExistStruct.TableName = aSpfile.GetString(6158074)
        moCodeExistStruct.NameShown = aSpfile.GetString(6158111)
    End Sub

#End Region

#Region " Common Operations to be performed are written here"
    '*******************************************     
    Private Function SaveData(ByRef lcMessage As String) As Boolean
        ' Each entry after the first is a fixed prefix followed by a current value, in a fixed
        ' order: mCucat, series code, option, start, end and key.
        Dim laParams As New ArrayList
        Dim loResult As Object
        With laParams
            .Add(aSpfile.GetString(68702))
            .Add(aSpfile.GetString(748119) & mCucat)
            .Add(aSpfile.GetString(762593) & ctxtSeriesCode.Text)
            .Add(aSpfile.GetString(1896447) & cbooption.EditValue)
            .Add(aSpfile.GetString(6158138) & spnStartRange.Value)
            .Add(aSpfile.GetString(6158173) & spnEndRange.Value)
            .Add(aSpfile.GetString(6158204) & pnFirmIndex)
        End With

        ' The trailing 1 and the connection arguments go to the shared add/edit/delete routine,
        ' whose reply is inspected below.
        loResult = AddDeleteData(aSpfile.GetString(6158223), laParams, ExecSqlText, ApIdConnClear, Constr(0), 1) 'Add Edit Delete Data
        ' A slice of the reply, taken with arguments 0 and 2, is compared with a fixed marker. On
        ' a match, the part from offset 2 up to two short of the reply's length becomes lcMessage.
        ' Otherwise the whole reply is shown and False is returned.
        If CallByName(loResult, aSpfile.GetString(742805), CallType.Get, 0, 2) = aSpfile.GetString(2104) Then
            lcMessage = CStr(CallByName(CallByName(loResult, aSpfile.GetString(742805), CallType.Get, 2, CallByName(loResult, aSpfile.GetString(742844), CallType.Get) - 2), aSpfile.GetString(200136), CallType.Get))
            SaveData = True
        Else
            lcMessage = loResult
            CcmMsgBox(lcMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            SaveData = False
        End If
    End Function

    ''' <summary>
    ''' Reads a property of the control, then a member of that value, so the one check works for
    ''' both the textbox and the combo. An empty result shows an exclamation tooltip and returns
    ''' False.
    ''' </summary>
    Private Function CheckBlank(ByVal loControl As Object, ByVal lcMessage As String) As Boolean
        If CallByName(CallByName(loControl, aSpfile.GetString(67422), CallType.Get), aSpfile.GetString(200136), CallType.Get).Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(loControl, lcMessage, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.TopCenter, True)
            CheckBlank = False
        Else
            CheckBlank = True
        End If
    End Function

#End Region

#Region "ABSTRACT METHODS OF Base class"
    ''' <summary>
    ''' lnQuerySeq is not used, so browse (2), find (3) and DisplayRecord all get the same mode-1
    ''' query with key 0.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Int32 = 2) As String
        Dim lcQuery As String = moClientMaster.getcytavikblockseries(CurrentKey, 1, 0, EnDeKey)
        Return lcQuery
    End Function
    ''' <summary>
    ''' lcOrderBy is never assigned, so this returns Nothing, which OnFind passes on as the search
    ''' order.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
        Dim lcOrderBy As String
        Return lcOrderBy
    End Function


    ''' <summary>
    ''' Turns the focused row's key into a filter with a format string and lets FindIndex position
    ''' the form on it.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow
        dr = grVWAllData.GetFocusedDataRow
        Dim lcCurrentIndex As String = dr(aSpfile.GetString(4807707)).ToString
        FindIndex(String.Format(aSpfile.GetString(6158471), lcCurrentIndex), Nothing, True, True)
    End Sub


    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String = moClientMaster.getcytavikblockseries(CurrentKey, 2, 0, EnDeKey)
        ' The key column name is the only navigation key column.
        FillDNFillDisplay(lcQuery, New String() {aSpfile.GetString(4807707)}, Nothing, EnDeKey)
    End Sub

#End Region

    '*******************************************Implementing Interface IZensatroOperation*******************************************

#Region "IMPLEMENTATION OF ADDING A GROUP"
    Public Sub OnAdd() Implements IZensatroOperation.OnAdd

        ' Presets the option to a default and puts the cursor in the series code for a new entry.
        cbooption.EditValue = aSpfile.GetString(6157714)
        ctxtSeriesCode.Focus()

    End Sub
#End Region
#Region "IMPLEMENTATION OF EDITING A GROUP"
    ''' <summary>
    ''' Locks the code and both range bounds, leaving only the option editable.
    ''' </summary>
    Public Sub OnEdit() Implements IZensatroOperation.OnEdit
        ctxtSeriesCode.Enabled = False
        spnStartRange.Enabled = False
        spnEndRange.Enabled = False
        Dim llfocus As Boolean = cbooption.Focus
    End Sub
#End Region
#Region "OnBrowse Function Starts Here"

    '****To initiaite the Browse query
    Public Sub OnBrowse() Implements IZensatroOperation.OnBrowse

        Dim lcBrowseQuery As String = Me.GetDisplayQuery(2)
        Dim loBrow As New FrmCommonBrowse
        With loBrow
            .pcBrowFormCap = aSpfile.GetString(4194) & Me.Text
            .pcColWidth = aSpfile.GetString(6158484)
            .Width = 1000
            .pcBrowQuery = lcBrowseQuery
            .pcBrowseInputString = aSpfile.GetString(6158495)
            .mbmultivalue = True
            AddHandler loBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            Dim lcResultBranch As DialogResult = .ShowDialog(Me)
            'load the value if a no was passed in showdialog for result

            If .pcBrowRetString Is Nothing Then
                RemoveHandler loBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
                .Dispose()
                Exit Sub
            End If
        End With
        ' The first part of the split return is the key, and it is appended to a fixed filter
        ' prefix.
        Dim lcCurrentIndex() As String = Split(loBrow.pcBrowRetString, aSpfile.GetString(4386))
        If lcCurrentIndex.Count > 0 Then
            Dim filterstring As String = aSpfile.GetString(6158542) & lcCurrentIndex(0)
            FindIndex(filterstring, Nothing, True, False)
        End If

        RemoveHandler loBrow.grconBrowse.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        loBrow.Dispose()
        loBrow = Nothing
    End Sub
#End Region

#Region "IMPLEMENTATION OF FIND A GROUP"
    Public Sub OnFind() Implements IZensatroOperation.OnFind
        Dim lcQuery As String
        lcQuery = GetDisplayQuery(3)
        ' When EnDeKey matches the marker, the query is decrypted, and only the text before the
        ' separator is given to the search dialog.
        If EnDeKey = aSpfile.GetString(38015) Then
            lcQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(lcQuery, aSpfile.GetString(69177))
            Dim mySplitResult() As String = Split(lcQuery, aSpfile.GetString(38018))
            lcQuery = mySplitResult(0)
        End If

        Dim loSearch As New frmCommonSearch

        With loSearch
            .pcSearchFormCap = aSpfile.GetString(4687197) & Me.Text
            .pcColWidth = aSpfile.GetString(6158553)
            .Height = 348
            .Width = 850
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy()
            .SearchFiledsList = aSpfile.GetString(6158570)
            AddHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
        End With

        Dim lcCurrentIndex() As String = Split(loSearch.pcSearchRetString, aSpfile.GetString(5304))
        ' Split yields one element when no separator is present, so more than one is required
        ' before the first part is used as a key.
        If lcCurrentIndex.Count > 1 Then
            Dim filterstring As String = aSpfile.GetString(6158542) & lcCurrentIndex(0)
            FindIndex(filterstring, Nothing, True, False)
        End If

        RemoveHandler loSearch.grConSearch.DataSourceChanged, AddressOf grConFirmDetails_DataSourceChanged
        'load the value if a no was passed in showdialog for result
        loSearch.Dispose()
        loSearch = Nothing
    End Sub
#End Region
#Region "IMPLEMENTATION OF DELETING A GROUP"
    Public Sub OnDelete() Implements IZensatroOperation.OnDelete

        Dim lsDeleteCheck As String = String.Empty

        ' Delete reuses SaveData with the same parameters. On failure SaveData has already shown
        ' its message, so the text is cleared here to avoid showing it twice.
        If SaveData(lsDeleteCheck) Then CommonAfterOperation(Nothing) Else lsDeleteCheck = String.Empty
        If Not lsDeleteCheck.Equals(String.Empty) Then
            CcmMsgBox(lsDeleteCheck, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub
#End Region
#Region "IMPLEMENTATION OF SAVING A GROUP"
    Public Sub OnSave() Implements IZensatroOperation.OnSave
        Dim lcSaveCheck As String
        ' Yes validates, saves and reports. No discards through CommonAfterOperation. Any other
        ' answer leaves the form as it is.
        If mnuBarAutomate.msgBoxResult() = Windows.Forms.DialogResult.Yes Then
            If ValidateData() = False Then Exit Sub
            lcSaveCheck = String.Empty
            If SaveData(lcSaveCheck) = False Then Exit Sub
            ' The default text is used when the save returned no message.
            CcmMsgBox(IIf(lcSaveCheck.Equals(String.Empty), aSpfile.GetString(4613692), lcSaveCheck), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult() = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure. For example, start 50 and end 10 put a
    ''' tooltip on the start box and return False, while equal bounds pass.
    ''' </summary>
    Private Function ValidateData() As Boolean
        If Me.CheckBlank(ctxtSeriesCode, aSpfile.GetString(6158270)) = False Then Return False
        If CheckCodeExist(Nothing) = False Then Return False
        If Me.CheckBlank(cbooption, aSpfile.GetString(6158327)) = False Then Return False
        If spnStartRange.Value > spnEndRange.Value Then
            moCcmTooltip.ShowToolTip(spnStartRange, aSpfile.GetString(6158384), System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.TopCenter, True)
            Return False
        End If
        Return True

    End Function
#End Region
#Region "IMPLEMENTATION OF YES BUTTON OF EXCEL"
    Public Sub OnExcel() Implements IZensatroOperation.OnExcel
        'this is currently not implemented

    End Sub
#End Region
#Region "IMPLEMENTATION OF YES BUTTON OF REFRESH"
    Public Sub OnRefresh() Implements IZensatroOperation.OnRefresh
        'this is currently not implemented

    End Sub
#End Region
    Public Sub frmAdd() Implements ICCMOperation.frmAdd
        OnAdd()
    End Sub

    Public Sub frmBrowse() Implements ICCMOperation.frmBrowse
        OnBrowse()
    End Sub

    Public Sub frmDelete() Implements ICCMOperation.frmDelete
        OnDelete()
    End Sub

    Public Sub frmEdit() Implements ICCMOperation.frmEdit
        OnEdit()
    End Sub

    Public Sub frmExcel() Implements ICCMOperation.frmExcel
        OnExcel()
    End Sub

    Public Sub frmExit() Implements ICCMOperation.frmExit
        ' Exit disposes the form directly instead of closing it.
        Me.Dispose()
    End Sub

    Public Sub frmFind() Implements ICCMOperation.frmFind
        OnFind()
    End Sub

    Public Sub frmRefresh() Implements ICCMOperation.frmRefresh
    End Sub

    Public Sub frmSave() Implements ICCMOperation.frmSave
        OnSave()
    End Sub

    '    '*******************************************Implementing Interface IDpReference*******************************************
#Region "Routines implemneted for IDpReference"

    Public Sub AssignRequiredDp() Implements IDpAware.AssignRequiredDp

        ' Sets DpShown twice: first a CDSL detail tied to this form, then an NSDL detail tied to
        ' the FrmNSDLCompany type.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLCompany))

    End Sub

    Public Sub ChangeCurrentDp() Implements IDpAware.ChangeCurrentDp

        InitialiseForm()

    End Sub
#End Region


    '    '*******************************************IMPLEMENTING Interface IOperationRole*******************************************
#Region "Roles defination for custodian master"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole

        ' The role is built from three fixed strings plus this form.
        Return New CCMRole(aSpfile.GetString(4827558), aSpfile.GetString(4827587), aSpfile.GetString(4827618), Me)

    End Function
#End Region

End Class
