' Builds the SQL text behind the turnover display form and its browse, search and broker-code
' list, choosing per call between queries on the TURNMAST/TURNDETL @CMLDLINK sources (plain column
' names) and on the TBLCCMTURNMAST/TBLCCMTURNDETL tables (prefixed names such as CBROKCODE).
' GetProperValue and GetProperValue_FillAndDisplay make that choice from the globals
' mbCalledFromClient, mbCalledFrombrokslabverify and gcBrokslabcheckermaker. The form passed to
' the constructor is the only state held; every helper reads it for captions or hands it the
' finished query through FindIndex or FillDNFillDisplay. Option Compare Text makes the flag checks
' case-insensitive, so "y" counts as "Y".
Option Compare Text

Public Class LanbeDexTurnover_Helper


    ''' <summary>
    ''' Set only by the constructor; every helper uses it as dialog owner, caption source and target
    ''' for results, so a Nothing here fails on first use.
    ''' </summary>
    Dim moFrmDisplayTurnover As frmDisplayTurnover

    Sub New(poFrmDisplayTurnover As frmDisplayTurnover)
        moFrmDisplayTurnover = poFrmDisplayTurnover

    End Sub


    Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object

        If mbCalledFromClient = True Then
            If mbCalledFrombrokslabverify = True Then

                Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
            Else
                Return lValueForBlankAndN
            End If

        Else
            Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)

        End If


    End Function

    ''' <summary>
    ''' Blank or "N" picks the first argument and "Y" the second. Nothing also counts as blank,
    ''' because VB treats Nothing as equal to "". Any other flag value leaves lRetValue unset, so
    ''' the call returns Nothing.
    ''' </summary>
    Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        Dim lRetValue As Object
        If gcBrokslabcheckermaker = "" Or gcBrokslabcheckermaker = "N" Then
            lRetValue = lValueForBlankAndN
        ElseIf gcBrokslabcheckermaker = "Y" Then
            lRetValue = lValueForY
        Else

        End If

        Return lRetValue

    End Function


    ''' <summary>
    ''' Callers append this directly to a SELECT, so the leading space matters.
    ''' </summary>
    Function GetOrderBy_Helper() As String

        Return GetProperValue(" Order by brokcode ", " Order by Cbrokcode ")

    End Function
    ''' <summary>
    ''' Both candidate queries are built before the choice is made, since arguments are evaluated
    ''' first. The second query maps CSTATUS through DECODE: 'V' becomes VERIFIED, 'T' TRANSMITTED,
    ''' 'I' IN-ACTIVE, and any other code gives NULL.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 2) As String

        Dim lcQuery As String


        lcQuery = GetProperValue(GetDisplayQuery_Query(),
              " SELECT TBLCCMTURNMAST.CFIRMNUMBER as ""FirmNumber"", TBLCCMTURNMAST.CBROKCODE AS ""BrokCode"", TBLCCMTURNMAST.CBROKNAME AS ""BrokName"", TBLCCMTURNMAST.NBROKMIN AS ""BrokMin"", " & _
              " TBLCCMTURNMAST.CBROKDEFAULT as ""IsDefault"", TBLCCMTURNMAST.NFREEINTRADAYVOLUME as ""FreeIntraDay"", TBLCCMTURNMAST.NFREEDELIVERYVOLUME as ""FreeDelivery"", TBLCCMTURNMAST.NMONTHLYCHARGES as ""MonthlyCharges"", " & _
              " TBLCCMTURNMAST.CCHARGESINTERVAL as ""ChargesInterval"", " & _
              " TBLCCMTURNMAST.CTURNSCHEMETYPE as ""TurnSchemeType"" , TBLCCMTURNMAST.CTURNINTERVAL as ""TurnInterval"", TBLCCMTURNMAST.CMAKER AS ""Maker"", TBLCCMTURNMAST.CCHECKER AS ""Checker""," & _
              " DECODE(TBLCCMTURNMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMTURNMAST ")

        Return lcQuery

    End Function


    ''' <summary>
    ''' With no broker code, returns a single placeholder slab row from DUAL (STARTRS 0.01, zero
    ''' rates, '%' units) so a new broker starts with one editable row.
    ''' </summary>
    Public Function FillTurnover_Helper(Optional pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String

        Dim lcQuery As Object
        If pcBrokCode Is Nothing Then

            lcQuery = " SELECT  0.01 STARTRS, " & _
                      " 0 as ENDRS," & _
                      " 0 as BROKRATE," & _
                      " '% ' as BROKRS," & _
                      " 0 as DBROKRATE," & _
                      " '%  ' as DBROKRS," & _
                      " 0 as NJOBBINGSHAREPER," & _
                      " '%  ' as CJOBRSORPER," & _
                      " 0 as NDELIVERYSHAREPER," & _
                      " '%  ' as  CDELRSORPER ," & _
                      " ' ' as CROWID," & _
                      " ' ' as CCCMROWID" & _
                      " FROM DUAL "

        Else
            ' Firm and broker values have single quotes doubled before being inlined. The second
            ' query aliases its N/C-prefixed columns back to the first query's names, so callers
            ' read the same column names either way; only that variant adds CCCMROWID. Both sort
            ' slabs by starting amount.
            lcQuery = GetProperValue(" SELECT TURNDETL.STARTRS,TURNDETL.ENDRS,TURNDETL.BROKRATE,TURNDETL.BROKRS,TURNDETL.DBROKRATE,TURNDETL.DBROKRS" & _
                                                                      " ,TURNDETL.NJOBBINGSHAREPER,TURNDETL.CJOBRSORPER" & _
                                                                      ",TURNDETL.NDELIVERYSHAREPER,TURNDETL.CDELRSORPER " & _
                                                                      ",TURNDETL.ROWID as CROWID FROM TURNDETL@cmldlink " & _
                                " WHERE FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " & _
                                " AND BROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " & _
                                " ORDER BY STARTRS ", " SELECT TURNDETL.NSTARTRS as STARTRS,TURNDETL.NENDRS as ENDRS,TURNDETL.NBROKRATE as BROKRATE,TURNDETL.CBROKRS as BROKRS," & _
                                                          " TURNDETL.NDBROKRATE as DBROKRATE,TURNDETL.CDBROKRS as DBROKRS" & _
                                                          " ,TURNDETL.NJOBBINGSHAREPER,TURNDETL.CJOBRSORPER" & _
                                                          ",TURNDETL.NDELIVERYSHAREPER,  TURNDETL.CDELRSORPER" & _
                                                          " ,TURNDETL.ROWID as CROWID, ROWID as CCCMROWID " & _
                                                          " FROM TBLCCMTURNDETL TURNDETL " & _
                                                          " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " & _
                                                          " AND CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " & _
                                                          " ORDER BY NSTARTRS ")
        End If
        Return lcQuery

    End Function

    ''' <summary>
    ''' Shows the multi-value browse dialog and, when a row is picked, asks the form to position on
    ''' that firm and broker code.
    ''' </summary>
    Public Sub OnBrowse_Helper()
        Dim lcQuery As Object

        Dim loFrmCommonBrowse As FrmCommonBrowse
        ' Both variants return the same ten columns in the same order, which must line up with the
        ' ten entries in pcColWidth and pcBrowseInputString below.
        lcQuery = GetProperValue(" SELECT TURNMAST.FIRMNUMBER as ""Firmnumber"", TURNMAST.BROKCODE AS ""BrokerageCode"", trim(TURNMAST.BROKNAME) AS ""Brokerage Name"", TURNMAST.BROKMIN AS ""MinBrokerage"", " & _
                     " TURNMAST.NFREEINTRADAYVOLUME as ""FreeIntra-DayTurnover"", TURNMAST.NFREEDELIVERYVOLUME as ""FreeDel.Turnover"", TURNMAST.NMONTHLYCHARGES as ""SubscriptionCharges"", " & _
                     " TURNMAST.CCHARGESINTERVAL as ""SubscriptionInterval"", TURNMAST.CTURNSCHEMETYPE as ""TurnoverCalculation"" , TURNMAST.CTURNINTERVAL as ""TurnoverInterval"" FROM TURNMAST@CMLDLINK ", " SELECT TURNMAST.CFIRMNUMBER as ""Firmnumber"", TURNMAST.CBROKCODE AS ""BrokerageCode"", trim(TURNMAST.CBROKNAME) AS ""BrokerageName"", TURNMAST.NBROKMIN AS ""MinBrokerage"", " & _
                     " TURNMAST.NFREEINTRADAYVOLUME as ""FreeIntra-DayTurnover"", TURNMAST.NFREEDELIVERYVOLUME as ""FreeDel.Turnover"", TURNMAST.NMONTHLYCHARGES as ""SubscriptionCharges"", " & _
                     " TURNMAST.CCHARGESINTERVAL as ""SubscriptionInterval"", TURNMAST.CTURNSCHEMETYPE as ""TurnoverCalculation"" , TURNMAST.CTURNINTERVAL as ""TurnoverInterval"" FROM TBLCCMTURNMAST TURNMAST ")

        loFrmCommonBrowse = New FrmCommonBrowse
        With loFrmCommonBrowse
            .pcBrowFormCap = "Browse : " & moFrmDisplayTurnover.Text
            .pcColWidth = "80,80,120,50,50,50,50,100,50,100"
            .pcBrowQuery = lcQuery

            ' Column names follow the same table choice as lcQuery. The last six names are
            ' identical in both table sets, so they are not switched.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "," & GetProperValue("BROKCODE", "CBROKCODE") & "," & GetProperValue("BROKNAME", "CBROKNAME") & "," & GetProperValue("BROKMIN", "NBROKMIN") & "," & "NFREEINTRADAYVOLUME,NFREEDELIVERYVOLUME,NMONTHLYCHARGES," & "CCHARGESINTERVAL,CTURNSCHEMETYPE,CTURNINTERVAL"
            .mbmultivalue = True
            .ShowDialog(moFrmDisplayTurnover)

            ' A cancelled browse leaves pcBrowRetString as Nothing. The dialog is disposed here
            ' because the later Dispose is never reached.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With

        Dim lcSplit() As String
        Dim lcFindString As String

        lcSplit = Split(loFrmCommonBrowse.pcBrowRetString, ",")
        loFrmCommonBrowse.Dispose()
        If lcSplit.Count > 0 Then

            ' The returned string is comma-separated in query column order: element 0 is the firm
            ' number and element 1 the broker code.
            lcFindString = "BrokCode = '" & lcSplit(1) & "'"
            moFrmDisplayTurnover.FindIndex(lcFindString, lcSplit(0), True, True)

        End If
    End Sub


    ''' <summary>
    ''' Same query as the browse, but shown through the search dialog, whose sort comes from
    ''' GetOrderBy_Helper so the ORDER BY column matches the chosen table.
    ''' </summary>
    Public Sub OnFind_Helper()
        Dim lcQuery As Object
        Dim lcSearchRow() As String

        lcQuery = GetProperValue(" SELECT TURNMAST.FIRMNUMBER as ""Firmnumber"", TURNMAST.BROKCODE AS ""BrokerageCode"", trim(TURNMAST.BROKNAME) AS ""Brokerage Name"", TURNMAST.BROKMIN AS ""MinBrokerage"", " & _
                         " TURNMAST.NFREEINTRADAYVOLUME as ""FreeIntra-DayTurnover"", TURNMAST.NFREEDELIVERYVOLUME as ""FreeDel.Turnover"", TURNMAST.NMONTHLYCHARGES as ""SubscriptionCharges"", " & _
                         " TURNMAST.CCHARGESINTERVAL as ""SubscriptionInterval"", TURNMAST.CTURNSCHEMETYPE as ""TurnoverCalculation"" , TURNMAST.CTURNINTERVAL as ""TurnoverInterval"" FROM TURNMAST@CMLDLINK ", " SELECT TURNMAST.CFIRMNUMBER as ""Firmnumber"", TURNMAST.CBROKCODE AS ""BrokerageCode"", trim(TURNMAST.CBROKNAME) AS ""BrokerageName"", TURNMAST.NBROKMIN AS ""MinBrokerage"", " & _
                         " TURNMAST.NFREEINTRADAYVOLUME as ""FreeIntra-DayTurnover"", TURNMAST.NFREEDELIVERYVOLUME as ""FreeDel.Turnover"", TURNMAST.NMONTHLYCHARGES as ""SubscriptionCharges"", " & _
                         " TURNMAST.CCHARGESINTERVAL as ""SubscriptionInterval"", TURNMAST.CTURNSCHEMETYPE as ""TurnoverCalculation"" , TURNMAST.CTURNINTERVAL as ""TurnoverInterval"" FROM TBLCCMTURNMAST TURNMAST ")


        Dim loFrmCommonSearch As New frmCommonSearch
        loFrmCommonSearch.grvwSearch.OptionsView.ColumnAutoWidth = True
        loFrmCommonSearch.pcSearchFormCap = "Search : " & moFrmDisplayTurnover.Text
        With loFrmCommonSearch
            .pcColWidth = "80,80,120,70"
            .Height = 348
            .Width = 1000
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy_Helper()
            ' Each entry is "label§column", and entries are separated by "¥". Only the first four
            ' column names differ between the two table sets.
            .SearchFiledsList = "LD-Firm Number§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "¥" & _
                                "LD-Brok Code§" & GetProperValue("BROKCODE", "CBROKCODE") & "¥" & _
                                "LD-Brok Name§" & GetProperValue("BROKNAME", "CBROKNAME") & "¥" & _
                                "LD-Min Brok§" & GetProperValue("BROKMIN", "NBROKMIN") & "¥" & _
                                "LD-Free IntraDay Turnover§NFREEINTRADAYVOLUME¥" & _
                                "LD-Free Delivery Turnover§NFREEDELIVERYVOLUME¥" & _
                                "LD-Subcription Charges§NMONTHLYCHARGES¥" & _
                                "LD-Subscription Interval§CCHARGESINTERVAL¥" & _
                                "LD-Turnover Calculation§CTURNSCHEMETYPE¥" & _
                                "LD-Turnover Interval§CTURNINTERVAL "
            .ShowDialog(moFrmDisplayTurnover)

        End With
        ' The search result is "¥"-separated: element 0 is the firm number and element 1 the
        ' broker code. Fewer than two parts, including a cancelled search, means no positioning is
        ' done.
        lcSearchRow = Split(loFrmCommonSearch.pcSearchRetString, "¥")
        loFrmCommonSearch.Dispose()
        If lcSearchRow.Count > 1 Then
            moFrmDisplayTurnover.FindIndex(String.Format("BrokCode='{0}'", lcSearchRow(1)), lcSearchRow(0), True, True)
        End If
    End Sub

    ''' <summary>
    ''' Builds the distinct broker-code list for the firm-number combo. It calls
    ''' GetProperValue_FillAndDisplay directly, so only gcBrokslabcheckermaker decides the table
    ''' here and the client flags are ignored.
    ''' </summary>
    Sub FillDNFillDisplay_Helper()
        Dim lcQuery As Object

        Dim lsColarr() As String
        lcQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query(),
                     " SELECT TBLCCMTURNMAST.CBROKCODE as ""BrokCode"" " & _
                     " FROM TBLCCMTURNMAST  ")

        ' GROUP BY gives one row per broker code. Both fragments begin with a space, so appending
        ' them to either base query stays valid SQL.
        lcQuery = lcQuery & GetProperValue_FillAndDisplay(" group by BROKCODE  order by brokcode",
                     " group by CBROKCODE order by CBROKCODE ")
        ReDim lsColarr(0)
        ' Must match the "BrokCode" alias used by both base queries.
        lsColarr(0) = "BrokCode"
        moFrmDisplayTurnover.FillDNFillDisplay(lcQuery, lsColarr, moFrmDisplayTurnover.chkCboEditFirmNo)

    End Sub


    ''' <summary>
    ''' Maker, Checker and Status are empty literals (NULL in Oracle), so this result carries the
    ''' same aliases as the TBLCCMTURNMAST query even though TURNMAST has no such columns.
    ''' CrossBrokApply appears only in this variant.
    ''' </summary>
    Private Function GetDisplayQuery_Query() As String

        Return " SELECT TURNMAST.FIRMNUMBER as ""FirmNumber"", TURNMAST.BROKNAME AS ""BrokName"", TURNMAST.BROKMIN AS ""BrokMin"", " & _
               " TURNMAST.BROKDEFAULT as ""IsDefault"", TURNMAST.NFREEINTRADAYVOLUME as ""FreeIntraDay"", " & _
               " TURNMAST.NFREEDELIVERYVOLUME as ""FreeDelivery"", " & _
               " TURNMAST.NMONTHLYCHARGES as ""MonthlyCharges"", " & _
               " TURNMAST.CCHARGESINTERVAL as ""ChargesInterval"", TURNMAST.CTURNSCHEMETYPE  as ""TurnSchemeType""," & _
               " TURNMAST.CTURNINTERVAL as ""TurnInterval"", TURNMAST.BROKCODE AS ""BrokCode""," & _
               " '' AS ""Checker"", '' AS ""Maker"", '' AS ""Status"", " & _
               " TURNMAST.NCROSSBROKAPPLY AS ""CrossBrokApply""" & _
               " FROM TURNMAST@CMLDLINK"

    End Function

''' <summary>
''' Has no GROUP BY or ORDER BY; FillDNFillDisplay_Helper appends them.
''' </summary>
Private Function FillDnFillDisplay_Query() As String
        Return " SELECT TURNMAST.BROKCODE as ""BrokCode""  " & _
                     " FROM TURNMAST@CMLDLINK "
    End Function

End Class
