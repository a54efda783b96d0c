' Supplies autocomplete data for location text boxes. Each purpose picks a SQL query and the
' column that query selects, and the pair is handed to a LocationTrio that is created once per
' helper.
Imports DevExpress.XtraEditors

Public Class ClientMaster_Helper
    Enum AutoCompletePurpose
        State
        Country
        City
        ldcountry
    End Enum

    Private moLocationtrio As LocationTrio
    Public Sub New()
        moLocationtrio = New LocationTrio()
    End Sub

    Public Sub AddAutoCompleteData(ByRef poTxt As TextEdit, poAutoCompPurpose As AutoCompletePurpose)
        ' Each column name passed matches the alias its query selects. Only ldcountry passes the
        ' extra "LD" argument, and a purpose that matches no branch adds nothing.
        If poAutoCompPurpose.Equals(AutoCompletePurpose.Country) Then
            moLocationtrio.AddAutoCompleteSrc(poTxt, GetCountryQuery, "COUNTRY", Nothing)
        ElseIf poAutoCompPurpose.Equals(AutoCompletePurpose.State) Then
            moLocationtrio.AddAutoCompleteSrc(poTxt, GetStateQuery, "STATE", Nothing)
        ElseIf poAutoCompPurpose.Equals(AutoCompletePurpose.City) Then
            moLocationtrio.AddAutoCompleteSrc(poTxt, GetCityQuery, "CITY", Nothing)
        ElseIf poAutoCompPurpose.Equals(AutoCompletePurpose.ldcountry) Then
            moLocationtrio.AddAutoCompleteSrc(poTxt, GetLDCountryQuery, "COUNTRY", "LD")
        End If
    End Sub
    Private Function GetCountryQuery() As String
        Return "select trim(tblcountry.ccountrydesc) as country from tblccmkracountry tblcountry where trim(ccountrydesc) is not null"
    End Function

    Private Function GetStateQuery() As String
        Return "select trim(tblstate.cstatedesc) as state from tblccmkrastates tblstate where trim(cstatedesc) is not null"
    End Function

    Private Function GetCityQuery() As String
        ' The city and LD-country lists read tables in the LDBO schema through the CMLDLINK
        ' database link, rather than from the local tblccmkra tables used for country and state.
        Return "SELECT trim(CCITY) AS  CITY  FROM LDBO.TBLCITYLOOKUP@CMLDLINK  where trim(CCITY) is not null "
    End Function

    Private Function GetLDCountryQuery() As String
        Return "SELECT trim(ccountry) AS  country  FROM LDBO.tblcountrylookup@CMLDLINK  where trim(ccountry) is not null "
    End Function

End Class
