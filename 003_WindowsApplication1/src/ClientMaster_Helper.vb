''' <summary>
''' Attaches autocomplete lists of countries, states or cities to DevExpress text boxes. It does
''' this by giving its single LocationTrio a lookup query and prompt captions. Callers create the
''' helper, which builds that LocationTrio once, then call AddAutoCompleteData for each text box
''' with a purpose. Each purpose selects a private function that returns a fixed SQL query sorted by
''' name.
''' </summary>
Public Class ClientMaster_Helper
    ''' <summary>
    ''' Built once in the constructor and shared by every text box this helper configures.
    ''' </summary>
    Private MyAdbGen As LocationTrio

    Public Sub New()
        MyAdbGen = New LocationTrio()
    End Sub


    Public Enum AutoCompletePurpose
        State
        Country
        City
        ldcountry
    End Enum

    ''' <summary>
    ''' A value outside the four enum members matches no branch and leaves the box unchanged. Only
    ''' ldcountry passes a second caption; the others pass Nothing.
    ''' </summary>
    Public Sub AddAutoCompleteData(ByRef poTxt As DevExpress.XtraEditors.TextEdit, poAutoCompPurpose As AutoCompletePurpose)
        If poAutoCompPurpose.Equals(AutoCompletePurpose.Country) Then
            MyAdbGen.AddAutoCompleteSrc(poTxt, GetCnSQL, PromptTxtConstants.str_Country, Nothing)
        ElseIf poAutoCompPurpose.Equals(AutoCompletePurpose.State) Then
            MyAdbGen.AddAutoCompleteSrc(poTxt, GetStSQL, PromptTxtConstants.str_State, Nothing)
        ElseIf poAutoCompPurpose.Equals(AutoCompletePurpose.City) Then
            MyAdbGen.AddAutoCompleteSrc(poTxt, GetCtSQL, PromptTxtConstants.str_City, Nothing)
        ElseIf poAutoCompPurpose.Equals(AutoCompletePurpose.ldcountry) Then
            MyAdbGen.AddAutoCompleteSrc(poTxt, getldconSQL, PromptTxtConstants.str_Country, PromptTxtConstants.str_CountryCode)
        End If
    End Sub

    Private Function GetCnSQL() As String
        ' Value returns the element's inner text, so the query string keeps the literal's line
        ' breaks and indentation.
        Return <sql>
                 select distinct COUNTRY_NO as Country, COUNTRY_DESCN as CountryName,COUNTRY_CODE as Country_Code
                     from COUNTRY order by COUNTRY_DESCN ASC
               </sql>.Value.ToString()
    End Function
    Private Function GetStSQL() As String
        Return <sql>
                 select distinct STATE_CODE as State,NAME as State_Name
                     from STATE  order by NAME ASC
               </sql>.Value.ToString()

    End Function
    ''' <summary>
    ''' The column aliases CITY_ID, CITY, ZIP and STATE are the names the result set exposes.
    ''' </summary>
    Private Function GetCtSQL() As String
        Return <sql>
                 select distinct ID CITY_ID,NAME CITY,CODE ZIP,CITY_STATE STATE
                     from CITY  order by NAME ASC
               </sql>.Value.ToString()

    End Function

    ''' <summary>
    ''' Reads a different country table from GetCnSQL and returns a code and description pair,
    ''' matching the code caption passed for ldcountry.
    ''' </summary>
    Private Function getldconSQL() As String
        Return <sql>
                 select distinct COUNTRY_ID as Country_Code,
                     COUNTRY_NAME as Country_Description
                     from ZENSATRO_MST_COUNTRY  order by COUNTRY_NAME ASC
               </sql>.Value.ToString()

    End Function

End Class
