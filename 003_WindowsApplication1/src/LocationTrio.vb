' Swaps the editors inside up to four layout items (city, state, country, reason) for upper-casing
' text editors with auto-complete lists loaded from LD_CITY_MASTER and LD_REASON_MASTER, and keeps
' the location fields consistent with each other. Pressing Tab in city, state or country runs a
' lookup that either fills the related fields from the first matching row or clears the field and
' shows a tooltip. F2 in any field opens a search dialog, and the chosen row is written back
' through ReplaceAllValues. The Depository purpose picks between two sets of column names through
' NameOfTextBox. Option Compare Text makes the = string comparisons below ignore case.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Public Class LocationTrio
    Implements IDisposable

    ''' <summary>
    ''' Decides which typed characters CheckSplChr lets through.
    ''' </summary>
    Private clsValid As clsValidate
    Private toolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Backing field for LocationPurpose; the setter turns NSDL into CDSL, so this field never
    ''' holds NSDL.
    ''' </summary>
    Private mLocationPurpose As CCMDPBase.Depository

    ''' <summary>
    ''' Per-instance caches for the auto-complete tables. AddAutoCompleteSrc fills each one on its
    ''' first call and reuses it afterwards, even if a later query differs.
    ''' </summary>
    Public lokracountry As DataTable
    Public lokrastate As DataTable
    Public loLDcity As DataTable
    Public loLDcountry As DataTable
    Public loReason As DataTable
    ''' <summary>
    ''' Does no setup, so the editors and layout items stay unset and the members that use them
    ''' cannot run until they are assigned.
    ''' </summary>
    Public Sub New()
        ' Default constructor
    End Sub
    ''' <summary>
    ''' Any of the state, country or reason items may be Nothing, and only the items given are
    ''' replaced. The layout control is required, because ReplacelayoutControls calls it without a
    ''' null check.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, pLayItemCity As LayoutControlItem, pLayItemState As LayoutControlItem, pLayItemCountry As LayoutControlItem, Optional pPurpose As CCMDPBase.Depository = CCMDPBase.Depository.LD, Optional pLayItemReason As LayoutControlItem = Nothing)

        LayoutControlparent = pLayoutCtrl
        LayItemCity = pLayItemCity
        LayItemState = pLayItemState
        LayItemCountry = pLayItemCountry
        LayItemReason = pLayItemReason
        LocationPurpose = pPurpose

        ' Must run after the properties above are set, because the replacement and the
        ' purpose-dependent queries read them.
        InitializeLocationTextEdit()
    End Sub
    ''' <summary>
    ''' City and country only; state and reason are left out.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, pLayItemCity As LayoutControlItem, pLayItemCountry As LayoutControlItem, Optional pPurpose As CCMDPBase.Depository = CCMDPBase.Depository.LD)
        Me.New(pLayoutCtrl, pLayItemCity, Nothing, pLayItemCountry, pPurpose, Nothing)
    End Sub

    ''' <summary>
    ''' City only.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, pLayItemCity As LayoutControlItem, Optional pPurpose As CCMDPBase.Depository = CCMDPBase.Depository.LD)
        Me.New(pLayoutCtrl, pLayItemCity, Nothing, Nothing, pPurpose, Nothing)
    End Sub
    ''' <summary>
    ''' Reason only. Passing Nothing for the purpose gives the enum's default value, not the LD
    ''' default of the optional parameter.
    ''' </summary>
    Public Sub New(ByVal pLayoutCtrl As LayoutControl, pLayItemReason As LayoutControlItem)
        Me.New(pLayoutCtrl, Nothing, Nothing, Nothing, Nothing, pLayItemReason)
    End Sub
    Public Property LocationPurpose As CCMDPBase.Depository
        Get
            Return mLocationPurpose
        End Get
        Set(value As CCMDPBase.Depository)
            mLocationPurpose = value
            ' NSDL is stored as CDSL, so all later checks treat both the same way. Reading the
            ' property back after setting NSDL returns CDSL.
            If value.Equals(CCMDPBase.Depository.NSDL) Then
                mLocationPurpose = CCMDPBase.Depository.CDSL
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared WithEvents, but their handlers are attached with AddHandler in SetUserTxtEvent and
    ''' detached in RemoveUserTxtEvent.
    ''' </summary>
    Private WithEvents mctxtCity As TextEdit
    Private WithEvents mctxtState As TextEdit
    Private WithEvents mctxtCountry As TextEdit
    Private WithEvents mctxtReason As TextEdit
    Public Property LayoutControlparent As LayoutControl
    Public Property LayItemCity As LayoutControlItem
    Public Property LayItemState As LayoutControlItem
    Public Property LayItemCountry As LayoutControlItem
    Public Property LayItemReason As LayoutControlItem
    ''' <summary>
    ''' Returns whatever control the item holds, which after construction is the replacement editor.
    ''' The matching item must not be Nothing, or reading this property fails.
    ''' </summary>
    Public ReadOnly Property TxtEditCity As TextEdit
        Get
            Return TryCast(LayItemCity.Control, TextEdit)
        End Get
    End Property
    Public ReadOnly Property TxtEditState As TextEdit
        Get
            Return TryCast(LayItemState.Control, TextEdit)
        End Get
    End Property
    Public ReadOnly Property TxtEditCountry As TextEdit
        Get
            Return TryCast(LayItemCountry.Control, TextEdit)
        End Get
    End Property
    Public ReadOnly Property TxtEditReason As TextEdit
        Get
            Return TryCast(LayItemReason.Control, TextEdit)
        End Get
    End Property
    ''' <summary>
    ''' Creates all four editors even when a layout item is missing, so auto-complete queries run
    ''' for every field whatever the layout holds.
    ''' </summary>
    Private Sub InitializeLocationTextEdit()

        clsValid = New clsValidate
        toolTip = New CCMToolTipCtrl

        mctxtCity = New TextEdit()
        mctxtState = New TextEdit()
        mctxtCountry = New TextEdit()
        mctxtReason = New TextEdit()

        mctxtReason.ReadOnly = False


        ' Handlers are attached before the editors are placed into the layout. Auto-complete lists
        ' and names are set last.
        SetCharCasing()
        SetLayoutControlStyle()
        SetUserTxtEvent()
        ReplacelayoutControls()
        SetToolTipText()
        AddAutocomplete()
        SetControlName()

    End Sub

    ''' <summary>
    ''' Names come from NameOf, so each editor is named after its field, for example "mctxtCity".
    ''' </summary>
    Private Sub SetControlName()
        mctxtCity.Name = NameOf(mctxtCity)
        mctxtState.Name = NameOf(mctxtState)
        mctxtCountry.Name = NameOf(mctxtCountry)
        mctxtReason.Name = NameOf(mctxtReason)
    End Sub

    ''' <summary>
    ''' None of these calls passes pcoption, so the country field always uses the non-"LD" branch
    ''' and the lokracountry cache.
    ''' </summary>
    Private Sub AddAutocomplete()
        AddAutoCompleteSrc(mctxtCity, GetCityQuery(), NameOf(mctxtCity))
        AddAutoCompleteSrc(mctxtState, GetStateQuery(), NameOf(mctxtState))
        AddAutoCompleteSrc(mctxtCountry, GetCountryQuery(), NameOf(mctxtCountry))
        AddAutoCompleteSrc(mctxtReason, GetReasonQuery(), NameOf(mctxtReason))
    End Sub

    ''' <summary>
    ''' Typed letters are upper-cased on entry.
    ''' </summary>
    Private Sub SetCharCasing()
        mctxtCity.Properties.CharacterCasing = CharacterCasing.Upper
        mctxtState.Properties.CharacterCasing = CharacterCasing.Upper
        mctxtCountry.Properties.CharacterCasing = CharacterCasing.Upper
        mctxtReason.Properties.CharacterCasing = CharacterCasing.Upper
    End Sub

    Private Sub SetToolTipText()
        mctxtCity.ToolTip = "MexEnter=>1}> =>"
        mctxtState.ToolTip = "MexEnter=>1}> =>"
        mctxtCountry.ToolTip = "MexEnter=>1}> =>"
        mctxtReason.ToolTip = "MexEnter=>1}> =>"
    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate group the swaps so the layout is recalculated once, not after each
    ''' item.
    ''' </summary>
    Private Sub ReplacelayoutControls()
        LayoutControlparent.BeginUpdate()
        If LayItemCity IsNot Nothing Then ReplaceControl(mctxtCity, LayItemCity)
        If LayItemState IsNot Nothing Then ReplaceControl(mctxtState, LayItemState)
        If LayItemCountry IsNot Nothing Then ReplaceControl(mctxtCountry, LayItemCountry)
        If LayItemReason IsNot Nothing Then ReplaceControl(mctxtReason, LayItemReason)
        LayoutControlparent.EndUpdate()
    End Sub

    ''' <summary>
    ''' The new editor takes the old control's size and the layout's styling. It then takes the old
    ''' control's place in both the layout's Controls collection and the item.
    ''' </summary>
    Private Sub ReplaceControl(ByVal pNewTxtEdit As TextEdit, pLayItem As LayoutControlItem)

        ' The old control is captured first, because after the item is pointed at the new editor
        ' this is the only remaining reference that can dispose it.
        Dim tmpmctx As Control = pLayItem.Control

        pNewTxtEdit.Size = pLayItem.Control.Size
        pNewTxtEdit.StyleController = LayoutControlparent
        LayoutControlparent.Controls.Remove(tmpmctx)
        LayoutControlparent.Controls.Add(pNewTxtEdit)
        pLayItem.Control = pNewTxtEdit
        tmpmctx.Dispose()

    End Sub

    ''' <summary>
    ''' Replaced editors also get their style controller in ReplaceControl; this covers all four,
    ''' including ones never placed.
    ''' </summary>
    Private Sub SetLayoutControlStyle()
        mctxtCity.StyleController = LayoutControlparent
        mctxtState.StyleController = LayoutControlparent
        mctxtCountry.StyleController = LayoutControlparent
        mctxtReason.StyleController = LayoutControlparent
    End Sub

    ''' <summary>
    ''' Each field has its own KeyDown handler, which picks the search dialog that F2 opens.
    ''' </summary>
    Private Sub SetUserTxtEvent()

        AddHandler mctxtCity.KeyDown, AddressOf UI_KeyDown
        AddHandler mctxtState.KeyDown, AddressOf UI_KeyDown2
        AddHandler mctxtCountry.KeyDown, AddressOf UI_KeyDown3
        AddHandler mctxtReason.KeyDown, AddressOf UI_KeyDown4

        ' Tab validation and the character filter are attached only to the three location fields,
        ' so the reason field is neither validated nor filtered.
        AddHandler mctxtCity.PreviewKeyDown, AddressOf UI_PreviewKeyDown
        AddHandler mctxtState.PreviewKeyDown, AddressOf UI_PreviewKeyDown
        AddHandler mctxtCountry.PreviewKeyDown, AddressOf UI_PreviewKeyDown

        AddHandler mctxtCity.KeyPress, AddressOf CheckSplChr
        AddHandler mctxtState.KeyPress, AddressOf CheckSplChr
        AddHandler mctxtCountry.KeyPress, AddressOf CheckSplChr

    End Sub
    ''' <summary>
    ''' Mirrors SetUserTxtEvent handler for handler, and must run while the editor fields still
    ''' reference the live editors.
    ''' </summary>
    Private Sub RemoveUserTxtEvent()
        RemoveHandler mctxtCity.KeyDown, AddressOf UI_KeyDown
        RemoveHandler mctxtState.KeyDown, AddressOf UI_KeyDown2
        RemoveHandler mctxtCountry.KeyDown, AddressOf UI_KeyDown3
        RemoveHandler mctxtReason.KeyDown, AddressOf UI_KeyDown4

        RemoveHandler mctxtCity.PreviewKeyDown, AddressOf UI_PreviewKeyDown
        RemoveHandler mctxtState.PreviewKeyDown, AddressOf UI_PreviewKeyDown
        RemoveHandler mctxtCountry.PreviewKeyDown, AddressOf UI_PreviewKeyDown

        RemoveHandler mctxtCity.KeyPress, AddressOf CheckSplChr
        RemoveHandler mctxtState.KeyPress, AddressOf CheckSplChr
        RemoveHandler mctxtCountry.KeyPress, AddressOf CheckSplChr

    End Sub
