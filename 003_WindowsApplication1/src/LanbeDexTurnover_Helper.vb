' Builds SQL text, column lists and sort orders for firm lookups on the turnover display form
' passed to the constructor, choosing one of two variants from installation settings.
' GetProperValue is the main switch: it checks the law-enforcement and development flags, then
' defers to GetProperValue_FillAndDisplay, which compares the 8860 display-model setting with
' lookup member codes. Browse and search dialogs return comma-separated strings, and their first
' two items are passed to the form's FindIndex. Option Compare Text makes these setting
' comparisons case-insensitive.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Public Class LanbeDexTurnover_Helper
    ''' <summary>
    ''' Held for the helper's lifetime as the owner of each dialog, the source of dialog captions,
    ''' and the target of FindIndex and FillDNFillDisplay.
    ''' </summary>
    Private moDisplayTurnover As frmDisplayTurnover
    Public Sub New(ByVal poFrmDisplayTurnover As frmDisplayTurnover)
        moDisplayTurnover = poFrmDisplayTurnover
    End Sub
    ''' <summary>
    ''' In law-enforcement mode on a non-development installation, this returns the blank/N value
    ''' without reading the display-model setting. Every other case is decided by
    ''' GetProperValue_FillAndDisplay.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        If Utilities.InstallationModel.mlLawEnforcementMode Then
            If Utilities.InstallationModel.mlInstallationModelDevelopment Then
                Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
            Else
                Return lValueForBlankAndN
            End If
        Else
            Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
        End If
    End Function
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        ' An empty setting counts as N. Or evaluates both sides, so the N lookup runs even when
        ' the setting is empty.
        If Utilities.InstallationModel.gs8860DisplayModelBehaviour = "" Or Utilities.InstallationModel.gs8860DisplayModelBehaviour = LookupDataAccess.GetMemberCode("8860_DISPLAY_MODEL", "N") Then
            Return lValueForBlankAndN
        ElseIf Utilities.InstallationModel.gs8860DisplayModelBehaviour = LookupDataAccess. _
                    GetMemberCode("8860_DISPLAY_MODEL", "Y") Then
            Return lValueForY
        End If
        ' A setting that matches neither code returns Nothing. String concatenation turns this
        ' into empty text, but the SQL callers receive Nothing.
        Return Nothing
    End Function
    Public Function GetOrderBy_Helper() As String
        Return GetProperValue("ZIV_CODE,ISIN_CODE", "I_MARKER,ISIN_CODE")
    End Function
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return GetProperValue(GetBrokerDisplayQuery(), "")
    End Function
    Public Function FillTurnover_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        Dim lcStrSQL As Object
        ' Without a broker code, an empty string is returned and no criteria query is built.
        If pcBrokCode Is Nothing Then
            lcStrSQL = ""
        Else
            ' Single quotes in the firm and broker values are doubled, so A'B becomes A''B. The
            ' N/blank variant reads the KCV_ view and the Y variant reads the KC_ table.
            lcStrSQL = GetProperValue("SELECT * FROM KCV_TURNOVER_CRITERIA_MASTER X WHERE X.firm_no='" & Replace(pcFirmNo, "'", "''") & "' AND BROK_CODE='" & Replace(pcBrokCode, "'", "''") & "'", "SELECT * FROM KC_TURNOVER_CRIT_MASTER X WHERE X.firm_no='" & Replace(pcFirmNo, "'", "''") & "' AND BROK_CODE='" & Replace(pcBrokCode, "'", "''") & "'")
        End If
        Return lcStrSQL
    End Function

    Public Sub OnBrowse_Helper()
        Dim lcSql As Object
        lcSql = GetProperValue("SELECT Firm_no,Firm_Name,Country,Status,SS_Acronym,SS_Status_Date,Guardian_Balance FROM KCV_Firm_Master", "SELECT Firm_no,Firm_Name,Country,Status,SS_Acronym,SS_Status_Date,Guardian_Balance FROM KC_Firm_Master")
        Dim lfcmBrowse As New FrmCommonBrowse
        With lfcmBrowse
            .pcBrowFormCap = "Firm Master-" & moDisplayTurnover.Text
            .pcColWidth = "900,2200,1100,700"
            .pcBrowQuery = lcSql
            ' The column order here follows the SELECT list above. Only the first four names go
            ' through the mode switch.
            .pcBrowseInputString = GetProperValue("Firm_no", "FIRM_NO") & "," &
                    GetProperValue("Firm_Name", "Firm_Name") & "," &
                    GetProperValue("Country", "Country") & "," &
                    GetProperValue("Status", "Status") & "," &
                    "SS_Acronym,SS_Status_Date" & ",Guardian_Balance"
            .mbmultivalue = True
        End With
        lfcmBrowse.ShowDialog(moDisplayTurnover)
        If lfcmBrowse.pcBrowRetString Is Nothing Then
        Else
            Dim larrstring() As String
            Dim lcstr As String
            Dim lnindex As Integer
            ' Item 1 of the returned string is the firm number used as the search key. Item 0 goes
            ' in as FindIndex's second argument.
            larrstring = Split(lfcmBrowse.pcBrowRetString, ",")
            lnindex = larrstring.Count
            If lnindex > 1 Then
                lcstr = "FIRM_NO='" & larrstring(1) & "'" 'this is key to search
                Dim llRetValue As Boolean
                llRetValue = moDisplayTurnover.FindIndex(lcstr, larrstring(0), True, True)
            End If
        End If
    End Sub

    Public Sub OnFind_Helper()
        Dim lcSql As Object
        lcSql = GetProperValue("SELECT Firm_no,Firm_Name,Country,Status,SS_Acronym,SS_Status_Date,Guardian_Balance FROM KCV_Firm_Master", "SELECT Firm_no,Firm_Name,Country,Status,SS_Acronym,SS_Status_Date,Guardian_Balance FROM KC_Firm_Master")
        Dim lFrmSearch As New frmCommonSearch
        lFrmSearch.grvwSearch.OptionsView.ColumnAutoWidth = True
        lFrmSearch.pcSearchFormCap = "Search Firm Master-" & moDisplayTurnover.Text
        With lFrmSearch
            .pcColWidth = "1000,4000,1200,500,500,1000,1000"
            .Height = 348
            .Width = 1000
            .SearchSQL = lcSql
            .OrderBy = GetOrderBy_Helper()
            .SearchFiledsList = "Firm No:" & GetProperValue("Firm_no", "FIRM_NO") & "," & "Firm Name:" & GetProperValue("Firm_Name", "Firm_Name") & "," & "Country:" & GetProperValue("Country", "Country") & "," & "Status:" & GetProperValue("Status", "Status") & "," & "SS Acronym:" & "SS_Acronym," & "SS Status Date:" & "SS_Status_Date," & "Guardian Balance:" & "Guardian_Balance"
        End With
        lFrmSearch.ShowDialog(moDisplayTurnover)
        Dim larrstring() As String
        ' A return string with no comma splits into one element, so no lookup is made.
        larrstring = Split(lFrmSearch.pcSearchRetString, ",")
        If larrstring.Count > 1 Then
            ' Unlike the browse path, the key value here is wrapped in double quotes.
            moDisplayTurnover.FindIndex(String.Format("Firm_No=""{0}""", larrstring(1)), larrstring(0), True, True)
        End If
    End Sub
    Public Sub FillDNFillDisplay_Helper()
        Dim lcSql2 As Object
        ' This calls GetProperValue_FillAndDisplay directly, so the law-enforcement check in
        ' GetProperValue does not apply here.
        lcSql2 = GetProperValue_FillAndDisplay(GetCouPerCltTypBrokerCodeQuery(), "BROKER CODE:BROK_CODE")
        lcSql2 = lcSql2 & GetProperValue_FillAndDisplay("Name", "BROK_NAME")
        Dim lstr(0 To 0) As String
        lstr(0) = "SS_ACRONYM"
        ' The firm-number checked combo receives the filled values, with SS_ACRONYM passed as a
        ' one-element array.
        moDisplayTurnover.FillDNFillDisplay(lcSql2, lstr, moDisplayTurnover.chkCboEditFirmNo, Nothing)
    End Sub
    Private Function GetBrokerDisplayQuery() As String
        Return ""
    End Function
    Private Function GetCouPerCltTypBrokerCodeQuery() As String
        Return ""
    End Function
End Class
