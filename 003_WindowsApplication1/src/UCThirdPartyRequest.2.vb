' Third-party request screen: binds a ThirdPartyRequest entity to editors, builds the SQL for its
' master row, holder lookup and POA detail grid, and checks grid rows before save.
' InitializeVariables must run first, because it creates mooTPR before BindControls attaches
' bindings to it and before LoadRequestData fills it. LoadRequestData loads the master row into
' mooTPR, turns each POA row into a PoaDetail, stores that collection on the entity and shows it
' in grConPoa. The queries filter on the current client, transaction and firm values read from
' FrmDalvezoPCR, and both grid row adds and save validation call _ValidGrid.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports CCMService.Common
Imports CCMService.Entity

Partial Public Class UCThirdPartyRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations, IGridOperations

    ''' <summary>
    ''' Entity instance used by the bindings, the loader and the base class through Entity; it stays
    ''' Nothing until InitializeVariables runs.
    ''' </summary>
    Private mooTPR As ThirdPartyRequest
    Public Overrides ReadOnly Property Entity() As RequestStructBase
        Get
            Return mooTPR
        End Get
    End Property

    Public Overrides ReadOnly Property RequestType() As Integer
        Get
            Return 4
        End Get
    End Property

    Public Overrides ReadOnly Property NoofImageTab() As Integer
        Get
            Return 6
        End Get
    End Property

    ''' <summary>
    ''' Finalize is called only when the handle goes away for good; while the handle is merely being
    ''' recreated the control keeps living, so the cleanup is skipped.
    ''' </summary>
    Private Sub UCThirdPartyRequest_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        If Not Me.RecreatingHandle Then Me.Finalize()
    End Sub

    ''' <summary>
    ''' Order matters: the entity must exist before BindControls adds bindings that point at it.
    ''' </summary>
    Private Sub InitializeVariables()

        mooTPR = New ThirdPartyRequest()
        BindLookups()
        BindControls()
    End Sub

    Private Sub BindLookups()

        ' Query type 1 returns the holder list that becomes the data source of the repLookUpPoaId
        ' editor.
        Dim dt As DataTable = GetData(GetDisplayQuery(1), ConfiginforObj)
        repLookUpPoaId.DataSource = dt
        dt.Dispose()

    End Sub

    Private Sub BindControls()

        ' Each binding ties an editor property to the same-named property of the current mooTPR
        ' instance; the binding keeps that instance, so assigning a new object to mooTPR would
        ' leave the editors on the old one.
        ctxtThirdPartyName.DataBindings.Add("Text", mooTPR, "ThirdPartyName")

        ctxtThirdPartyMobile.DataBindings.Add("Text", mooTPR, "ThirdPartyMobile")
        ctxtThirdPartyPhone.DataBindings.Add("Text", mooTPR, "ThirdPartyPhone")
        ctxtThirdPartyRelation.DataBindings.Add("Text", mooTPR, "ThirdPartyRelation")

        ctxtThirdPartyPan.DataBindings.Add("Text", mooTPR, "ThirdPartyPan")

        ' Date and check editors bind EditValue rather than Text so the typed value, not its
        ' display string, is passed to the entity.
        dteDPClosureDt.DataBindings.Add("EditValue", mooTPR, "DPClosureDate")
        dteTradingClosureDt.DataBindings.Add("EditValue", mooTPR, "TradingClosureDate")

        ctxtNewPanNo.DataBindings.Add("Text", mooTPR, "NewPanNo")
        chkActDormAC.DataBindings.Add("EditValue", mooTPR, "ActivateDormantAccount")

        'Third Party Tab
        cTxtTPAccType1.DataBindings.Add("Text", mooTPR, "TPAccType")

        DTPAuthorizationDate1.DataBindings.Add("EditValue", mooTPR, "AuthorizationDate")

    End Sub

    ''' <summary>
    ''' Runs two queries in turn: the default (-1) master query, then query 2 for the POA rows.
    ''' </summary>
    Public Overloads Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData

        'Get Master data 
        Dim dt As DataTable = GetData(GetDisplayQuery(), ConfiginforObj)
        mooTPR.AssignValue(dt, mooTPR)

        'Bind Grid data
        dt = GetData(GetDisplayQuery(2), ConfiginforObj)

        ' One PoaDetail per returned row; zero rows give an empty collection and an empty grid.
        Dim ocCP As New ObservableCollection(Of PoaDetail)
        For Each dr As DataRow In dt.Rows
            ocCP.Add(New PoaDetail With {.Holder = CastTo(Of String)(dr(ColConstHolder)), _
                                          .PoaType = CastTo(Of String)(dr(CommonConstants.ColConsPoatype)), _
                                          .PoaId = CastTo(Of String)(dr(ColConstPoaId)), _
                                          .ActivationDt = CastTo(Of Date)(dr(ColConstActivationDt)), _
                                          .DeActivationDt = CastTo(Of Date)(dr(ColConstDeActivationDt)), _
                                          .PoaOptionType = CastTo(Of String)(dr(ColConstPoaOptionType))})
        Next

        mooTPR.PoaDetails = ocCP
        ' The grid is bound to the collection held by the entity, not to a copy of it.
        grConPoa.DataSource = mooTPR.PoaDetails
        mooTPR.AssignValue(dt, mooTPR)

        dt.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' -1 builds the master query, 1 the holder lookup and 2 the POA detail query; any other value
    ''' leaves sQuery empty, which still passes through the step below.
    ''' </summary>
    Public Function GetDisplayQuery(Optional ByVal queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery

        Dim sQuery As String = String.Empty

        If (queryType = -1) Then
            ' Filters on third party no., trans no. and firm no. of the master table; Replace
            ' doubles single quotes so a number such as O'1 becomes O''1 inside the quoted
            ' literal, while CLng turns the other two into numbers and throws if they are not
            ' numeric.
            sQuery = SELECT_QUERY_HOLDING & CommonConstants.COMMA & CommonConstants.TABLE_THIRD_PARTY_MASTER & CommonConstants.PERIOD & CommonConstants.ASTERIK _
                     & CommonConstants.COMMA & CommonConstants.TABLE_MFSS_CLIENT_MASTER & CommonConstants.PERIOD & CommonConstants.CLIENT_CODE _
                     & FROM & CommonConstants.TABLE_THIRD_PARTY_MASTER _
                     & CommonConstants.COMMA & CommonConstants.TABLE_MFSS_CLIENT_MASTER _
                     & WHERE & CommonConstants.TABLE_THIRD_PARTY_MASTER _
                     & CommonConstants.PERIOD & ColConstThirdPartyNo & EQUATOR & CommonConstants.SINGLE_INVERTED_COMMA _
                     & Replace(CStr(FrmDalvezoPCR.CurrentCommonClientNumber), "'", "''") & CommonConstants.SINGLE_INVERTED_COMMA _
                     & AND_MY & CommonConstants.TABLE_THIRD_PARTY_MASTER _
                     & CommonConstants.PERIOD & ColConstTransNo & EQUATOR & CLng(FrmDalvezoPCR.CurrentTransNumber) _
                     & AND_MY & CommonConstants.TABLE_THIRD_PARTY_MASTER _
                     & CommonConstants.PERIOD & ColConstFirmNo & EQUATOR & CLng(FrmDalvezoPCR.CurrentFirmNumber) & RCOL

        ElseIf (queryType = 1) Then

            ' Union of three holder sources: all holders in the client master, the current
            ' client's name aliased as holder, and distinct third-party holder names for that
            ' client with is_closed=0; UNION also drops duplicates across the three.
            sQuery = "SELECT " & CommonConstants.ColConsHolder & FROM & CommonConstants.TABLE_MFSS_CLIENT_MASTER & " union select " & CommonConstants.ColClientName & " as " & CommonConstants.ColConsHolder & "  FROM MFSS_CLIENT_MASTER where ccm_cd = '" & Replace(FrmDalvezoPCR.CurrentClientCode, "'", "''") & "'  union select distinct thi.holder_name as " & CommonConstants.ColConsHolder & " from mfss_third_party_holder thi where thi.ccm_cd = '" & Replace(FrmDalvezoPCR.CurrentClientCode, "'", "''") & "' and is_closed=0 " & RCOL

        ElseIf (queryType = 2) Then

            ' Same shape and filters as the master query, but over the third-party POA detail
            ' table.
            sQuery = SELECT_QUERY_HOLDING & CommonConstants.COMMA & CommonConstants.TABLE_THD_PARTY_POA_DET & CommonConstants.PERIOD _
                     & CommonConstants.ASTERIK & CommonConstants.COMMA & CommonConstants.TABLE_MFSS_CLIENT_MASTER & CommonConstants.PERIOD & CommonConstants.CLIENT_CODE _
                     & FROM & CommonConstants.TABLE_THD_PARTY_POA_DET _
                     & CommonConstants.COMMA & CommonConstants.TABLE_MFSS_CLIENT_MASTER _
                     & WHERE & CommonConstants.TABLE_THD_PARTY_POA_DET _
                     & CommonConstants.PERIOD & ColConstThirdPartyNo & EQUATOR & CommonConstants.SINGLE_INVERTED_COMMA _
                     & Replace(CStr(FrmDalvezoPCR.CurrentCommonClientNumber), "'", "''") & CommonConstants.SINGLE_INVERTED_COMMA _
                     & AND_MY & CommonConstants.TABLE_THD_PARTY_POA_DET _
                     & CommonConstants.PERIOD & ColConstTransNo & EQUATOR & CLng(FrmDalvezoPCR.CurrentTransNumber) _
                     & AND_MY & CommonConstants.TABLE_THD_PARTY_POA_DET _
                     & CommonConstants.PERIOD & ColConstFirmNo & EQUATOR & CLng(FrmDalvezoPCR.CurrentFirmNumber) & RCOL
        End If

        ' When ConfiginforObj is 1 the query gets a trailing SQL line comment holding a random
        ' number, is logged as plain text, and is then encrypted, so callers get ciphertext
        ' instead of SQL.
        If (ConfiginforObj = 1) Then
            strguid = CStr(Rnd())
            sQuery = sQuery & " --" & strguid
            Logger.WriteLog(CCMService.Common.LogCategory.INFORMATION, _
                 "Logging Request Start: Query: " & sQuery)
            sQuery = CommonCryptoEngine.EncryptSql(sQuery, "YOUR_SQL_ENCRYPTION_KEY")
        End If

        Return sQuery
    End Function

    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        ' Passes this request's document table to the shared image-query builder.
        Return GetDocImgQueryCommon(CommonConstants.TABLE_DOCUMENTS_THIRD_PARTY_REQUESTS)
    End Function

    ''' <summary>
    ''' Three separate passes, so every row is checked for a holder before any POA id, and ids
    ''' before dates; the first failure shows a tooltip on that cell and returns False. A grid with
    ''' no data source passes.
    ''' </summary>
    Private Function _ValidGrid() As Boolean
        If (grVwPoa.DataSource IsNot Nothing) Then

            'Holder Name
            Dim iCounter As Integer
            For iCounter = 0 To grVwPoa.RowCount - 1
                ' The row item is taken by its index from the view's data source.
                Dim orowtype As PoaDetail = TryCast(TryCast(grVwPoa.DataSource, System.Collections.IEnumerable).Cast(Of Object)().ElementAtOrDefault(iCounter), PoaDetail)
                If (String.IsNullOrEmpty(orowtype.Holder)) Then
                    moCcmTooltip.ShowToolTip(CommonConstants.HOLDER_MISSING, grVwPoa, iCounter, colHolder, SystemIcons.Information.ToBitmap())
                    Return False
                End If
            Next

            '#7859-Add in request
            Dim iRow As Integer
            For iRow = 0 To grVwPoa.RowCount - 1
                Dim oRow As PoaDetail = TryCast(TryCast(grVwPoa.DataSource, System.Collections.IEnumerable).Cast(Of Object)().ElementAtOrDefault(iRow), PoaDetail)
                If (String.IsNullOrEmpty(oRow.PoaId)) Then
                    moCcmTooltip.ShowToolTip(CommonConstants.POA_ID_MISSING, grVwPoa, iRow, colPoaId, SystemIcons.Information.ToBitmap())
                    Return False
                End If

            Next

            ' Activation Date R4
            Dim rowcount As Integer
            For rowcount = 0 To grVwPoa.RowCount - 1
                Dim dataofrow As PoaDetail = TryCast(TryCast(grVwPoa.DataSource, System.Collections.IEnumerable).Cast(Of Object)().ElementAtOrDefault(rowcount), PoaDetail)
                ' An activation date equal to Date.MinValue counts as missing.
                If String.IsNullOrEmpty(dataofrow.ActivationDt) Or dataofrow.ActivationDt.Equals(Date.MinValue) Then
                    moCcmTooltip.ShowToolTip(CommonConstants.ACTIVE_DATE, grVwPoa, rowcount, colActivationDt, SystemIcons.Information.ToBitmap())
                    Return False
                End If
            Next

        End If
        Return True

    End Function

    ''' <summary>
    ''' Save validity depends only on the POA grid checks.
    ''' </summary>
    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        If Not _ValidGrid() Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub grConPoa_ProcessGridKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grConPoa.ProcessGridKey
        ' Grid key handling goes to the shared AddRow, with _ValidGrid passed as its validation
        ' callback.
        AddRow(grVwPoa, e, False, False, True, Nothing, Nothing, AddressOf _ValidGrid, False, Nothing)
    End Sub

    Private Sub grConPoa_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grConPoa.MouseClick
        ' A right-click on a bound grid opens the popup menu with the delete-row item disabled; an
        ' unbound grid shows no menu.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            If (TryCast(sender, DevExpress.XtraGrid.GridControl).DataSource Is Nothing) Then Return
            butDelRow.Enabled = False
            PopupMenu1.ShowPopup(sender.PointToScreen(New Point(e.X, e.Y)))
        End If
    End Sub

    Public Overloads Sub AddRow() Implements IGridOperations.AddRow
        ' Same AddRow call as the key handler, but with Nothing in place of a key event.
        AddRow(grVwPoa, Nothing, False, False, True, Nothing, Nothing, AddressOf _ValidGrid, False, Nothing)
    End Sub

    Public Sub DeleteRow() Implements IGridOperations.DeleteRow

    End Sub

    Private Sub ctxtThirdPartyPan_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtThirdPartyPan.InvalidValue, ctxtNewPanNo.InvalidValue
        ' Ignore stops the editor's default invalid-value handling, so the custom tooltip is the
        ' only message shown.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
        moCcmTooltip.ShowToolTip(sender, "Invalid PAN number.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
    End Sub

    Private Sub ctxtThirdPartyPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtThirdPartyPhone.KeyPress, ctxtThirdPartyMobile.KeyPress
        ' Phone and mobile share this handler; a rejected key is marked handled so the character
        ' never reaches the editor.
        If Not moCcmValidation.ValidateNumber(e, False, True) Then
            moCcmTooltip.ShowToolTip(sender, "Only numbers are allowed.", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Handled = True
        End If
    End Sub
End Class