#Region "event"

    ''' <summary>
    ''' Reacts only to Tab. It validates the field being left and then calls Focus on that same
    ''' field.
    ''' </summary>
    Private Sub UI_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode <> Keys.Tab Then Exit Sub
        ValidateLocationTextEdit(sender)
        TryCast(sender, TextEdit).Focus()


    End Sub

    ''' <summary>
    ''' F2 in the city field opens the city search.
    ''' </summary>
    Private Sub UI_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.F2 Then
            SearchCity()
        End If
    End Sub

    ''' <summary>
    ''' When ValidateCharacter rejects the key press, setting Handled drops the character and a
    ''' tooltip appears on the field.
    ''' </summary>
    Private Sub CheckSplChr(sender As Object, e As KeyPressEventArgs)

        If Not clsValid.ValidateCharacter(e, False, True) Then
            e.Handled = True
            toolTip.ShowToolTip(sender, "MexEnter=>1}> =>")
        End If


    End Sub
    Private Sub UI_KeyDown2(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.F2 Then
            SearchState()
        End If
    End Sub
    Private Sub UI_KeyDown3(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.F2 Then
            SearchCountry()
        End If
    End Sub
    Private Sub UI_KeyDown4(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.F2 Then
            SearchReason()
        End If
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only field is accepted without a lookup. The editor's identity picks
    ''' which check runs, and any other editor is ignored.
    ''' </summary>
    Private Sub ValidateLocationTextEdit(ByRef sender As TextEdit)

        If sender.Text.Trim.Equals(String.Empty) Then Exit Sub

        If sender.Equals(mctxtCity) Then

            ValidateCity(sender)

        ElseIf sender.Equals(mctxtState) Then
            ValidateState(sender)
        ElseIf sender.Equals(mctxtCountry) Then
            ValidateCountry(sender)
        End If
    End Sub

    ''' <summary>
    ''' Under CDSL the city is never looked up, so any typed city is accepted. Otherwise the exact
    ''' trimmed text is matched against CTPS_CITY_NAME.
    ''' </summary>
    Private Sub ValidateCity(ByRef sender As TextEdit)
        If LocationPurpose.Equals(CCMDPBase.Depository.CDSL) Then   'for CDSL cuttoff condition
            Exit Sub
        End If

        ' Single quotes are doubled so a name such as O'NEIL becomes O''NEIL inside the SQL
        ' literal.
        Dim lcQuery As String = " where CTPS_CITY_NAME ='" & sender.Text.Trim.Replace("'", "''") & "'"

        AddValidationResult(sender,
                             GetCityQuery(),
                             "City :{0} /State :{1} roi Country :{2}- Not Found",
                             lcQuery
                             )

    End Sub

    ''' <summary>
    ''' The column name in the WHERE clause depends on the purpose. LD filters on a column named
    ''' mctxtState, which matches what GetStateQuery selects for LD; other purposes use
    ''' CTPS_STATE_NAME.
    ''' </summary>
    Private Sub ValidateState(ByRef sender As TextEdit)
        Dim lcQuery As String = " where " & NameOfTextBox(NameOf(mctxtState), "CTPS_STATE_NAME") &
                                " ='" & sender.Text.Trim.Replace("'", "''") & "'"

        AddValidationResult(sender,
                            GetStateQuery(),
                            "State :{1}/Country : {2}- Not Found",
                            lcQuery
                            )


    End Sub
    ''' <summary>
    ''' Same pattern as ValidateState, with LD filtering on a column named mctxtCountry and other
    ''' purposes on CTPS_CNTY_NAME.
    ''' </summary>
    Private Sub ValidateCountry(ByRef sender As TextEdit)

        Dim lcQuery As String = " where " & NameOfTextBox(NameOf(mctxtCountry), "CTPS_CNTY_NAME") &
                                " ='" & sender.Text.Trim.Replace("'", "''") & "'"
        AddValidationResult(sender,
                                 GetCountryQuery(),
                                 "Country : {2}- Not Found",
                                 lcQuery
                                 )



    End Sub

