' Gives forms a shared way to work with three depositories (LD, CDSL and NSDL) and to pick firms
' for them from a grid. A WithEvents CCMDP object holds the list of depositories the form shows
' and the current one; GetProperValue reads that current one to choose depository-specific SQL,
' link names and constants. Firm rows are bound to grConAllData with a string "Selected" column,
' which SetSelect writes and GetFirmNumber reads back as a separator-joined list. When the
' depository changes, DpChanged saves this form's state, may switch to another form type, and
' restores the state there. Option Compare Text makes every string "=" here case-insensitive,
' including the "True" and cfrmno matches.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Imports DevExpress.Utils
Imports DevExpress.Utils.Layout

Public Class FrmDpBase
    Inherits FrmCore

    ''' <summary>
    ''' CCMDP must exist before any DpShown call, because the setter adds straight into its
    ''' DepositoryShown list.
    ''' </summary>
    Public Sub New()
        InitialiseDpBase()
    End Sub
    ''' <summary>
    ''' Every argument is added to the shown list, including the optional ones left as Nothing.
    ''' AssignCurrentDp(Nothing) then picks the first shown depository in the order LD, CDSL, NSDL.
    ''' </summary>
    Public Sub New(ByVal pLD As CCMDPBase.DpDetail, Optional ByVal pCDSL As CCMDPBase.DpDetail = Nothing, Optional ByVal pNSDL As CCMDPBase.DpDetail = Nothing)
        InitialiseDpBase()
        DpShown = pLD
        DpShown = pCDSL
        DpShown = pNSDL
        AssignCurrentDp(Nothing)
    End Sub
    ''' <summary>
    ''' Dialog used to choose a depository with Ctrl+O. It is disposed and rebuilt on each
    ''' InitialiseDpBase and shares moCCMDP with this form.
    ''' </summary>
    Private moFrmDpChanging As FrmDpChanging = Nothing
    ''' <summary>
    ''' Declared WithEvents so that moCCMDP_DpChanged receives its DpChanged event.
    ''' </summary>
    Private WithEvents moCCMDP As CCMDP
    ''' <summary>
    ''' Accumulator for GetFirmNumber; it is cleared at the start of each call.
    ''' </summary>
    Private mcKSINSQL As String = String.Empty
    Public ReadOnly Property Firms As String
        Get
            Return Me.GetFirmNumber(BOTHERS)
        End Get
    End Property
    Public WriteOnly Property DpShown() As CCMDPBase.DpDetail
        Set(ByVal Value As CCMDPBase.DpDetail)
            moCCMDP.DepositoryShown.Add(Value)
        End Set
    End Property
    Public ReadOnly Property CurrentDp() As CCMDPBase.Depository
        Get
            Return moCCMDP.CurrentDepository
        End Get
    End Property
    ''' <summary>
    ''' Resets the string "Selected" flag to "False" on every row of the grid's DataView. It then
    ''' sets it to "True" only on rows whose cfrmno matches a row of pdtData. BeginUpdate and
    ''' EndUpdate keep the grid from repainting for each row change.
    ''' </summary>
    Public Sub SetSelect(ByRef pdtData As DataTable, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)

        If grVwFirmDetails.GridControl.DataSource Is Nothing Then
            Exit Sub
        End If

        grVwFirmDetails.BeginUpdate()
        grVwFirmDetails.UnselectRow(grVwFirmDetails.FocusedRowHandle)

        Dim lcHkSr As Object
        Dim dvdata As DataView = DirectCast(grVwFirmDetails.DataSource, DataView)
        For Each lcHkSr In dvdata
            lcHkSr.Item("Selected") = "False"
        Next

        ' Inner join on cfrmno, so pdtData rows with no firm in the grid are ignored. A firm that
        ' appears twice in pdtData is marked twice, with the same result.
        Dim lcResult = From lcR1 As DataRow In pdtData.Rows
                       Join lcR2 In dvdata.Cast(Of Object) On lcR1("cfrmno") Equals lcR2!cfrmno
                       Select lcR2

        For Each lcInc In lcResult
            lcInc.Item("Selected") = "True"
        Next
        grVwFirmDetails.EndUpdate()
    End Sub
    ''' <summary>
    ''' Finds the first row of the underlying table whose cfrmno equals pcFirmNo, ignoring case. It
    ''' then focuses and selects that row in the grid.
    ''' </summary>
    Public Sub FocusProperRow(ByVal pcFirmNo As String, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        If grVwFirmDetails.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim lcTempTable As DataTable = TryCast(grVwFirmDetails.DataSource, DataView).Table
        Dim lcFirstRow = (From lcC1 As DataRow In lcTempTable.Rows
                                    Where lcC1("cfrmno") = pcFirmNo
                                    Select lcC1).FirstOrDefault
        If lcFirstRow Is Nothing Then
            Exit Sub
        End If
        grVwFirmDetails.UnselectRow(grVwFirmDetails.FocusedRowHandle)
        ' The row's position in the table is a data source index; GetRowHandle turns it into the
        ' grid's row handle, which can differ once the view is sorted.
        grVwFirmDetails.FocusedRowHandle = grVwFirmDetails.GetRowHandle(lcTempTable.Rows.IndexOf(lcFirstRow))
        grVwFirmDetails.SelectRow(grVwFirmDetails.FocusedRowHandle)
        lcTempTable.Dispose()
        lcTempTable = Nothing
    End Sub

    ''' <summary>
    ''' When a firm combo is passed, it is filled before the main fill. The main fill itself is
    ''' handed to ModGeneral.FillDNFillDisplay with this form's tables and position.
    ''' </summary>
    Public Sub FillDNFillDisplay(ByVal lcSql As String, ByVal colaray() As String,
                               Optional ByRef lcChkFirmCombo As CheckedComboBoxEdit = Nothing, Optional ByVal gcKSINSQL As String = Nothing)
        Try
            If lcChkFirmCombo IsNot Nothing Then
                FillFirmDetails(lcChkFirmCombo)
            End If

            ' Position-changed handling is switched off while the grid refills and switched on
            ' again once the fill ends, whether or not it succeeds.
            mnuBarAutomate.mbFirePosChanged = False

            ModGeneral.FillDNFillDisplay(lcSql, moDataTable, moNavDataTable, colaray, mnuBarAutomate.DNFillDisplay, Me, mnPosition, gcKSINSQL)

            mnuBarAutomate.mbFirePosChanged = True
        Catch ex As Exception
            ShowError(ex, Me)
        Finally
            mnuBarAutomate.mbFirePosChanged = True
        End Try
    End Sub
    ''' <summary>
    ''' Loads firms for the current depository into the checked combo and into grConAllData. Without
    ''' a combo it does nothing.
    ''' </summary>
    Public Sub FillFirmDetails(Optional ByRef pChkFirmCombo As CheckedComboBoxEdit = Nothing, Optional ByVal pDtFirm As DataTable = Nothing)

        If pChkFirmCombo Is Nothing Then
            Exit Sub
        End If
        Dim lcSql As String = GetDecrClass()

        ' For BOTHERS, a cFrmNo filter is appended and the SQL is encrypted. The log therefore
        ' records the plain SQL first and the encrypted text second.
        If moCLTYPE = BOTHERS Then
            moRndInt = Rnd()
            lcSql &= " and cFrmNo = " & moRndInt
            Logger.WriteLog(LogCategory.SQL_BUTTON, "Firm Select Sql started: " & lcSql)
            lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.SQL_BUTTON, "Firm Select Sql Encrypted Ended: " & lcSql)
        End If

        ' IIf evaluates both branches, so FillFirmCombo runs even when pDtFirm is supplied; only
        ' the chosen table is used.
        Dim dt As DataTable = IIf(pDtFirm Is Nothing, FillFirmCombo(lcSql, moCLTYPE), pDtFirm)
        If dt Is Nothing Then
            Exit Sub
        End If
        ' Column 0 of the firm table feeds one combo argument and column 1 the other. The grid is
        ' then sorted on its first column in descending order.
        FillMemberCombo(pChkFirmCombo, dt, 0, 1)
        If pChkFirmCombo IsNot Nothing Then
            InitialiseToolTip()
            grConAllData.DataSource = dt.AsDataView
            Dim GrVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(grConAllData, DevExpress.XtraGrid.GridControl).MainView
            GrVwFirmDetails.SortInfo.Insert(0, New DevExpress.XtraGrid.Columns.GridColumnSortInfo(GrVwFirmDetails.Columns(0), DevExpress.Data.ColumnSortOrder.Descending))
        End If
        dt.Dispose()
        dt = Nothing
    End Sub

    ''' <summary>
    ''' With Nothing, the current depository falls back to the first shown one in the order LD,
    ''' CDSL, NSDL. If none is shown, it stays unchanged. With a value, the form title takes
    ''' DpFormText, and SetLabelText may then replace it with the shown entry's text.
    ''' </summary>
    Public Sub AssignCurrentDp(ByVal CurrentDp As CCMDPBase.DpDetail)
        If CurrentDp Is Nothing Then
            If moCCMDP.CheckDPShownContain(New CCMDPBase.DpDetail(CCMDPBase.Depository.LD)) Then
                moCCMDP.CurrentDepository = CCMDPBase.Depository.LD
            ElseIf moCCMDP.CheckDPShownContain(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL)) Then
                moCCMDP.CurrentDepository = CCMDPBase.Depository.CDSL
            ElseIf moCCMDP.CheckDPShownContain(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL)) Then
                moCCMDP.CurrentDepository = CCMDPBase.Depository.NSDL
            End If
        Else
            moCCMDP.CurrentDepository = CurrentDp.DpType
            If CurrentDp.DpFormText IsNot Nothing Then
                Me.Text = CurrentDp.DpFormText
            End If
            SetLabelText(Me)
        End If

    End Sub
    ''' <summary>
    ''' Returns DECRCLASS, DRCLSCDSL or DRCLSNSDL according to the current depository.
    ''' </summary>
    Private Function GetDecrClass() As String
        Dim lcSql As String = GetProperValue(DECRCLASS, DRCLSCDSL, DRCLSNSDL)
        Return lcSql

    End Function
    ''' <summary>
    ''' Returns the screen point that centres a 420 by 222 area on the control. For a 1000 by 600
    ''' control, the client point is (290, 189) before conversion. Either offset falls back to 10
    ''' when the control is too small.
    ''' </summary>
    Private Function CalculateCenter(ByVal Ctrl As Windows.Forms.Control) As Point
        Dim poin As Double = 0
        Dim poin1 As Double = 0

        poin = (Ctrl.Size.Width - 420) / 2
        poin1 = (Ctrl.Size.Height - 222) / 2

        If poin <= 0 Then
            poin = 10
        End If
        If poin1 <= 0 Then
            poin1 = 10
        End If
        Dim lcLocn2 As Point = Ctrl.PointToScreen(New Point(poin, poin1))
        Return lcLocn2
    End Function
    ''' <summary>
    ''' Rebuilds the dialog and the CCMDP object while keeping the current depository. The old
    ''' depository is read before moCCMDP is replaced. The new object is then shared with the dialog
    ''' and its nav control.
    ''' </summary>
    Public Sub InitialiseDpBase()
        If moFrmDpChanging IsNot Nothing Then
            moFrmDpChanging.Dispose()
        End If
        moFrmDpChanging = New FrmDpChanging
        Dim dp As CCMDPBase.DpDetail = Nothing
        If Not moCCMDP Is Nothing Then
            dp = New CCMDPBase.DpDetail(moCCMDP.CurrentDepository, Me)
        End If
        moCCMDP = New CCMDP
        moCCMDP.NavCtrl = moFrmDpChanging.DpNavCtrl
        moFrmDpChanging.moCCMDP = moCCMDP
        AssignCurrentDp(dp)
        If TypeOf Me Is IParentMulti Then
            TryCast(Me, IParentMulti).AssignRequiredDp()
        End If

    End Sub
    Private Sub InitialiseToolTip()
        Dim lcGrLayout As New FirmGridLayout(Me)
        Try
            grVwAllData.RestoreLayoutFromStream(lcGrLayout.GetLayoutStream(), DevExpress.Utils.OptionsLayoutBase.FullLayout)
        Finally
            lcGrLayout.Dispose()
            lcGrLayout = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Shortcuts act only on IParentMulti forms that show at least one depository, and only when
    ''' mCucat is one of the two codes checked below. Ctrl+L, Ctrl+D and Ctrl+Q select LD, CDSL and
    ''' NSDL; Ctrl+O opens the dialog, centred on the form.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal e As KeyEventArgs)
        If Not TypeOf Me Is IParentMulti Then
            Exit Sub
        End If

        If moCCMDP.DepositoryShown.Count = 0 Then
            Exit Sub
        End If

        'for Closing and opening
        If mCucat <> CLOSECODECOMAS AndAlso mCucat <> STCOMAS Then
            Exit Sub
        End If
        ' "=" binds tighter than "And", so each test is e.Control And (KeyCode = key).
        If e.Control And e.KeyCode = Keys.L Then
            ChangeCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.LD))
        ElseIf e.Control And e.KeyCode = Keys.D Then
            ChangeCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        ElseIf e.Control And e.KeyCode = Keys.Q Then
            ChangeCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        ElseIf e.Control And e.KeyCode = Keys.O Then
            InitialiseDpBase()
            moFrmDpChanging.Location = CalculateCenter(Me)
            Dim lcResult As DialogResult = moFrmDpChanging.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Tags the request with this form so that CCMDP knows which form asks for the change.
    ''' </summary>
    Private Sub ChangeCurrentDp(ByVal CDP As CCMDPBase.DpDetail)
        CDP.DpForm = Me
        Dim ssss = moCCMDP.SelectDp(CDP, Nothing)
    End Sub

    Private Sub FrmDpBase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub


    Private Sub FrmDpBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        HandleKeyDown(e)
    End Sub

    ''' <summary>
    ''' Saves this form's state under its title before anything changes. If the new depository needs
    ''' another form type, that form is opened through mnuBar.CheckFormOpen and this one is closed.
    ''' The target form is then updated and gets the saved state.
    ''' </summary>
    Private Sub moCCMDP_DpChanged(ByVal NewDp As Object) Handles moCCMDP.DpChanged

        moCCMDP.CurrentDepository = NewDp
        DpChangeSerialise.Serialise(Me, Application.StartupPath, Me.Text)

        ' The title is copied first because SetLabelText may rename the form before DeSerialise
        ' needs the old title as its key.
        Dim lcText As String = Me.Text 'So that form text of child does not change
        Dim lcFrmOpened As Object = Me
        If Not Me.GetType.Name.Equals(moCCMDP.GetCurrentDpForm.Name) Then
            lcFrmOpened = mnuBar.CheckFormOpen(moCCMDP.GetCurrentDpForm, Nothing, Nothing, Nothing, New CCMDPBase.DpDetail(NewDp))
            Me.Close()
        End If

        If TypeOf (lcFrmOpened) Is IParentMulti Then
            TryCast(lcFrmOpened, IParentMulti).ChangeCurrentDp()
        End If
        SetLabelText(lcFrmOpened)
        TryCast(lcFrmOpened, FrmCore).mnuBarAutomate.SubAdd()

        'infra-968 To restore the DP for opend child
        DpChangeSerialise.DeSerialise(lcFrmOpened, Application.StartupPath, lcText)
    End Sub
    ''' <summary>
    ''' Sets the form's title to the DpFormText of the shown entry that matches the current
    ''' depository. If there is no such entry, the title is kept.
    ''' </summary>
    Private Sub SetLabelText(ByRef lcFrmOPened As Object)
        If (TryCast(lcFrmOPened, FrmDpBase).moCCMDP.DepositoryShown Is Nothing) Then
            Exit Sub
        End If
        Dim lcCCMDP As CCMDP = TryCast(lcFrmOPened, FrmDpBase).moCCMDP
        Dim dp = (From lcC0 In lcCCMDP.DepositoryShown
                Where lcC0.DpType = lcCCMDP.CurrentDepository
                Select lcC0.DpFormText).FirstOrDefault

        If dp IsNot Nothing Then
            lcFrmOPened.Text = dp
        End If
    End Sub

    ''' <summary>
    ''' Builds a list of firm or party codes, each followed by pcSeparator. For CLOSECODECOMAS, a
    ''' party_code of "'A','B'" with "~" gives "A~B~". For STCOMAS, and for TRFCODECOMAS in
    ''' frmTransfer mode, it takes the cfrmno of each row marked "True".
    ''' </summary>
    Public Function GetFirmNumber(ByVal pcSeparator As String, ByVal pcMCucat As String) As String
        mcKSINSQL = String.Empty

        If pcMCucat = CLOSECODECOMAS Then
            If CObj(Me).moDsTrans Is Nothing Then Return String.Empty

            Dim lcCPartyCode As String() = CObj(Me).moDsTrans.Tables(0).Rows(0)("party_code").ToString.Replace("'", "").Split(","c)
            For Each lcSrt As String In lcCPartyCode
                mcKSINSQL = mcKSINSQL & lcSrt & pcSeparator
            Next
        ElseIf pcMCucat = STCOMAS Then
            Dim lcDv As DataView = TryCast(grConAllData.DataSource, DataView)
            Dim lcFirmList = From lcC In lcDv.Table.Rows
                             Where lcC.Item("Selected") = "True"
                             Select lcC
            For Each lcUnStr In lcFirmList
                mcKSINSQL &= lcUnStr.Item("cfrmno") & pcSeparator
            Next
        ElseIf pcMCucat = TRFCODECOMAS Then
            Dim lcGrConAllData As DevExpress.XtraGrid.GridControl = grConAllData
            Dim lcGrVwAllData As DevExpress.XtraGrid.Views.Grid.GridView = lcGrConAllData.MainView
            Select Case mnuBarAutomate.DpModMethod.CurrentMethodToServe
                Case DpModMethodOveridden.frmTransfer
                    Dim dvdata As DataView = TryCast(lcGrConAllData.DataSource, DataView)
                    Dim lcSelFirmList = From lcC In dvdata.Table.Rows
                                         Where lcC.Item("Selected") = "True"
                                         Select lcC
                    For Each lcUnStr In lcSelFirmList
                        mcKSINSQL &= lcUnStr.Item("cfrmno") & pcSeparator
                    Next

                Case DpModMethodOveridden.frmChkAll

            End Select
        End If

        ' A result made only of one separator, for example from a single empty party code, is
        ' treated as no firms.
        If mcKSINSQL.Equals(pcSeparator) Then
            mcKSINSQL = String.Empty
        End If
        ' Every call resets the method to frmLoad, so the frmTransfer branch applies to one call
        ' only.
        mnuBarAutomate.DpModMethod.CurrentMethodToServe = DpModMethodOveridden.frmLoad
        Return mcKSINSQL
    End Function
    ''' <summary>
    ''' Removes the trailing separator, turning "A~B~" into "A~B". An empty list returns an empty
    ''' string.
    ''' </summary>
    Public Function GetFirmNumber(Optional ByVal pcSeparator As String = "~") As String

        Dim ps = GetFirmNumber(pcSeparator, mCucat)
        If ps.Equals(String.Empty) Then
            Return String.Empty
        End If

        Return ps.Substring(0, ps.ToString.LastIndexOf(pcSeparator))

    End Function
    ''' <summary>
    ''' Returns the argument for the current depository. If the depository is none of the three, it
    ''' returns Nothing.
    ''' </summary>
    Public Function GetProperValue(ByVal poLD As Object, ByVal poCDSL As Object, ByVal poNSDL As Object) As Object
        If moCCMDP.CurrentDepository.Equals(CCMDPBase.Depository.LD) Then
            Return poLD
        ElseIf moCCMDP.CurrentDepository.Equals(CCMDPBase.Depository.CDSL) Then
            Return poCDSL
        ElseIf moCCMDP.CurrentDepository.Equals(CCMDPBase.Depository.NSDL) Then
            Return poNSDL
        End If
    End Function

    ''' <summary>
    ''' Returns LDDPLINK, CDDPLINK or NDDPLINK according to the current depository.
    ''' </summary>
    Public Function GetDBLinkName() As String

        Dim lcDbLink As String = GetProperValue(LDDPLINK, CDDPLINK, NDDPLINK)
        Return lcDbLink

    End Function
End Class
