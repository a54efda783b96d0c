' Builds the SQL text that the carry-brokerage display form uses to browse, search, fill its
' firm-number list and fetch a broker's rates, and runs the browse and search dialogs that move
' that form to a record. Every choice of query text goes through GetProperValue, which reads the
' global database flags and, when they call for it, hands off to GetProperValue_FillAndDisplay to
' pick a variant by the global period flag gcPeriod. The browse and search handlers add
' GetOrderBy_Helper's clause and show a shared dialog owned by the form. They then split the
' returned string and pass its first column to the form's FindIndex as a quoted [Firm No.]
' criterion.
Option Compare Text

Public Class LanbeDexCarrybrok_Helper

    ''' <summary>
    ''' Form that owns the dialogs and receives the FindIndex and FillDNFillDisplay calls; it is set
    ''' only by the constructor and is used without a check, so the helper needs a real form.
    ''' </summary>
    Dim m_Form As frmDisplayCarrybrok

    Public Sub New(poDisplayCarryBrok As frmDisplayCarrybrok)
        m_Form = poDisplayCarryBrok
    End Sub

    ''' <summary>
    ''' With gblnCallForSingleDataBase set and gblnUseSecondDataBase clear, this returns the first
    ''' value; in the other three flag combinations the period rule decides. For example, in
    ''' single-database mode with the second database off and gcPeriod "Y", it still returns
    ''' lValueForBlankAndN.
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
    ''' Chooses by gcPeriod alone: blank or "N" gives the first value and "Y" gives the second.
    ''' Because Option Compare Text is on, "n" and "y" match too. Any other period leaves
    ''' llRetProperValue unassigned, so the caller gets Nothing.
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

        ' The leading space lets this clause follow a query directly; it is used both as a browse
        ' suffix and as the search dialog's OrderBy.
        Return " ORDER BY [FIRM NO.], [BROKER CODE]"

    End Function

    Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 2) As String

        ' The blank/N branch comes from getQuery___for_CHECKEDCOMBO_1, which returns an empty
        ' string; the Y branch lists each distinct firm number in Brokerage.
        Return CStr(GetProperValue(getQuery___for_CHECKEDCOMBO_1(), "select Distinct [Firm No.] from Brokerage"))

    End Function

    ''' <summary>
    ''' With no broker code this returns one row of zero rates in the currency of domain C001.
    ''' Otherwise it joins __BrokerageCB to the firm's clients table, whose name is pcFirmNo
    ''' followed by "clients".
    ''' </summary>
    Public Function FillCarryBrokerage_Helper(Optional ByVal pcBrokCode As String = Nothing,
                                                   Optional ByVal pcFirmNo As String = Nothing) As String

        Dim UpdationQuery = Nothing


        If pcBrokCode Is Nothing Then
            UpdationQuery = "Select 0 Commission,0 'Admin.Exp.', 0 'Clearing Charges', [Currency], 0 ValAddtax" & _
                                " From Domain Where [DomainCode]='C001'"

        Else
            ' Doubling quotes keeps a code such as AB'C as one SQL literal, 'AB''C'; pcFirmNo is
            ' inserted as given.
            pcBrokCode = Replace(pcBrokCode, "'", "''")
            ' Both candidate strings are identical, so the flags only matter in that an
            ' unrecognised period yields Nothing instead of the query.
            UpdationQuery = GetProperValue("Select A.[Currency],A.[Commission %] Commission, A.[%]'Admin.Exp.'" & _
                                                      ",A.[Clearing %] 'Clearing Charges',B.[Val Add Tax] ValAddTax" & _
                                                       " From __BrokerageCB A, " & pcFirmNo & "clients B " & _
                                                       "where A.[Broker Name]='" & pcBrokCode & "' and A.[COMPANY CODE]='001' and B.[Broker Name]=A.[Broker Name]", _
                                               "Select A.[Currency],A.[Commission %] Commission, A.[%]'Admin.Exp.'" & _
                                                      ",A.[Clearing %] 'Clearing Charges',B.[Val Add Tax] ValAddTax" & _
                                                       " From __BrokerageCB A, " & pcFirmNo & "clients B " & _
                                                       "where A.[Broker Name]='" & pcBrokCode & "' and A.[COMPANY CODE]='001' and B.[Broker Name]=A.[Broker Name]")
        End If

        Return UpdationQuery

    End Function

    ''' <summary>
    ''' Shows a multi-select browse over the firm list, owned by the form.
    ''' </summary>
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
            .pcBrowseInputString = "Cheque No.[Firm No.]Broker Code[Broker Code]"
            .mbmultivalue = True
            .ShowDialog(m_Form)

            ' Nothing means no selection, and returning here leaves the form where it was.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If

        End With

        ' The result holds columns separated by gcRecordSeparator. Two or more parts are required
        ' before the first part, the firm number, is used, so a one-part result does not move the
        ' form.
        lcColumnList = Split(lrecBrowser.pcBrowRetString, gcRecordSeparator)
        If lcColumnList.Count > 1 Then
            Dim lccriteria As String = "[Firm No.]='" & Replace(lcColumnList(0), "'", "''") & "'"
            m_Form.FindIndex(lccriteria, lcColumnList(0), True, False)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as OnBrowse_Helper, but the search dialog takes its SQL and ORDER BY separately.
    ''' Both candidate queries are identical. [DR DESC] reads "QB - introducer-QB name" when the
    ''' broker is its own introducer, and the NF form otherwise.
    ''' </summary>
    Public Sub OnFind_Helper()

        Dim lccommandList As Object

        lccommandList = GetProperValue("select Distinct [FIRM NO.],[BROKER CODE],[Cr. Desc]" & _
                           ",'[DR DESC]'=Case when [broker Code]=introducer" & _
                           " then 'QB - '+[Introducer]+'-'+[Qb Name]" & _
                           " else 'NF - '+[Introducer]+'-'+[NF Name]" & _
                           " End from brokerage", _
                           "select Distinct [FIRM NO.],[BROKER CODE],[Cr. Desc]" & _
                           ",'[DR DESC]'=Case when [broker Code]=introducer" & _
                           " then 'QB - '+[Introducer]+'-'+[Qb Name]" & _
                           " else 'NF - '+[Introducer]+'-'+[NF Name]" & _
                           " End from brokerage")

        Dim lrecSearcher As New frmCommonSearch

        Dim lcColumnList As String()

        With lrecSearcher

            .pcSearchFormCap = "For " + m_Form.Text
            .pcColWidth = "1000"
            .Height = 348
            .SearchSQL = lccommandList
            .OrderBy = GetOrderBy_Helper()
            .SearchFiledsList = "Firm No.[Firm No.];Broker Code[Broker Code]"
            .ShowDialog(m_Form)

        End With

        ' Search results are split on ";" rather than gcRecordSeparator; as with browse, only a
        ' result of two or more parts moves the form.
        lcColumnList = Split(lrecSearcher.pcSearchRetString, ";")
        If lcColumnList.Count > 1 Then
            m_Form.FindIndex(String.Format("[Firm No.]='{0}'", Replace(lcColumnList(0), "'", "''")), lcColumnList(0), True, False)
        End If

    End Sub

    ''' <summary>
    ''' The select prefix is chosen by the period alone, without the database flags; "Y" adds
    ''' trn_seq columns. The distinct brokerage projection is then wrapped as derived table T and
    ''' sorted.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()

        Dim lccommandList As Object

        lccommandList = GetProperValue_FillAndDisplay("select * ", "select 0 trn_seq,trn_seq,* ")

        lccommandList = lccommandList & "fRom (select Distinct [FIRM NO.],[BROKER CODE],[Cr. Desc]" & _
                           ",'[DR DESC]'=Case when [broker Code]=introducer" & _
                           " then 'QB - '+[Introducer]+'-'+[Qb Name]" & _
                           " else 'NF - '+[Introducer]+'-'+[NF Name]" & _
                           " End from brokerage) as T"

        lccommandList = lccommandList & GetOrderBy_Helper()

        ' Only [FIRM NO.] is passed to the form, together with the checked combo to fill.
        Dim lcColumnList() As String = {"[FIRM NO.]"}

        m_Form.FillDNFillDisplay(lccommandList, lcColumnList, m_Form.chkCboEditFirmNo, Nothing)

    End Sub


#Region "[For Query Tempering Not Related To Entry Form. Like Browse,Search & Display]---NR"

    Private Function getQuery___for_CHECKEDCOMBO_1() As String
        Return ""
    End Function

    ''' <summary>
    ''' Same derived-table FROM clause as the one FillDNFillDisplay_Helper writes inline.
    ''' </summary>
    Private Function getQuery___for_FillAndDisplay_0() As String
        Return " fRom (select Distinct [FIRM NO.],[BROKER CODE],[Cr. Desc]" & _
                           ",'[DR DESC]'=Case when [broker Code]=introducer" & _
                           " then 'QB - '+[Introducer]+'-'+[Qb Name]" & _
                           " else 'NF - '+[Introducer]+'-'+[NF Name]" & _
                           " End from brokerage) as T"
    End Function

#End Region

End Class