#End Region

#Region "draw"

    ''' <summary>
    ''' Returns the first argument for LD and the second for any other purpose. For example,
    ''' NameOfTextBox("mctxtState", "CTPS_STATE_NAME") gives "mctxtState" under LD and
    ''' "CTPS_STATE_NAME" under CDSL.
    ''' </summary>
    Private Function NameOfTextBox(caseName As Object, caseCDSL As Object) As Object
        If LocationPurpose.Equals(CCMDPBase.Depository.LD) Then
            Return caseName
        Else
            Return caseCDSL
        End If
    End Function


    ''' <summary>
    ''' Same for every purpose. It selects all three columns that AddValidationResult reads when a
    ''' city matches.
    ''' </summary>
    Private Function GetCityQuery() As String

        Return "Select CTPS_CITY_NAME , CTPS_STATE_NAME, CTPS_CNTY_NAME from LD_CITY_MASTER"


    End Function
    ''' <summary>
    ''' Under LD the selected column names are the editor names, mctxtState and mctxtCountry, and
    ''' the code reading the results uses those same names.
    ''' </summary>
    Private Function GetStateQuery() As String

        Return NameOfTextBox("Select " & NameOf(mctxtState) & " , " & NameOf(mctxtCountry) & " from LD_CITY_MASTER",
                             "Select CTPS_STATE_NAME , CTPS_CNTY_NAME from LD_CITY_MASTER")

    End Function

    Private Function GetCountryQuery() As String

        Return NameOfTextBox("Select " & NameOf(mctxtCountry) & " from LD_CITY_MASTER",
                             "Select CTPS_CNTY_NAME from LD_CITY_MASTER")

    End Function

    ''' <summary>
    ''' Same query for every purpose.
    ''' </summary>
    Private Function GetReasonQuery() As String

        Return "Select CTRS_REASON_DP  from LD_REASON_MASTER"
    End Function

    ''' <summary>
    ''' Appends the WHERE clause to the base query, runs it, and acts on the first row only. When
    ''' several rows match, the rest are ignored.
    ''' </summary>
    Private Sub AddValidationResult(ByRef sender As TextEdit, ByVal pQuery As String, ByVal ptoolTipText As String, validationQuery As String)
        Dim llcityQuery As String = pQuery + validationQuery
        ' When encryption is on, spaces and a fresh Rnd() value are appended, and the value is
        ' kept in CommonFunctions.Rnd1. The query is logged before and after EncryptSql.
        ' AddAutoCompleteSrc does the same steps.
        If CommonFunctions.AllowEncrypt = "Y" Then
            CommonFunctions.Rnd1 = Rnd()
            llcityQuery = llcityQuery & "                    " & CommonFunctions.Rnd1
            Logger.WriteLog(LogCategory.Message, "Unencrypted SQL => " & llcityQuery)
            llcityQuery = CommonCryptoEngine.EncryptSql(llcityQuery, "AutoCompleteSrc")
            Logger.WriteLog(LogCategory.Message, "Encrypted SQL => " & llcityQuery)
        End If
        ' The AllowEncrypt flag is passed along so the executor knows whether the text is
        ' encrypted.
        Dim ldCity As DataTable = CommonFunctions.ExecuteSelectQuery(llcityQuery, CommonFunctions.AllowEncrypt)

        ' A match rewrites the fields through ReplaceAllValues. What is copied depends on which
        ' field was validated: a city fills all three, a state keeps the city, and a country keeps
        ' city and state.
        If ldCity IsNot Nothing AndAlso ldCity.Rows.Count > 0 Then
            If sender.Equals(mctxtCity) Then
                ReplaceAllValues(CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)("CTPS_CITY_NAME")),
                                 CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)("CTPS_STATE_NAME")),
                                 CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)("CTPS_CNTY_NAME")), Nothing)
            ElseIf sender.Equals(mctxtState) Then
                ' Under LD the state query returns columns named after the editors, so they are
                ' read by those names. Under CDSL only the state comes from the row and the
                ' current country text is kept.
                If mLocationPurpose.Equals(CCMDPBase.Depository.LD) Then
                    ReplaceAllValues(mctxtCity.Text, CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)(NameOf(mctxtState))),
                                     CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)(NameOf(mctxtCountry))), Nothing)
                Else
                    ReplaceAllValues(mctxtCity.Text, CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)("CTPS_STATE_NAME")),
                                     mctxtCountry.Text, Nothing)
                End If
            ElseIf sender.Equals(mctxtCountry) Then
                ReplaceAllValues(mctxtCity.Text, mctxtState.Text,
                                 CommonFunctions.NullToEmpty(Of String)(ldCity.Rows(0)(CStr(NameOfTextBox(NameOf(mctxtCountry), "CTPS_CNTY_NAME")))), Nothing)
            End If
        Else
            ' No match or a failed query clears the field, shows the given message as a tooltip,
            ' and puts focus back on the field.
            sender.Text = String.Empty
            toolTip.ShowToolTip(sender, ptoolTipText)
            sender.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog modally and splits its comma-separated return string into
    ''' parts. If nothing was chosen, VB Split of an empty string gives one empty element, which is
    ''' what callers test for.
    ''' </summary>
    Private Function SearchFromList(ByVal pcQuery As String, ByVal pcTitle As String, ByVal pcFields As String, ByVal pcOrderBy As String) As String()
        Dim frmSearch As New frmCommonSearch
        With frmSearch
            ' Clears the shared search string before the dialog opens, so a value from an earlier
            ' search does not carry over.
            CommonFunctions.gcSearchString = ""
            .Text = pcTitle
            .StartPosition = FormStartPosition.CenterParent
            .SearchFiledsList = pcFields
            .SearchSQL = pcQuery
            .ctxtSreachText.Text.ToUpper()
            .OrderBy = pcOrderBy
            Dim result As DialogResult = .ShowDialog()
        End With
        ' The dialog's result is read after ShowDialog returns and before Dispose, because
        ' disposing first would lose access to the form.
        Dim retString() As String = Split(frmSearch.pcSearchRetString, ",", -1, CompareMethod.Text)
        frmSearch.Dispose()
        Return retString
    End Function

    ''' <summary>
    ''' Skipped entirely under CDSL. Otherwise it lists cities, narrowed by the current state if
    ''' there is a state field and it has text, or else by the current country.
    ''' </summary>
    Private Sub SearchCity()
        If LocationPurpose.Equals(CCMDPBase.Depository.CDSL) Then   'for CDSL cuttoff condition
            Exit Sub
        End If
        Dim lcQuery As String = GetCityQuery()

        ' The state takes priority: with both state and country filled, only the state filter is
        ' applied.
        If Not mctxtState.Text.Trim.Equals(String.Empty) AndAlso Not LayItemState Is Nothing Then
            lcQuery += " where CTPS_STATE_NAME ='" & mctxtState.Text.Trim.Replace("'", "''") & "'"
        ElseIf Not mctxtCountry.Text.Trim.Equals(String.Empty) AndAlso LayItemCountry IsNot Nothing Then
            lcQuery += " where CTPS_CNTY_NAME ='" & mctxtCountry.Text.Trim.Replace("'", "''") & "'"
        End If

        Dim retString() As String = SearchFromList(lcQuery, "City/State/Country Search",
                                    "CTPS_CITY_NAME,CTPS_STATE_NAME/CTPS_CNTY_NAME,CTPS_CNTY_NAME/",
                                    "CTPS_Cnty_Name,CTPS_State_Name,ctps_city_name")

        ' An empty first part means the dialog was closed without a choice, so the fields are left
        ' as they were.
        If retString(0).Equals(String.Empty) Then
            Exit Sub
        End If

        ' Expects city, state and country in that order, and overwrites all three.
        ReplaceAllValues(retString(0), retString(1), retString(2), Nothing)

    End Sub

    ''' <summary>
    ''' Under LD, a filled country narrows the list to that country's states. Other purposes always
    ''' list every state.
    ''' </summary>
    Private Sub SearchState()

        Dim lcQuery As String = GetStateQuery()
        ' The country text is compared untrimmed here but trimmed when put into the filter, so a
        ' country of only spaces still adds a filter.
        If (Not mctxtCountry.Text.Equals(String.Empty)) AndAlso
            LayItemCountry IsNot Nothing AndAlso
            LocationPurpose.Equals(CCMDPBase.Depository.LD) Then  'state search on country basis
            lcQuery &= " where CTPS_CNTY_NAME ='" & mctxtCountry.Text.Trim.Replace("'", "''") & "'"
        End If
        Dim retString() As String = SearchFromList(lcQuery, "State/Country Search",
                                    NameOfTextBox(NameOf(mctxtState) & "," & NameOf(mctxtCountry), "CTPS_STATE_NAME,CTPS_CNTY_NAME"),
                                     NameOfTextBox(NameOf(mctxtState), "CTPS_STATE_NAME"))

        If retString(0).Equals(String.Empty) Then
            Exit Sub
        End If

        ' With two or more parts the city is kept and state and country are taken from the result.
        ' With a single part only the state is set.
        If retString.Length > 1 Then
            ReplaceAllValues(mctxtCity.Text, retString(0), retString(1), Nothing)
        Else
            ' Passing Nothing clears the city. Under LD it also clears the country, while under
            ' CDSL the country keeps its current text.
            ReplaceAllValues(Nothing, retString(0), Nothing, Nothing)
        End If


    End Sub
    ''' <summary>
    ''' Lists countries with no filter, then keeps city and state and replaces only the country.
    ''' </summary>
    Private Sub SearchCountry()

        Dim lcQuery As String = GetCountryQuery()
        Dim retString() As String = SearchFromList(lcQuery, "Country Search",
                                          NameOfTextBox(NameOf(mctxtState) & "," & NameOf(mctxtCountry), "CTPS_STATE_NAME,CTPS_CNTY_NAME"),
                                       NameOfTextBox(NameOf(mctxtCountry), "CTPS_CNTY_NAME"))

        If retString(0).Equals(String.Empty) Then
            Exit Sub
        End If

        ReplaceAllValues(mctxtCity.Text, mctxtState.Text, retString(0), Nothing)


    End Sub

    ''' <summary>
    ''' A chosen reason is passed alone and is appended to any reason already entered.
    ''' </summary>
    Private Sub SearchReason()

        Dim lcQuery As String = GetReasonQuery()
        Dim retString() As String = SearchFromList(lcQuery, "Reason Search",
                                    NameOfTextBox("CTRS_REASON_DP", "CTRS_REASON_DP"),
                                    NameOfTextBox("CTRS_REASON_DP", "CTRS_REASON_DP"))

        If retString(0).Equals(String.Empty) Then
            Exit Sub
        End If

        ReplaceAllValues(Nothing, Nothing, Nothing, retString(0))


    End Sub


    ''' <summary>
    ''' Writes all three location fields every time. What an omitted (Nothing) value becomes depends
    ''' on the purpose.
    ''' </summary>
    Private Sub ReplaceAllValues(Optional pcCity As String = Nothing, Optional pcState As String = Nothing, Optional pcCountry As String = Nothing, Optional pcReason As String = Nothing)
        ' A missing city always becomes empty.
        pcCity = IIf(pcCity IsNot Nothing, pcCity, String.Empty)
        'pcState as scope for the all depositry will have state and coutry
        If LocationPurpose.Equals(CCMDPBase.Depository.LD) Then
            ' Under LD a missing state or country clears the field.
            pcState = IIf(pcState IsNot Nothing, pcState, String.Empty)
            pcCountry = IIf(pcCountry IsNot Nothing, pcCountry, String.Empty)
        ElseIf LocationPurpose.Equals(CCMDPBase.Depository.CDSL) Then
            ' Under CDSL a missing state or country keeps the field's current text.
            pcState = IIf(pcState IsNot Nothing, pcState, mctxtState.Text)
            pcCountry = IIf(pcCountry IsNot Nothing, pcCountry, mctxtCountry.Text)
        End If

        mctxtCity.Text = pcCity
        mctxtState.Text = pcState
        mctxtCountry.Text = pcCountry

        ' An empty reason field takes the new reason. A filled one gets it appended after "|", so
        ' "A" followed by a pick of "B" becomes "A|B". Nothing leaves the reason untouched.
        If mctxtReason.Text.Trim = "" Then
            If pcReason IsNot Nothing Then
                mctxtReason.Text = pcReason.Trim
            End If
        ElseIf pcReason IsNot Nothing Then
            mctxtReason.Text = mctxtReason.Text.Trim + "|" + pcReason.Trim
        End If


    End Sub
#End Region


    ''' <summary>
    ''' Loads one column of values into the editor's inner mask box as a suggest-and-append list.
    ''' pcValColName must be one of the four editor names, otherwise no table is chosen and nothing
    ''' is set.
    ''' </summary>
    Public Sub AddAutoCompleteSrc(ByRef pTxtEdit As TextEdit, ByVal pcQuery As String, ByVal pcValColName As String, Optional pcoption As String = Nothing)

        ' An empty query skips the field without touching its current list.
        If pcQuery.Equals(String.Empty) Then
            Exit Sub
        End If
        If CommonFunctions.AllowEncrypt = "Y" Then
            CommonFunctions.Rnd1 = Rnd()
            pcQuery = pcQuery & "                    " & CommonFunctions.Rnd1
            Logger.WriteLog(LogCategory.Message, "Unencrypted SQL => " & pcQuery)
            pcQuery = CommonCryptoEngine.EncryptSql(pcQuery, "AutoCompleteSrc")
            Logger.WriteLog(LogCategory.Message, "Encrypted SQL => " & pcQuery)
        End If
        ' Each field's table is fetched once per instance and then reused. Because the constructor
        ' runs this for every field, later calls for the same field reuse the first result even if
        ' given a different query.
        Dim orecords As DataTable
        If pcValColName = NameOf(mctxtCity) Then
            If loLDcity Is Nothing Then
                orecords = CommonFunctions.ExecuteSelectQuery(pcQuery, CommonFunctions.AllowEncrypt)
                loLDcity = orecords
            Else
                orecords = loLDcity
            End If
        End If
        If pcValColName = NameOf(mctxtState) Then
            If lokrastate Is Nothing Then
                orecords = CommonFunctions.ExecuteSelectQuery(pcQuery, CommonFunctions.AllowEncrypt)
                lokrastate = orecords
            Else
                orecords = lokrastate
            End If
        End If
        If pcValColName = NameOf(mctxtReason) Then
            If loReason Is Nothing Then
                orecords = CommonFunctions.ExecuteSelectQuery(pcQuery, CommonFunctions.AllowEncrypt)
                loReason = orecords
            Else
                orecords = loReason
            End If
        End If
        If pcValColName = NameOf(mctxtCountry) Then
            ' "LD" uses the loLDcountry cache and anything else, including an omitted option, uses
            ' lokracountry.
            If pcoption = "LD" Then
                If loLDcountry Is Nothing Then
                    orecords = CommonFunctions.ExecuteSelectQuery(pcQuery, CommonFunctions.AllowEncrypt)
                    loLDcountry = orecords
                Else
                    orecords = loLDcountry
                End If
            Else
                If lokracountry Is Nothing Then
                    orecords = CommonFunctions.ExecuteSelectQuery(pcQuery, CommonFunctions.AllowEncrypt)
                    lokracountry = orecords
                Else
                    orecords = lokracountry
                End If
            End If
        End If
        ' An empty or missing table leaves the editor without an auto-complete list.
        If Not orecords Is Nothing AndAlso orecords.Rows.Count > 0 Then
            Dim srcCollection As New System.Windows.Forms.AutoCompleteStringCollection


            ' Turns the editor name into the column to read. State and country follow
            ' NameOfTextBox, so under LD the editor name itself is the column name, matching the
            ' LD queries.
            Dim lcColName As String = pcValColName
            If pcValColName = NameOf(mctxtCity) Then lcColName = "CTPS_CITY_NAME"
            If pcValColName = NameOf(mctxtState) Then lcColName = CStr(NameOfTextBox(pcValColName, "CTPS_STATE_NAME"))
            If pcValColName = NameOf(mctxtCountry) Then lcColName = CStr(NameOfTextBox(pcValColName, "CTPS_CNTY_NAME"))
            If pcValColName = NameOf(mctxtReason) Then lcColName = "CTRS_REASON_DP"
            ' Reads the chosen column from every row and casts each value to String.
            Dim data() As String = Enumerable.Cast(Of Object)(orecords.Rows).Select(Function(x) CType(x, System.Data.DataRow)) _
            .Select(Function(x) x(lcColName)).Cast(Of String).ToArray

            srcCollection.AddRange(data)
            ' The suggestions are attached to the inner mask box, where the auto-complete settings
            ' take effect.
            pTxtEdit.MaskBox.AutoCompleteCustomSource = srcCollection
            pTxtEdit.MaskBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
            pTxtEdit.MaskBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        End If

    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Private alreadydisposed As Boolean = False
    ''' <summary>
    ''' Runs once; later calls do nothing because alreadydisposed is set on every call. Only the
    ''' disposing path releases the tooltip and detaches the handlers.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.alreadydisposed Then
            If disposing Then

                clsValid = Nothing
                toolTip.Dispose()

                ' Handlers are removed before the editor fields are cleared, because RemoveHandler
                ' needs the live editor references. The editors themselves remain in the layout
                ' control's Controls collection.
                RemoveUserTxtEvent()

                mctxtCity = Nothing
                mctxtState = Nothing
                mctxtCountry = Nothing

            End If
        End If
        ' Set even when disposing is False, so a later Dispose(True) will not release anything.
        Me.alreadydisposed = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Dispose has already released everything this class manages, so finalization is
        ' suppressed.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
