' Turns up to three items of a DevExpress LayoutControl into upper-case city, state and country
' editors that look up and fill one another from lookup tables. The constructor stores the layout
' items and the purpose. OnInitialise then builds the three TextEdits, swaps them into whichever
' items were given, and loads autocomplete lists through GetDataTable into per-instance cached
' tables. While the form runs, F2 opens a modal frmCommonSearch filtered by the neighbouring
' fields, and the pick is written back through AssignText; Tab checks the typed text against the
' lookup table through CheckLocationExists. Every query and column choice branches on
' LocationPurpose through CheckPurpose, and Dispose unhooks the key handlers and releases the
' tooltip control.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Public Class LocationTrio
    Implements IDisposable

    ''' <summary>
    ''' Decides in mctxt_KeyPress whether a typed character is accepted.
    ''' </summary>
    Private movalidation As clsValidate
    ''' <summary>
    ''' Shows both the rejected-character tooltip and the not-found message after a failed Tab
    ''' check; Dispose releases it.
    ''' </summary>
    Private moCCMTooltip As CCMToolTipCtrl

    Private mLocationPurpose As CCMDPBase.Depository
    ''' <summary>
    ''' Chooses every query, column list and fill rule through CheckPurpose. LD selects the ldbo
    ''' lookup tables, and any other value selects the description tables. Setting it after
    ''' construction does not rebuild the autocomplete lists.
    ''' </summary>
    Public Property LocationPurpose() As CCMDPBase.Depository
        Get
            Return mLocationPurpose
        End Get
        Set(ByVal value As CCMDPBase.Depository)
            mLocationPurpose = value
            ' NSDL is stored as CDSL, so reading the property back after setting NSDL gives CDSL,
            ' and NSDL takes every CDSL branch, including the skipped city lookup.
            If value.Equals(CCMDPBase.Depository.NSDL) Then
                Me.mLocationPurpose = CCMDPBase.Depository.CDSL
            End If
        End Set
    End Property

    'This is used to cache the data
    Public lokracountry As DataTable
    ''' <summary>
    ''' lokrastate holds the state list for either purpose and loLDcity the city list. loLDcountry
    ''' is filled only when AddAutoCompleteSrc gets pcoption "LD"; otherwise the country list goes
    ''' to lokracountry. Each cache is keyed by column name only, so once it is set its query is not
    ''' run again for this instance.
    ''' </summary>
    Public lokrastate As DataTable
    Public loLDcity As DataTable
    Public loLDcountry As DataTable

    ''' <summary>
    ''' All three are created in OnInitialise even when their layout item is Nothing, so code may
    ''' read or write an editor that is not on the form; the LayItem checks decide whether its text
    ''' may be used as a filter.
    ''' </summary>
    Private WithEvents mctxtCity As TextEdit
    Private WithEvents mctxtState As TextEdit
    Private WithEvents mctxtCountry As TextEdit


    ''' <summary>
    ''' Must be set before OnInitialise runs, because the editors take it as StyleController and the
    ''' placed ones are added to its Controls.
    ''' </summary>
    Public Property LayoutControlparent As LayoutControl
    Public Property LayItemCity As LayoutControlItem
    Public Property LayItemState As LayoutControlItem
    Public Property LayItemCountry As LayoutControlItem

    ''' <summary>
    ''' Reads whatever control the item holds now, which after construction is the swapped-in
    ''' editor. It throws NullReferenceException when the item is Nothing, as after the
    ''' parameterless constructor.
    ''' </summary>
    Public ReadOnly Property TxtEditCity As TextEdit
        Get
            Return TryCast(Me.LayItemCity.Control, TextEdit)
        End Get
    End Property

    Public ReadOnly Property TxtEditState As TextEdit
        Get
            Return TryCast(Me.LayItemState.Control, TextEdit)
        End Get
    End Property

    Public ReadOnly Property TxtEditCountry As TextEdit
        Get
            Return TryCast(Me.LayItemCountry.Control, TextEdit)
        End Get
    End Property
    ''' <summary>
    ''' Leaves every property Nothing and skips OnInitialise, so no editors are built.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores all the items before calling OnInitialise, because OnInitialise reads them. The
    ''' layout control must not be Nothing, while any item may be Nothing and is then skipped.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, ByVal pLayItemCity As LayoutControlItem, ByVal pLayItemState As LayoutControlItem, ByVal pLayItemCountry As LayoutControlItem, Optional ByVal pPurpose As CCMDPBase.Depository = CCMDPBase.Depository.LD)
        Me.LayoutControlparent = pLayoutCtrl
        Me.LayItemCity = pLayItemCity
        Me.LayItemState = pLayItemState
        Me.LayItemCountry = pLayItemCountry
        Me.LocationPurpose = pPurpose
        Call OnInitialise()
    End Sub

    ''' <summary>
    ''' Passes Nothing for the state item, so the state editor exists but is never placed.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, ByVal pLayItemCity As LayoutControlItem, ByVal pLayItemCountry As LayoutControlItem, Optional ByVal pPurpose As CCMDPBase.Depository = CCMDPBase.Depository.LD)
        Call Me.New(pLayoutCtrl, pLayItemCity, Nothing, pLayItemCountry, pPurpose)
    End Sub

    ''' <summary>
    ''' Only the city item is placed; state and country editors stay off the form.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, ByVal pLayItemCity As LayoutControlItem, Optional ByVal pPurpose As CCMDPBase.Depository = CCMDPBase.Depository.LD)
        Call Me.New(pLayoutCtrl, pLayItemCity, Nothing, Nothing, pPurpose)
    End Sub

    ''' <summary>
    ''' Order matters: the editors must exist before casing, style and handlers are set.
    ''' Autocomplete runs its queries here, filling the caches once per instance.
    ''' </summary>
    Private Sub OnInitialise()
        Me.movalidation = New clsValidate
        Me.moCCMTooltip = New CCMToolTipCtrl
        Me.mctxtCity = New TextEdit
        Me.mctxtState = New TextEdit
        Me.mctxtCountry = New TextEdit
        Call AssignCharCasing()
        Call AssignStyle()
        Call AddingHandler()
        Call AssignTxtToLayoutItem()
        Call AssignToolTip()
        Call AssignAutoCompleteSrc()
        Me.AssignNames()
    End Sub

    ''' <summary>
    ''' Each name is the field's own name, for example "mctxtCity", so the swapped-in controls get
    ''' fixed names.
    ''' </summary>
    Private Sub AssignNames()
        mctxtCity.Name = NameOf(mctxtCity)
        mctxtState.Name = NameOf(mctxtState)
        mctxtCountry.Name = NameOf(mctxtCountry)

    End Sub

    Private Sub AssignAutoCompleteSrc()
        Me.AddAutoCompleteSrc(Me.mctxtCity, GetCityQuery(), "CITY")
        Me.AddAutoCompleteSrc(Me.mctxtState, GetStateQuery(), "STATE")
        Me.AddAutoCompleteSrc(Me.mctxtCountry, GetCountryQuery(), "COUNTRY")
    End Sub

    ''' <summary>
    ''' Upper casing of typed text matches the upper(trim(...)) comparisons built in the Tab checks.
    ''' </summary>
    Private Sub AssignCharCasing()
        Me.mctxtCity.Properties.CharacterCasing = CharacterCasing.Upper
        Me.mctxtState.Properties.CharacterCasing = CharacterCasing.Upper
        Me.mctxtCountry.Properties.CharacterCasing = CharacterCasing.Upper
    End Sub

    Private Sub AssignToolTip()
        Me.mctxtCity.ToolTip = " Press F2 for search "
        Me.mctxtState.ToolTip = " Press F2 for search "
        Me.mctxtCountry.ToolTip = " Press F2 for search "
    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate batch the swaps into one relayout. An item given as Nothing gets
    ''' no editor, though the editor object still exists.
    ''' </summary>
    Private Sub AssignTxtToLayoutItem()
        Me.LayoutControlparent.BeginUpdate()
        If Me.LayItemCity IsNot Nothing Then
            Call AssignTxtToCtrlItem_Common(Me.mctxtCity, Me.LayItemCity)
        End If
        If Me.LayItemState IsNot Nothing Then
            Call AssignTxtToCtrlItem_Common(Me.mctxtState, Me.LayItemState)
        End If
        If Me.LayItemCountry IsNot Nothing Then
            Call AssignTxtToCtrlItem_Common(Me.mctxtCountry, Me.LayItemCountry)
        End If

        Me.LayoutControlparent.EndUpdate()

    End Sub


    ''' <summary>
    ''' Copies the placeholder's size, takes its place in both the Controls collection and the item,
    ''' then disposes it. The item must already hold a control, or the Size read throws; the old
    ''' control is captured before the item's Control is replaced.
    ''' </summary>
    Private Sub AssignTxtToCtrlItem_Common(ByVal pTxt As TextEdit, ByVal pLayItem As LayoutControlItem)
        Dim lcOldCtrl As Control = pLayItem.Control
        pTxt.Size = pLayItem.Control.Size
        pTxt.StyleController = LayoutControlparent
        Me.LayoutControlparent.Controls.Remove(lcOldCtrl)
        Me.LayoutControlparent.Controls.Add(pTxt)
        pLayItem.Control = pTxt
        lcOldCtrl.Dispose()
    End Sub

    ''' <summary>
    ''' Also covers editors that are never placed.
    ''' </summary>
    Private Sub AssignStyle()
        Me.mctxtCity.StyleController = Me.LayoutControlparent
        Me.mctxtState.StyleController = Me.LayoutControlparent
        Me.mctxtCountry.StyleController = Me.LayoutControlparent
    End Sub

    ''' <summary>
    ''' All three editors share one PreviewKeyDown handler and one KeyPress handler, which work on
    ''' sender; F2 has a separate handler per field.
    ''' </summary>
    Private Sub AddingHandler()
        AddHandler Me.mctxtCity.KeyDown, AddressOf mctxtCity_Keydown
        AddHandler Me.mctxtState.KeyDown, AddressOf mctxtState_Keydown
        AddHandler Me.mctxtCountry.KeyDown, AddressOf mctxtCountry_Keydown
        AddHandler Me.mctxtCity.PreviewKeyDown, AddressOf mctxtLocation_PreviewKeyDown
        AddHandler Me.mctxtState.PreviewKeyDown, AddressOf mctxtLocation_PreviewKeyDown
        AddHandler Me.mctxtCountry.PreviewKeyDown, AddressOf mctxtLocation_PreviewKeyDown
        AddHandler Me.mctxtCity.KeyPress, AddressOf mctxt_KeyPress
        AddHandler Me.mctxtState.KeyPress, AddressOf mctxt_KeyPress
        AddHandler Me.mctxtCountry.KeyPress, AddressOf mctxt_KeyPress
    End Sub

    ''' <summary>
    ''' Mirrors AddingHandler; only Dispose calls it.
    ''' </summary>
    Private Sub RemoveHandlers()
        RemoveHandler Me.mctxtCity.KeyDown, AddressOf mctxtCity_Keydown
        RemoveHandler Me.mctxtState.KeyDown, AddressOf mctxtState_Keydown
        RemoveHandler Me.mctxtCountry.KeyDown, AddressOf mctxtCountry_Keydown
        RemoveHandler Me.mctxtCity.PreviewKeyDown, AddressOf mctxtLocation_PreviewKeyDown
        RemoveHandler Me.mctxtState.PreviewKeyDown, AddressOf mctxtLocation_PreviewKeyDown
        RemoveHandler Me.mctxtCountry.PreviewKeyDown, AddressOf mctxtLocation_PreviewKeyDown
        RemoveHandler Me.mctxtCity.KeyPress, AddressOf mctxt_KeyPress
        RemoveHandler Me.mctxtState.KeyPress, AddressOf mctxt_KeyPress
        RemoveHandler Me.mctxtCountry.KeyPress, AddressOf mctxt_KeyPress
    End Sub

    ''' <summary>
    ''' Blank or whitespace text skips the check, so tabbing out of an empty field never clears the
    ''' others. Which check runs is chosen by comparing pTxt with the three editors.
    ''' </summary>
    Private Sub OnPreviewKeyDown(ByRef pTxt As TextEdit)
        If pTxt.Text.Trim.Equals(String.Empty) Then Exit Sub

        If pTxt.Equals(Me.mctxtCity) Then
            Call OnCityPreviewKeyDown(pTxt)
        ElseIf pTxt.Equals(Me.mctxtState) Then
            Call OnStatePreviewKeyDown(pTxt)
        ElseIf pTxt.Equals(Me.mctxtCountry) Then
            Call OnCountryPreviewKeyDown(pTxt)
        End If
    End Sub
    Private Sub OnCityPreviewKeyDown(ByRef pTxt As TextEdit)
        ' CDSL has no city lookup query, so no city check is made.
        If Me.LocationPurpose.Equals(CCMDPBase.Depository.CDSL) Then Exit Sub

        Dim lcganzcspec As String
        ' Single quotes are doubled to keep the value inside the SQL literal, so O'HARE becomes
        ' 'O''HARE'. In LD the base query ends in a WHERE clause, so the filter begins with "and".
        lcganzcspec = CheckPurpose(" and upper(trim(ccity)) = '" & Replace(pTxt.Text.Trim, "'", "''") & "'", "")
        CheckLocationExists(pTxt, GetCityQuery, "No such City exists. ", lcganzcspec)
    End Sub
    Private Sub OnStatePreviewKeyDown(ByRef pTxt As TextEdit)
        Dim lcganzcspec As String
        ' LD matches the code column cstate and other purposes the description cstatedesc. For
        ' example, GOA typed in CDSL gives " and upper(trim(cstatedesc)) = 'GOA'".
        lcganzcspec = " and upper(trim(" & CheckPurpose("cstate", "cstatedesc") & ")) = '" & Replace(pTxt.Text.Trim, "'", "''") & "'"
        CheckLocationExists(pTxt, GetStateQuery(), "No such State exists. ", lcganzcspec)
    End Sub
    Private Sub OnCountryPreviewKeyDown(ByRef pTxt As TextEdit)
        Dim lcganzcspec As String
        ' Uses the same pattern for country: ccountry in LD, ccountrydesc otherwise.
        lcganzcspec = " and upper(trim(" & CheckPurpose("ccountry", "ccountrydesc") & ")) = '" & Replace(pTxt.Text.Trim, "'", "''") & "'"
        CheckLocationExists(pTxt, GetCountryQuery(), "No such Country exists. ", lcganzcspec)
    End Sub

    ''' <summary>
    ''' F2 city search, skipped for CDSL. A filled, placed state narrows the list; otherwise a
    ''' filled, placed country does, so the two filters are never applied together.
    ''' </summary>
    Private Sub OnCityKeydown()
        If Me.LocationPurpose.Equals(CCMDPBase.Depository.CDSL) Then Exit Sub
        Dim lcqry As String = GetCityQuery()

        If Not mctxtState.Text.Trim.Equals(String.Empty) AndAlso Me.LayItemState IsNot Nothing Then
            lcqry = lcqry & " and trim(cstate) = '" & Replace(Me.mctxtState.Text.Trim, "'", "''") & "'"
        ElseIf Not Me.mctxtCountry.Text.Trim.Equals(String.Empty) AndAlso Me.LayItemCountry IsNot Nothing Then
            lcqry = lcqry & " and trim(ccountry) = '" & Replace(Me.mctxtCountry.Text.Trim, "'", "''") & "'"
        End If

        ' The field list pairs caption§column entries separated by ¥, and the chosen row comes
        ' back as one ¥-separated string.
        Dim lcCommonValues As String() = Me.CommonKeyDown(lcqry, " Find : City ", "City§ccity¥State§cstate¥Country§ccountry", " Order by ccity ")

        ' An empty result string splits to a single empty element, so nothing is changed.
        If lcCommonValues(0).Equals(String.Empty) Then Exit Sub

        ' Overwrites all three fields, read as city, state and country in field-list order.
        Call Me.AssignText(lcCommonValues(0), lcCommonValues(1), lcCommonValues(2))
    End Sub

    Private Sub OnStateKeydown()
        Dim lcqry As String = GetStateQuery()

        ' Country narrows the state list only in LD, where the state table has a ccountry column.
        If Not Me.mctxtCountry.Text.Equals(String.Empty) AndAlso Me.LayItemCountry IsNot Nothing _
            AndAlso Me.LocationPurpose.Equals(CCMDPBase.Depository.LD) Then
            lcqry = lcqry & " and trim(ccountry) = '" & Replace(Me.mctxtCountry.Text.Trim, "'", "''") & "'"
        End If

        ' LD shows state, country and stamp state; other purposes show only the state description.
        Dim lcCommonValues As String() = CommonKeyDown(lcqry, "Find : State ", CheckPurpose("State§cstate¥Country§ccountry¥StampState§cstampstate", "State§cstatedesc"), CheckPurpose(" Order by cstate ", " order by cstatedesc "))
        If lcCommonValues(0).Equals(String.Empty) Then
            Exit Sub
        End If
        ' A multi-value result writes both state and country. A single value comes from the
        ' description list, and for CDSL AssignText then keeps the current country.
        If lcCommonValues.Length > 1 Then 'This means it is LD
            Call AssignText(Me.mctxtCity.Text, lcCommonValues(0), lcCommonValues(1))
        Else
            Call AssignText(Me.mctxtCity.Text, pcState:=lcCommonValues(0))
        End If
    End Sub

    ''' <summary>
    ''' Country search takes no filter from the other fields. City and state are kept and only the
    ''' country is replaced, by the code in LD and by the description otherwise.
    ''' </summary>
    Private Sub OnCountryKeydown()
        Dim lcqry As String = GetCountryQuery()

        Dim lcCommonValues As String() = CommonKeyDown(lcqry, "Find : Country ", CheckPurpose("Country§ccountry¥Description§cdescription", "Country§ccountrydesc"), CheckPurpose(" Order by ccountry ", " order by ccountrydesc "))

        If lcCommonValues(0).Equals(String.Empty) Then Exit Sub
        Call AssignText(Me.mctxtCity.Text, Me.mctxtState.Text, lcCommonValues(0))
    End Sub

    ''' <summary>
    ''' Missing values are handled by purpose. In LD a state or country left Nothing becomes empty,
    ''' while in CDSL it keeps the editor's current text; city becomes empty when Nothing in both.
    ''' For example, AssignText("PUNE") clears state and country in LD but leaves them in CDSL.
    ''' </summary>
    Private Sub AssignText(Optional ByVal pcCity As String = Nothing, Optional ByVal pcState As String = Nothing, Optional ByVal pcCountry As String = Nothing)
        pcCity = IIf(pcCity IsNot Nothing, pcCity, String.Empty)

        If Me.LocationPurpose.Equals(CCMDPBase.Depository.LD) Then
            pcState = IIf(pcState IsNot Nothing, pcState, String.Empty)
            pcCountry = IIf(pcCountry IsNot Nothing, pcCountry, String.Empty)
        ElseIf Me.LocationPurpose.Equals(CCMDPBase.Depository.CDSL) Then
            pcState = IIf(pcState IsNot Nothing, pcState, Me.mctxtState.Text)
            pcCountry = IIf(pcCountry IsNot Nothing, pcCountry, Me.mctxtCountry.Text)
        End If

        mctxtCity.Text = pcCity
        Me.mctxtState.Text = pcState
        Me.mctxtCountry.Text = pcCountry
    End Sub
    ''' <summary>
    ''' An empty query, as for the city outside LD, adds nothing. The table comes from the cache
    ''' chosen by pcValColName, or is fetched once and stored there. An unknown column name leaves
    ''' loDt Nothing, so no list is set.
    ''' </summary>
    Public Sub AddAutoCompleteSrc(ByRef pTxtEdit As TextEdit, ByVal pcQuery As String, ByVal pcValColName As String, Optional ByVal pcoption As String = Nothing)
        If pcQuery.Equals(String.Empty) Then Exit Sub
        Dim loDt As DataTable
        ' Under Option Compare Text these string comparisons ignore case, so "city" also picks the
        ' city cache.
        If pcValColName = "CITY" Then
            If loLDcity Is Nothing Then
                loDt = GetDataTable(pcQuery)
                loLDcity = loDt
            Else
                loDt = loLDcity
            End If
        End If

        If pcValColName = "STATE" Then
            If lokrastate Is Nothing Then
                loDt = GetDataTable(pcQuery)
                lokrastate = loDt
            Else
                loDt = lokrastate
            End If
        End If

        If pcValColName = "COUNTRY" Then
            ' Only pcoption "LD" uses loLDcountry. AssignAutoCompleteSrc passes none, so its
            ' country list is cached in lokracountry.
            If pcoption = "LD" Then
                If loLDcountry Is Nothing Then
                    loDt = GetDataTable(pcQuery)
                    loLDcountry = loDt
                Else
                    loDt = loLDcountry
                End If
            Else
                If lokracountry Is Nothing Then
                    loDt = GetDataTable(pcQuery)
                    lokracountry = loDt
                Else
                    loDt = lokracountry
                End If
            End If
        End If

        ' Each row's value in the named column becomes one suggestion. DataRow lookup by name
        ' finds the City, State and Country aliases despite the upper-case name. The queries
        ' exclude nulls in that column, so the cast to String holds.
        If loDt IsNot Nothing AndAlso loDt.Rows.Count > 0 Then
            Dim lcoAcsc As New AutoCompleteStringCollection
            Dim lcArr As String()
            lcArr = (From lcval As DataRow In loDt.Rows
                    Select lcval(pcValColName)).Cast(Of String).ToArray
            lcoAcsc.AddRange(lcArr)
            ' Autocomplete is set on the TextBox that the DevExpress editor wraps, so the mask box
            ' is cast to reach it.
            CType(pTxtEdit.MaskBox, TextBox).AutoCompleteCustomSource = lcoAcsc
            CType(pTxtEdit.MaskBox, TextBox).AutoCompleteMode = AutoCompleteMode.SuggestAppend
            CType(pTxtEdit.MaskBox, TextBox).AutoCompleteSource = AutoCompleteSource.CustomSource
        End If
    End Sub

#Region "Handlers"
    ''' <summary>
    ''' Only Tab runs the existence check; afterwards the editor is focused again.
    ''' </summary>
    Private Sub mctxtLocation_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        If Not e.KeyCode = Keys.Tab Then Exit Sub

        Me.OnPreviewKeyDown(sender)
        TryCast(sender, TextEdit).Focus()
    End Sub
    Private Sub mctxtCity_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not e.KeyCode = Keys.F2 Then Exit Sub

        Me.OnCityKeydown()
    End Sub
    ''' <summary>
    ''' Characters that clsValidate.ValidateCharacter rejects are swallowed by setting Handled, and
    ''' a tooltip explains why.
    ''' </summary>
    Private Sub mctxt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Me.movalidation.ValidateCharacter(e, False, True) Then
            e.Handled = True
            Me.moCCMTooltip.ShowToolTip(sender, "Enter only characters. ", Nothing, ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    Private Sub mctxtState_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not e.KeyCode = Keys.F2 Then Exit Sub

        Me.OnStateKeydown()
    End Sub

    Private Sub mctxtCountry_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not e.KeyCode = Keys.F2 Then Exit Sub

        Me.OnCountryKeydown()
    End Sub
#End Region

    ''' <summary>
    ''' Any purpose other than LD takes the second argument, so CDSL and NSDL, which is stored as
    ''' CDSL, share it. The result is an Object, converted at each caller.
    ''' </summary>
    Private Function CheckPurpose(ByVal pLdData As Object, ByVal pCDSLData As Object) As Object
        If Me.LocationPurpose.Equals(CCMDPBase.Depository.LD) Then Return pLdData
        Return pCDSLData
    End Function

    Private Function GetCityQuery() As String
        ' Outside LD the empty string makes AddAutoCompleteSrc skip the city list.
        Return CheckPurpose(" select ccity as City,cstate as State,ccountry as Country  from ldbo.tblcitylookup@CMLDLINK where trim(ccity) is not null ", "")
    End Function
    Private Function GetStateQuery() As String
        ' The State and Country aliases are the names that AddAutoCompleteSrc and
        ' CheckLocationExists read from each row.
        Return CheckPurpose(" select cstate as State,ccountry as Country,cstampstate as StampState from ldbo.tblstatelookup@CMLDLINK where trim(cstate) is not null ", _
                            " select trim(cstatedesc) as State from tblccmkrastates where trim(cstatedesc) is not null ")
    End Function

    Private Function GetCountryQuery() As String
        Return CheckPurpose(" select ccountry as Country,cdescription as Description from ldbo.tblcountrylookup@CMLDLINK  where trim(ccountry) is not null", _
                            " select trim(ccountrydesc) as Country from tblccmkracountry where trim(ccountrydesc) is not null")
    End Function

    ''' <summary>
    ''' Runs the base query plus the filter and copies the first returned row into the fields. A
    ''' city match fills all three fields; a state match also fills country only in LD; a country
    ''' match changes only the country. No row, or a Nothing table, clears the typed field, shows
    ''' pcMsg and refocuses the field.
    ''' </summary>
    Private Sub CheckLocationExists(ByRef pTxtEdit As TextEdit, ByVal pQuery As String, ByVal pcMsg As String, ByVal pcCondn As String)
        Dim lcqry As String = pQuery & pcCondn
        Dim loDt As DataTable = GetDataTable(lcqry)
        If loDt IsNot Nothing AndAlso loDt.Rows.Count > 0 Then
            If pTxtEdit.Equals(Me.mctxtCity) Then
                Call AssignText(CheckForNull(Of String)(loDt.Rows(0)("CITY")), CheckForNull(Of String)(loDt.Rows(0)("STATE")), CheckForNull(Of String)(loDt.Rows(0)("COUNTRY")))
            ElseIf pTxtEdit.Equals(Me.mctxtState) Then
                If mLocationPurpose.Equals(CCMDPBase.Depository.LD) Then
                    Call AssignText(Me.mctxtCity.Text, CheckForNull(Of String)(loDt.Rows(0)("STATE")), CheckForNull(Of String)(loDt.Rows(0)("COUNTRY")))
                Else
                    Call AssignText(Me.mctxtCity.Text, CheckForNull(Of String)(loDt.Rows(0)("STATE")), Me.mctxtCountry.Text)
                End If
            ElseIf pTxtEdit.Equals(Me.mctxtCountry) Then
                Call AssignText(Me.mctxtCity.Text, Me.mctxtState.Text, CheckForNull(Of String)(loDt.Rows(0)("COUNTRY")))
            End If
        Else
            pTxtEdit.Text = String.Empty
            Me.moCCMTooltip.ShowToolTip(pTxtEdit, pcMsg, Nothing, ToolTipLocation.LeftCenter, True)
            pTxtEdit.Focus()
        End If
    End Sub
    'Fetching the common key down
    Private Function CommonKeyDown(ByVal pcQuery As String, ByVal pcCaption As String, ByVal pcSearchList As String, ByVal pcOrderBy As String) As String()
        ' The search form runs modally, so its result is read only after the user closes it, and
        ' the form is disposed before the array is returned.
        Dim objfrmCommonSearch As New frmCommonSearch
        With objfrmCommonSearch
            pHelpon = ""
            .Text = pcCaption
            .StartPosition = FormStartPosition.CenterParent
            .SearchFiledsList = pcSearchList
            .SearchSQL = pcQuery
            .ctxtSreachText.Text.ToUpper()
            .OrderBy = pcOrderBy
            .ShowDialog()
        End With
        ' Gives one entry per returned field; for example, "A¥B¥C" becomes three entries.
        Dim lcRetValues As String() = Split(objfrmCommonSearch.pcSearchRetString, "¥")
        objfrmCommonSearch.Dispose()
        Return lcRetValues
    End Function

    'Dispose
    Private disposedValue As Boolean 'To detect redundant calls
    'IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue makes a second call do nothing. Handlers are removed only while the
        ' editors are still referenced. The editors are not disposed here, and the placed ones
        ' remain in LayoutControlparent.Controls.
        If Not Me.disposedValue Then
            If disposing Then
                Me.movalidation = Nothing
                If moCCMTooltip IsNot Nothing Then moCCMTooltip.Dispose()
                If mctxtCity IsNot Nothing Then Call RemoveHandlers()
                mctxtCity = Nothing
                mctxtState = Nothing
                mctxtCountry = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
