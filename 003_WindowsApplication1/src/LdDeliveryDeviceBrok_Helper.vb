' Builds SQL for the delivery-deviation brokerage form and runs its browse and search dialogs,
' reading Brokerage_Deviation where the carry helper reads Brokerage. Each piece of query text or
' column label goes through GetProperValue, which uses the global database flags and, when they
' allow it, the period flag gcPeriod through GetProperValue_FillAndDisplay. So one helper produces
' different column casing and join forms for each mode. Browse and search show a dialog owned by
' the form, split its result and position the form through FindIndex, using the first column as a
' [Firm No.] criterion. FillDNFillDisplay_Helper hands a firm-number query to the form's
' FillDNFillDisplay.
Option Compare Text

Public Class LdDeliveryDeviceBrok_Helper

    ''' <summary>
    ''' Target form for dialogs and record positioning; it is set once by the constructor.
    ''' </summary>
    Dim m_Form As frmDeliveryDeviceBrok

    Public Sub New(poClScripBrok As frmDeliveryDeviceBrok)
        m_Form = poClScripBrok
    End Sub


    ''' <summary>
    ''' Single-database mode without the second database always gives the first value; otherwise
    ''' gcPeriod decides.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object,
                                    ByVal lValueForY As Object) As Object

        If gblnCallForSingleDataBase Then
            If gblnUseSecondDataBase Then
                Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
            Else
                Return lValueForBlankAndN
            End If
        Else
            Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
        End If
    End Function

    ''' <summary>
    ''' Blank or "N" selects the first value and "Y" the second, in any case because of Option
    ''' Compare Text; any other period returns Nothing.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object,
                                       ByVal lValueForY As Object) As Object

        Dim llRetProperValue As Object

        If gcPeriod = "" Or gcPeriod = "N" Then
            llRetProperValue = lValueForBlankAndN
        ElseIf gcPeriod = "Y" Then
            llRetProperValue = lValueForY
        End If

        Return llRetProperValue
    End Function

    Function GetOrderBy_Helper() As String
        ' Unlike the carry helper's fixed clause, the casing here follows the mode, for example "
        ' order by [FIRM NO.], [BROKER CODE]" when the period rule picks the Y value.
        Return GetProperValue(" order by [Firm No.], [Broker Code]", " order by [FIRM NO.], [BROKER CODE]")
    End Function

    Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 2) As String
        ' The blank/N branch is the empty string from getQuery___for_CHECKEDCOMBO_1; the Y branch
        ' lists each distinct firm number in Brokerage_Deviation.
        Return CStr(GetProperValue(getQuery___for_CHECKEDCOMBO_1(), "select Distinct [Firm No.] from Brokerage_Deviation"))
    End Function


    ''' <summary>
    ''' With no broker code this returns zero rates in the currency of domain C001. Otherwise it
    ''' returns all BrokerageCB columns plus the client's [Auto Submit]. The variants differ in join
    ''' key: the first matches pcBrokCode to A.[Broker Code], while the Y variant compares the same
    ''' value to A.[Broker Name].
    ''' </summary>
    Public Function FillDeliveryDeviceBrok_Helper(Optional ByVal pcBrokCode As String = Nothing,
                                                  Optional ByVal pcFirmNo As String = Nothing) As String
        Dim UpdationQuery = Nothing

        If pcBrokCode Is Nothing Then
            UpdationQuery = "Select 0 Commission,0 'Admin.Exp.', 0 'Clearing Charges', [Currency], 0 ValAddtax" & _
                            " From Domain Where [DomainCode]='C001'"

        Else
            ' Doubling quotes keeps the code a single SQL literal; pcFirmNo is concatenated
            ' unchanged.
            pcBrokCode = Replace(pcBrokCode, "'", "''")
            UpdationQuery = GetProperValue("select A.*,B.[Auto Submit] from BrokerageCB A , " & pcFirmNo & "clients B " & _
                                                    "where A.[Broker Code]='" & pcBrokCode & "' and A.[COMPANY CODE]='001' and B.[Broker Code]=A.[Broker Code]", _
                                               "select A.*,B.[Auto Submit] from BrokerageCB A , " & pcFirmNo & "clients B " & _
                                                "where A.[Broker Name]='" & pcBrokCode & "' and A.[COMPANY CODE]='001' and B.[Broker Name]=A.[Broker Name]")
        End If

        Return UpdationQuery

    End Function

    Public Sub OnBrowse_Helper()
        Dim lcCommandList As String

        Dim lcColumnList As String()

        lcCommandList = GetDisplayQuery_Helper()

        lcCommandList = lcCommandList + GetOrderBy_Helper()

        Dim lrecBrowser As New FrmCommonBrowse

        With lrecBrowser

            .pcBrowFormCap = "For " + m_Form.Text
            .pcColWidth = "1000"
            .pcBrowQuery = lcCommandList
            ' Four bracketed column names are joined with no separator, for example "[Firm
            ' No.][Broker Code][Cr. Desc][Dr. Desc]" in the first variant; each part is chosen on
            ' its own.
            .pcBrowseInputString = GetProperValue("[Firm No.]", "[FIRM NO.]") & GetProperValue("[Broker Code]", "[BROKER CODE]") & _
                GetProperValue("[Cr. Desc]", "[CR DESC]") & GetProperValue("[Dr. Desc]", "[DR DESC]")
            .mbmultivalue = True
            .ShowDialog(m_Form)

            ' A Nothing return string means the dialog was closed without a selection.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If

        End With

        ' At least two separated parts are needed; the first is taken as the firm number.
        lcColumnList = Split(lrecBrowser.pcBrowRetString, gcRecordSeparator)
        If lcColumnList.Count > 1 Then
            Dim lccriteria As String = "[Firm No.]='" & Replace(lcColumnList(0), "'", "''") & "'"
            m_Form.FindIndex(lccriteria, lcColumnList(0), True, False)
        End If

    End Sub

    Public Sub OnFind_Helper()
        Dim lccommandList As Object

        ' The first variant joins Broker twice with left outer joins, B for the broker's own name
        ' and C for the introducer's. isnull turns a missing name into '' so the row is kept. Each
        ' description reads "QB - code-name" when the broker is its own introducer, and "NF -
        ' code-name" otherwise.
        lccommandList = GetProperValue( _
         "select Distinct [FIRM NO.],[BROKER CODE],'[CR DESC]'=case when D.[broker Code]=D.[introducer] then 'QB - ' + cast(D.[BROKER CODE] as varchar(max)) + '-' + cast(isnull(B.[Broker Name],'') as varchar(max))" & _
                            " else 'NF - ' + cast(D.[BROKER CODE] as varchar(max)) + '-' + cast(isnull(B.[Broker Name],'') as varchar(max)) End" & _
                            ",'[DR DESC]'=Case when D.[broker Code]=D.[introducer] then 'QB - ' + cast(D.[Introducer] as varchar(max)) + '-' + cast(isnull(C.[Broker Name],'') as varchar(max))" & _
                            " else 'NF - ' + cast(D.[Introducer] as varchar(max)) + '-' + cast(isnull(C.[Broker Name],'') as varchar(max)) End" & _
                            " from Brokerage_Deviation D" & _
                            " left outer Join Broker B  on B.[Broker Code] = D.[Broker Code]" & _
                            " left outer join BROKER C on C.[Broker Code] = D.[introducer]", _
                            "select Distinct [FIRM NO.],[BROKER CODE],'[CR DESC]'= case when D.[broker Code]=D.[introducer] then 'QB - ' + cast(D.[BROKER CODE] as varchar(max)) + '-' + cast(isnull(B.[Broker Name],'') as varchar(max))" & _
                            " else 'NF - ' + cast(D.[BROKER CODE] as varchar(max)) + '-' + cast(isnull(B.[Broker Name],'') as varchar(max)) End" & _
                            ",'[DR DESC]'=Case when D.[broker Code]=D.[introducer] then 'QB - ' + cast(D.[Introducer] as varchar(max)) + '-' + cast(isnull(C.[Broker Name],'') as varchar(max))" & _
                            " else 'NF - ' + cast(D.[Introducer] as varchar(max)) + '-' + cast(isnull(C.[Broker Name],'') as varchar(max)) End" & _
                            " from Brokerage_Deviation D")

        Dim lrecSearcher As New frmCommonSearch

        Dim lcColumnList As String()

        With lrecSearcher
            .pcSearchFormCap = "For " + m_Form.Text
            .pcColWidth = "1000"
            .Height = 348
            .SearchSQL = lccommandList
            .OrderBy = GetOrderBy_Helper()
            ' The labels stay fixed while each bracketed column follows the mode. Parts are joined
            ' with ";", for example "Firm No.[Firm No.];Broker Code[Broker Code];…" in the first
            ' variant.
            .SearchFiledsList = "Firm No." & GetProperValue("[Firm No.]", "[FIRM NO.]") & ";" & _
            "Broker Code" & GetProperValue("[Broker Code]", "[BROKER CODE]") & ";" & _
            "Cr. Desc" & GetProperValue("[Cr. Desc]", "[CR DESC]") & ";" & _
            "Dr. Desc" & GetProperValue("[Dr. Desc]", "[DR DESC]") & ""
            .ShowDialog(m_Form)

        End With

        ' Search returns ";"-separated columns; a one-part result leaves the form unchanged.
        lcColumnList = Split(lrecSearcher.pcSearchRetString, ";")
        If lcColumnList.Count > 1 Then
            m_Form.FindIndex(String.Format("[Firm No.]='{0}'", Replace(lcColumnList(0), "'", "''")), lcColumnList(0), True, False)
        End If

    End Sub

    ''' <summary>
    ''' The prefix and the FROM clause are both chosen by the period only. Blank/N computes [DR
    ''' DESC] from the introducer and the QB/NF names, while Y reads the stored [CR DESC] and [DR
    ''' DESC] columns. No ORDER BY is appended here.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()
        Dim lccommandList As Object

        lccommandList = GetProperValue_FillAndDisplay("select 0 trn_seq,* ", "select 0 trn_seq,trn_seq,* ")

        lccommandList = lccommandList & GetProperValue_FillAndDisplay(" from (select Distinct [FIRM NO.],[BROKER CODE],[Cr. Desc]" & _
                           ",'[DR DESC]'=Case when [broker Code]=introducer" & _
                           " then 'QB - '+[Introducer]+'-'+[Qb Name]" & _
                           " else 'NF - '+[Introducer]+'-'+[NF Name]" & _
                           " End from brokerage_Deviation) as T", _
                           " from (select Distinct [FIRM NO.],[BROKER CODE],[CR DESC],[DR DESC] from brokerage_Deviation) as T")

        Dim lcColumnList() As String = {"[FIRM NO.]"}

        m_Form.FillDNFillDisplay(lccommandList, lcColumnList, m_Form.chkCboEditFirmNo, Nothing)

    End Sub

#Region "[For Query Tempering Not Related To Entry Form. Like Browse,Search & Display]---NR"

    Private Function getQuery___for_CHECKEDCOMBO_1() As String
        Return ""
    End Function

    ''' <summary>
    ''' Same FROM clause as the blank/N branch built inline in FillDNFillDisplay_Helper.
    ''' </summary>
    Private Function getQuery___for_FillAndDisplay_0() As String
        Return " from (select Distinct [FIRM NO.],[BROKER CODE],[Cr. Desc]" & _
                           ",'[DR DESC]'=Case when [broker Code]=introducer" & _
                           " then 'QB - '+[Introducer]+'-'+[Qb Name]" & _
                           " else 'NF - '+[Introducer]+'-'+[NF Name]" & _
                           " End from brokerage_Deviation) as T"
    End Function

#End Region

End Class
