' Base form for screens that work against one of three depositories (LD, CDSL, NSDL), held in a
' CCMDP that records which depositories the form shows and which is current. GetProperValue picks
' queries, link names and form text from the current depository. Ctrl shortcuts switch depository
' or open a FrmDpChanging dialog. The DpChanged handler serialises the form's fields, reuses this
' form or opens the form type for the new depository, reloads its data and restores the fields. A
' firm grid and checked combo, reached late-bound on the derived form, collect the selected firm
' numbers. InitialiseDpBase must run before anything touches moCCMDP.
Option Compare Text
Public Class FrmDpBase

    '2015-04-10   removed form creation through DpChangeForm and created directly
    '2015-03-02   added delete firm popup form
#Region "   Variable Declaration   "

    Private moFrmDpChanging As FrmDpChanging = Nothing

    ''' <summary>
    ''' WithEvents ties DpChanged to whichever instance is assigned here, so each replacement in
    ''' InitialiseDpBase moves the handler to the new CCMDP.
    ''' </summary>
    Private WithEvents moCCMDP As CCMDP = Nothing

    ''' <summary>
    ''' Rebuilt from empty on every GetFirmNumber call, so it holds only the most recent result.
    ''' </summary>
    Dim mcFirmNo As String = String.Empty
#End Region

#Region "   Properties   "
    Public ReadOnly Property Firms() As String
        Get
            ' Uses the "~" separator and the form's current mCucat mode, with the trailing
            ' separator removed.
            Return GetFirmNumber()
        End Get
    End Property

    Public WriteOnly Property DpShown() As CCMDPBase.DpDetail
        Set(ByVal pDpShown As CCMDPBase.DpDetail)
            ' Each assignment appends rather than replaces, so the constructor's three assignments
            ' accumulate.
            moCCMDP.DepositoryShown.Add(pDpShown)
        End Set
    End Property

    Public ReadOnly Property CurrentDp() As CCMDPBase.Depository
        Get
            Return moCCMDP.CurrentDepository
        End Get
    End Property
#End Region

#Region "   Constructor   "
    Public Sub New()
        InitialiseDpBase()
    End Sub

    Public Sub New(ByVal pLD As CCMDPBase.DpDetail, Optional ByVal pCDSL As CCMDPBase.DpDetail = Nothing, Optional ByVal pNSDL As CCMDPBase.DpDetail = Nothing)

        InitialiseDpBase()

        'Assign Dps to be shown
        DpShown = pLD
        DpShown = pCDSL
        DpShown = pNSDL

        ' Nothing makes AssignCurrentDp choose the first shown depository in LD, CDSL, NSDL order.
        AssignCurrentDp(Nothing)
    End Sub
#End Region

#Region "   Methods   "
#Region " Firm Details Functions "

    Public Sub SetSelect(ByRef pdtData As DataTable, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        'to remove duplicate values in view from grid in update mode in form add client 
        If grVwFirmDetails.GridControl.DataSource Is Nothing Then Exit Sub
        ' BeginUpdate/EndUpdate batch the flag changes below into one repaint.
        grVwFirmDetails.BeginUpdate()

        grVwFirmDetails.UnselectRow(grVwFirmDetails.FocusedRowHandle)


        Dim lodtView As DataView = CType(grVwFirmDetails.DataSource, DataView)

        ' Every row's flag is reset first, so only firms present in pdtData end up selected.
        For Each lrow In lodtView
            lrow.Item("SELECT") = "0"
        Next

        ' Inner join on FirmNumber: a grid row is chosen only if pdtData contains its firm number.
        Dim lcSelectedFirm As IEnumerable(Of Object) = From rowAutoEmail As DataRow In pdtData.Rows Join rowFirm In lodtView
                       On rowAutoEmail.Item("FirmNumber") Equals rowFirm("FirmNumber") Select rowFirm

        For Each lrow In lcSelectedFirm
            lrow.Item("Select") = "1"
        Next
        grVwFirmDetails.EndUpdate()
    End Sub

    Public Sub FocusProperRow(ByVal pcFirmNo As String, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        'to focus firm no in view from grid in update mode in form add client 
        If grVwFirmDetails.DataSource Is Nothing Then Exit Sub

        Dim lodttable As DataTable = TryCast(grVwFirmDetails.DataSource, DataView).Table
        Dim lodr As DataRow = (From rowsrc As DataRow In lodttable.Rows
                           Where rowsrc.Item("FirmNumber") = pcFirmNo
                           Select rowsrc).FirstOrDefault

        If lodr Is Nothing Then Return

        grVwFirmDetails.UnselectRow(grVwFirmDetails.FocusedRowHandle)
        ' Rows.IndexOf gives the position in the data source, and GetRowHandle turns it into the
        ' view's handle, which can differ once the view is sorted.
        grVwFirmDetails.FocusedRowHandle = grVwFirmDetails.GetRowHandle(lodttable.Rows.IndexOf(lodr))
        grVwFirmDetails.SelectRow(grVwFirmDetails.FocusedRowHandle)

        lodttable.Dispose() : lodttable = Nothing
    End Sub
#End Region

    ' 2012-12-22  written To fill And display records 
    Public Overloads Sub FillDNFillDisplay(ByVal lcSql As String, ByVal colaray() As String, Optional ByRef lcChkFirmCombo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing)
        Try
            If lcChkFirmCombo IsNot Nothing Then
                FillFirmDetails(lcChkFirmCombo, Nothing)
            End If
            ' Position-changed handling is switched off while records load; the Finally block
            ' turns it back on even when loading throws.
            mnuBarAutomate.mbFirePosChanged = False
            moDisplayRecords(lcSql, moDataTable, moNavDataTable, colaray, mnuBarAutomate.DNFillDisplay, Me, mnPosition)
            mnuBarAutomate.mbFirePosChanged = True

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            mnuBarAutomate.mbFirePosChanged = True
        End Try
    End Sub

    Public Sub FillFirmDetails(Optional ByRef pChkFirmCombo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing, Optional ByVal pDtFirm As DataTable = Nothing)
        If pChkFirmCombo Is Nothing Then Exit Sub

        Dim lcSql As String = FillFirmDetails_Query()
        ' IIf evaluates both of its arguments, so GetDataTable runs even when pDtFirm is supplied;
        ' only the choice of result depends on the test.
        Dim ldtFirm As DataTable = CType(IIf(pDtFirm Is Nothing, GetDataTable(lcSql), pDtFirm), DataTable)
        If ldtFirm Is Nothing Then Return

        AssignDataSrcToChkCombo(pChkFirmCombo, ldtFirm, 0, 1)

        If pChkFirmCombo IsNot Nothing Then
            ' grconFirmDetails is not declared here; late binding resolves it at run time on the
            ' derived form, so each form using this must define it.
            CObj(Me).grconFirmDetails.ForceInitialize()
            ' The saved layout is restored before the new data source is bound.
            LoadLayoutGrvFirm()
            ' A new view over the firm table, as AsDataView gives (Mono's DataSetExtensions does not build one).
            CObj(Me).grconFirmDetails.DataSource = New DataView(ldtFirm)
            Dim lgrVwFirm As DevExpress.XtraGrid.Views.Grid.GridView = CType(TryCast(CObj(Me).grconFirmDetails, DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Inserting at index 0 makes a descending sort on the first column (FirmNumber in
            ' every query) the highest sort priority.
            lgrVwFirm.SortInfo.Insert(0, New DevExpress.XtraGrid.Columns.GridColumnSortInfo(lgrVwFirm.Columns(0), DevExpress.Data.ColumnSortOrder.Descending))
        End If

        ldtFirm.Dispose() : ldtFirm = Nothing
    End Sub

    Public Sub AssignCurrentDp(ByVal CurrentDp As CCMDPBase.DpDetail)

        If CurrentDp Is Nothing Then
            ' Only used when no depository is given: the first shown one in LD, CDSL, NSDL order
            ' becomes current, and if none is shown the current value is left as it was.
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
            ' Text is set in two steps: DpFormText from the argument first, then SetFormText,
            ' which overrides it when a shown entry matches the current depository.
            SetFormText(Me)
        End If
    End Sub

    Private Function FillFirmDetails_Query() As String

        ' Each branch reads over its own database link and always returns FirmNumber and a Select
        ' column set to '0', the columns SetSelect and GetFirmNumber depend on.
        Return CType(GetProperValue(" select trim(TBLFIRMCREATION.CUSERFIRMCODE) as ""FirmNumber"",trim(TBLFIRMCREATION.CFIRMNAME) as ""FirmName"", '0' as ""Select""" _
                                + "  FROM TBLFIRMCREATION@CMLDLINK order by TBLFIRMCREATION.CFIRMNAME ", _
                                " select nfirmnumber as ""FirmNumber"",ndpid as ""DPId"", " _
                                + "  trim(ccompanyname) as ""Company"", " _
                                + " '0' as ""Select""" _
                                + "  from tblcompany@cmcdsllink order by ndpid ",
                                " select nfirmnumber as ""FirmNumber"",cdpid as ""DPId"", " _
                                + " trim(ccompanyname) as ""Company"", " _
                                + " '0' as ""Select"" from tblcompany@cmnsdllink order by cdpid "), String)


    End Function

    ' assigning working location
    Private Function GetCenterLocation(ByVal ctrl As Control) As Point
        Dim wstart As Double = 0, hstart As Double = 0
        ' Offsets that centre a 420 by 222 area; for a 1000 by 600 control this gives (290, 189).
        ' A non-positive result falls back to 10, and the point is converted to screen coordinates
        ' for the dialog.
        wstart = (ctrl.Size.Width - 420) / 2
        hstart = (ctrl.Size.Height - 222) / 2
        If wstart <= 0 Then wstart = 10
        If hstart <= 0 Then hstart = 10
        Return ctrl.PointToScreen(New Point(CInt(wstart), CInt(hstart)))
    End Function

    Public Sub InitialiseDpBase()
        ' A previous dialog is disposed before the new one is made, so each call leaves exactly
        ' one dialog.
        If moFrmDpChanging IsNot Nothing Then moFrmDpChanging.Dispose()
        moFrmDpChanging = New FrmDpChanging()

        Dim lCurrentDp As CCMDPBase.DpDetail = Nothing
        If moCCMDP IsNot Nothing Then
            ' The current depository is captured before moCCMDP is replaced, so the new CCMDP
            ' keeps it through AssignCurrentDp below.
            lCurrentDp = New CCMDPBase.DpDetail(moCCMDP.CurrentDepository, Me)
        End If

        moCCMDP = New CCMDP()
        ' The dialog and this form share one CCMDP, so a choice made in the dialog raises
        ' DpChanged here.
        moCCMDP.NavCtrl = moFrmDpChanging.DpNavCtrl
        moFrmDpChanging.moCCMDP = moCCMDP

        AssignCurrentDp(lCurrentDp)

        If TypeOf Me Is IChangeDepository Then
            CType(Me, IChangeDepository).AssignRequiredDp()
        End If
    End Sub

    Private Sub LoadLayoutGrvFirm()

        Using lLayout As New FirmGridLayout(Me)
            ' Columns are cleared before FullLayout restore so the stored layout defines them
            ' fully; Using disposes the layout source afterwards.
            CObj(Me).grVwFirmDetails.Columns.Clear()
            CObj(Me).grVwFirmDetails.RestoreLayoutFromStream(lLayout.GetLayoutStream, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        End Using
    End Sub

    Private Sub OnDpBase_KeyDown(ByVal e As KeyEventArgs)

        If Not TypeOf Me Is IChangeDepository Then Exit Sub
        If moCCMDP.DepositoryShown.Count = 0 Then Exit Sub
        ' Shortcuts work only in modes "I" or "U", on forms implementing IChangeDepository that
        ' show at least one depository.
        If Not (mCucat = "I" OrElse mCucat = "U") Then Exit Sub

        ' = binds tighter than And, so this is Control held And key equals L.
        If e.Control And e.KeyCode = Keys.L Then
            SetDpAndSerialise(New CCMDPBase.DpDetail(CCMDPBase.Depository.LD))
        ElseIf e.Control And e.KeyCode = Keys.D Then
            SetDpAndSerialise(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        ElseIf e.Control And e.KeyCode = Keys.Q Then
            SetDpAndSerialise(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))

            ' changes form location to center
        ElseIf e.Control And e.KeyCode = Keys.O Then
            ' The CCMDP and dialog are rebuilt before ShowDialog, keeping the current depository,
            ' so the dialog starts from fresh state.
            InitialiseDpBase()
            moFrmDpChanging.Location = GetCenterLocation(Me)
            moFrmDpChanging.ShowDialog(Me)
        End If
    End Sub

    Private Sub SetDpAndSerialise(ByVal pDp As CCMDPBase.DpDetail)
        ' The form is attached to the DpDetail so SelectDp knows which form requested the switch.
        pDp.DpForm = Me
        moCCMDP.SelectDp(pDp, Nothing)
    End Sub

#End Region

#Region " Events "
    Private Sub FrmDpBase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub FrmDPBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        OnDpBase_KeyDown(e)
    End Sub
#End Region

#Region "   moCCMDP Event   "
    Private Sub DpChanged(ByVal pNewDp) Handles moCCMDP.DpChanged

        moCCMDP.CurrentDepository = CType(pNewDp, CCMDPBase.Depository)
        'serialise fields of currentform
        Dim lFrm As Object
        Dim lcText As String

        ' The old title is kept because it is the key used both to serialise this form's fields
        ' and to deserialise them into the target form.
        lcText = Me.Text
        DpChangeSerialise.Serialise(Me, Application.StartupPath, Me.Text)
        'Adding some code to go to same form of other DB while switching from LS to CDSL

        If Not Me.GetType().Name.Equals(moCCMDP.GetCurrentDpForm().Name) Then
            lFrm = My.Forms.frmMenu.CheckFormOpen(CType(moCCMDP.GetCurrentDpForm(), System.Type), Nothing, Nothing, Nothing, New Object() {New CCMDPBase.DpDetail(CType(pNewDp, CCMDPBase.Depository))})
            Me.Close()
        Else
            lFrm = Me
        End If

        If TypeOf lFrm Is IChangeDepository Then
            CType(lFrm, IChangeDepository).ChangeCurrentDp()
        End If

        SetFormText(lFrm)
        ' Late-bound call; the target form must expose GetAllData.
        lFrm.GetAllData()

        CType(lFrm, FrmCore).mnuBarAutomate.SubAdd()

        ' Fields saved under the old title are written back after the data reload, so the reload
        ' does not overwrite them.
        DpChangeSerialise.DeSerialise(lFrm, Application.StartupPath, lcText)
    End Sub
    Private Sub SetFormText(ByRef pForm As Object)
        If CType(pForm, FrmDpBase).moCCMDP.DepositoryShown Is Nothing Then Exit Sub

        Dim loCCMDP As CCMDP = CType(pForm, FrmDpBase).moCCMDP
        ' Takes the DpFormText of the first shown entry whose type matches the current depository;
        ' if none matches, the title is left unchanged.
        Dim lcTextToSet As String = (From dp In loCCMDP.DepositoryShown Where dp.DpType = loCCMDP.CurrentDepository Select dp.DpFormText).FirstOrDefault

        If lcTextToSet Is Nothing Then Exit Sub
        pForm.Text = lcTextToSet
    End Sub
    Public Function GetFirmNumber(ByVal pcSeparator As String, ByVal pcMCucat As String) As String

        mcFirmNo = String.Empty
        If pcMCucat = "I" Then
            If CObj(Me).chkCboEditFirmNo.EditValue Is Nothing Then Return String.Empty

            ' Example in "I" mode: EditValue "101, 102" becomes "101,102", splits into two items,
            ' and with "~" yields "101~102~".
            Dim lcStr As String() = CObj(Me).chkCboEditFirmNo.EditValue.ToString().Replace(" ", "").Split(","c)
            For Each lcFirmNo In lcStr
                mcFirmNo += lcFirmNo & pcSeparator
            Next

        ElseIf pcMCucat = "U" Then
            Dim lo As DataView = TryCast(CObj(Me).grConFirmDetails.DataSource, DataView)
            ' "U" and confirmed "D" both take firms whose Select flag is "1" from the bound table,
            ' in table order and not grid order.
            Dim lw As IEnumerable(Of Object) = From rowvw In lo.Table.Rows Where rowvw.Item("Select") = "1" Select rowvw

            For Each ldr In lw
                mcFirmNo &= ldr.Item("FirmNumber") & pcSeparator
            Next

        ElseIf pcMCucat = "D" Then
            Dim lo As DevExpress.XtraGrid.GridControl = CType(CObj(Me).grConFirmDetails, DevExpress.XtraGrid.GridControl)
            Dim lvw As DevExpress.XtraGrid.Views.Grid.GridView = CType(lo.MainView, DevExpress.XtraGrid.Views.Grid.GridView)

            Select Case mnuBarAutomate.DelFirmType.moDeleteFirm

                Case DelFirm.DeleteFirm.ConfirmDelete
                    Dim lDataView As DataView = TryCast((lo.DataSource), DataView)
                    Dim lw As IEnumerable(Of Object) = From rowvw In lDataView.Table.Rows Where rowvw.Item("Select") = "1" Select rowvw

                    For Each ldr In lw
                        mcFirmNo &= ldr.Item("FirmNumber") & pcSeparator
                    Next
                Case DelFirm.DeleteFirm.Cancel

            End Select
        End If

        ' An empty combo value splits into one empty item, leaving just the separator, which is
        ' cleared here.
        If mcFirmNo.Equals(pcSeparator) Then mcFirmNo = String.Empty
        ' The delete choice is reset on every call, so a ConfirmDelete applies to one read only.
        mnuBarAutomate.DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.Unknown

        Return mcFirmNo
    End Function
    Public Function GetFirmNumber(Optional ByVal pcSeparator As String = "~") As String
        Dim lcFirmNos As String = GetFirmNumber(pcSeparator, mCucat)
        If lcFirmNos.Equals(String.Empty) Then
            Return String.Empty
        Else
            ' Cuts at the last separator: "101~102~" becomes "101~102".
            Return lcFirmNos.Substring(0, lcFirmNos.ToString().LastIndexOf(pcSeparator))
        End If
    End Function

#End Region

#Region "   Common Methods Used for Manipulation in Query "
    Public Function GetProperValue(ByVal poLD As Object, ByVal poCDSL As Object, ByVal poNSDL As Object) As Object
        Dim lo As Object = Nothing

        If moCCMDP.CurrentDepository.Equals(CCMDPBase.Depository.LD) Then
            lo = poLD
        ElseIf moCCMDP.CurrentDepository.Equals(CCMDPBase.Depository.CDSL) Then
            lo = poCDSL
        ElseIf moCCMDP.CurrentDepository.Equals(CCMDPBase.Depository.NSDL) Then
            lo = poNSDL
        End If

        ' Returns Nothing when the current depository matches none of the three.
        Return lo
    End Function

    'function used to rest LDcontrol building  while creating DB LInK
    Public Function GetDBLinkName() As String

        ' These link names match the @links used in FillFirmDetails_Query.
        Return CType(GetProperValue("cmldlink", "cmcdsllink", "cmnsdllink"), String)

    End Function
#End Region

End Class
