' Supplies query text, sort clauses and column lists for the frmDisplayDelbrok form, and drives
' the shared browse and search dialogs for it. Every value is chosen through GetProperValue, which
' reads flags and a mode value on A.c7f04194d4a9fa2e68032f4981205acf0 and returns one of the two
' alternatives it is given. The browse and search handlers configure a dialog, show it modally
' over the form, split the returned row and call the form's FindIndex to position on it.
' FillDNFillDisplay_Helper builds a fill query and passes it to the form's FillDNFillDisplay
' together with the firm-number combo. The only state is the form reference set in the
' constructor.
Option Compare Text

Public Class LanbeDexDelbrok_Helper
    ''' <summary>
    ''' Owning form, used for its caption, FindIndex, FillDNFillDisplay and chkCboEditFirmNo. It
    ''' must be set through the constructor before any helper runs.
    ''' </summary>
    Private ClScripBrok As frmDisplayDelbrok
    Sub New(ByVal poClScripBrok As frmDisplayDelbrok)
        ClScripBrok = poClScripBrok
    End Sub

    ''' <summary>
    ''' Parameters are untyped, so any value passes through as Object. When the first flag is set
    ''' and the second is clear, the first value is returned regardless of mode. In every other
    ''' combination the mode check decides.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN, ByVal lValueForY) As Object
        If A.c7f04194d4a9fa2e68032f4981205acf0.ca8bde8a6d4e748e394cdd7cee1a6ce68 Then
            If A.c7f04194d4a9fa2e68032f4981205acf0.cc85cd20edf13df8c191c368a08acc6c6 Then
                Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
            Else
                Return lValueForBlankAndN
            End If
        Else
            Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
        End If
    End Function

    ''' <summary>
    ''' An empty mode, or one equal to entry 2134, selects the first value, and a mode equal to
    ''' entry 2193 selects the second. Any other mode returns Nothing. Option Compare Text makes
    ''' these matches case-insensitive.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN, ByVal lValueForY) As Object
        Dim lFunRetValue
        If A.c7f04194d4a9fa2e68032f4981205acf0.caeb0f804c6ebf3f8cb909400e8908a75 = "" Or A.c7f04194d4a9fa2e68032f4981205acf0.caeb0f804c6ebf3f8cb909400e8908a75 = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134) Then
            lFunRetValue = lValueForBlankAndN
        ElseIf A.c7f04194d4a9fa2e68032f4981205acf0.caeb0f804c6ebf3f8cb909400e8908a75 = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) Then
            lFunRetValue = lValueForY
        End If
        Return lFunRetValue
    End Function

    ''' <summary>
    ''' This is appended directly to the display query in browse and also assigned as OrderBy in
    ''' search, so each alternative has to suit both uses.
    ''' </summary>
    Public Function GetOrderBy_Helper() As String
        Return GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2196), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2235))
    End Function

    ''' <summary>
    ''' GetDisplayQuery is called without parentheses, which VB allows. Its text and entry 2276 are
    ''' the two alternatives.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String

        Return GetProperValue(GetDisplayQuery, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2276))

    End Function
    ''' <summary>
    ''' A missing broker code returns entry 3082 without reading the flags. Otherwise both
    ''' alternatives splice in the firm number and broker code, and a Nothing firm number adds empty
    ''' text.
    ''' </summary>
    Public Function FillDelBrokerage_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        If pcBrokCode Is Nothing Then
            Return A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3082)
        Else
            Return GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(26261) + pcFirmNo + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3618) + pcBrokCode + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3653), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3694) + pcFirmNo + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4114) + pcBrokCode + A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4151))
        End If
    End Function
    Public Sub OnBrowse_Helper()
        ' The query and the sort clause are joined with no separator, so the strings must carry
        ' their own spacing.
        Dim lcRegistCd = GetDisplayQuery_Helper()
        lcRegistCd = lcRegistCd & GetOrderBy_Helper()
        Dim lFrmCommonBrowse = New WindowsApplication1.FrmCommonBrowse
        With lFrmCommonBrowse
            .pcBrowFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4194) & ClScripBrok.Text
            .pcColWidth = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4213)
            .pcBrowQuery = lcRegistCd
            ' The four column picks are joined with nothing between them.
            .pcBrowseInputString = GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4238), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4259)) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4282), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4299)) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4318), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4335)) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4354), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4369))
            .mbmultivalue = True
            ' The dialog result is not used for control flow. Only a Nothing pcBrowRetString stops
            ' the method here.
            Dim dlg As DialogResult = .ShowDialog(ClScripBrok)
            If (.pcBrowRetString Is Nothing) Then
                Exit Sub
            End If
        End With

        ' The returned row is split on entry 4386.
        Dim items() As String = Split(lFrmCommonBrowse.pcBrowRetString, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386))

        ' items(0) is the value FindIndex seeks. items(1) is wrapped between entries 4389 and 4414
        ' to name the field to search.
        If items.Count > 0 Then
            Dim lcCntlFieldSearchStr As String
            lcCntlFieldSearchStr = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4389) & items(1) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4414)

            ClScripBrok.FindIndex(lcCntlFieldSearchStr, items(0), True, False)
        End If

    End Sub

    Public Sub OnFind_Helper()
        ' When the flags and mode pick the second alternative, the search runs entry 4811.
        ' Otherwise it runs entry 26493.
        Dim lcSearchSQl = GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(26493), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4811))
        Dim lFrmCommonSearch = New WindowsApplication1.frmCommonSearch
        lFrmCommonSearch.pcSearchFormCap = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5223) & ClScripBrok.Text

        With lFrmCommonSearch
            .pcColWidth = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4213)
            .Height = 348
            .SearchSQL = lcSearchSQl
            .OrderBy = GetOrderBy_Helper()
            ' Field labels and the four column picks are separated by entry 5304, the same entry
            ' used to split the search result below.
            .SearchFiledsList = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5273) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4238), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4259)) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5307) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4282), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4299)) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5334) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4318), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4335)) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5361) & GetProperValue(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4354), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5386)) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            Dim dlg As DialogResult = .ShowDialog(ClScripBrok)
        End With

        ' Only the content of pcSearchRetString decides what follows. A result without entry 5304
        ' yields one element, and FindIndex is skipped.
        Dim items() As String = Split(lFrmCommonSearch.pcSearchRetString, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5304))

        If items.Count > 1 Then
            Dim lcCntlFieldSearchStr As String
            ' items(1) fills the composite format in entry 5406, and items(0) is the key passed to
            ' FindIndex.
            lcCntlFieldSearchStr = String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5406), items(1))

            ClScripBrok.FindIndex(lcCntlFieldSearchStr, items(0), True, False)
        End If
    End Sub


    ''' <summary>
    ''' This calls GetProperValue_FillAndDisplay directly, so only the mode value decides and the
    ''' flag pair is ignored. When the mode matches neither case, both parts are Nothing and
    ''' lcCallFunc ends up empty.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()

        Dim lcCallFunc = GetProperValue_FillAndDisplay(GetFillDisplayQuery, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5435))
        lcCallFunc = lcCallFunc & GetProperValue_FillAndDisplay(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5573), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5648))

        ' The fill call receives the query, a one-element array holding entry 5725, and the form's
        ' firm-number checked combo.
        ClScripBrok.FillDNFillDisplay(lcCallFunc, {A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5725)}, ClScripBrok.chkCboEditFirmNo, Nothing)
    End Sub

    ''' <summary>
    ''' Fixed query offered as the first alternative by GetDisplayQuery_Helper.
    ''' </summary>
    Private Function GetDisplayQuery() As String
        Return A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(26857)
    End Function

    ''' <summary>
    ''' Fixed query offered as the first alternative by FillDNFillDisplay_Helper.
    ''' </summary>
    Private Function GetFillDisplayQuery() As String
        Return A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(27471)
    End Function

End Class
