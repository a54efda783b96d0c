' Builds the SQL text and runs the browse, search and code-list dialogs for the delivery brokerage
' screen held in moFrmDisplayDelBrok. Each query comes in two forms: one reads DELIVERY and
' DELDETL through the CMLDLINK database link, and the other reads the local TBLCCMDELIVERY and
' TBLCCMDELDETL tables, whose column names carry C/N prefixes. GetProperValue and
' GetProperValue_FillAndDisplay pick one side of each pair from the shared flags
' mbCalledFromClient, mbCalledFrombrokslabverify and gcBrokslabcheckermaker, so those flags must
' be set before any query is built. The dialog methods pass the chosen text to FrmCommonBrowse or
' frmCommonSearch, then call back into the form's FindIndex or FillDNFillDisplay.
Option Compare Text
Imports System.Configuration.ConfigurationManager
Public Class LanbeDexDelbrok_Helper
    ''' <summary>
    ''' This is the form that owns every dialog and receives each located row or code list. Only the
    ''' constructor sets it.
    ''' </summary>
    Private moFrmDisplayDelBrok As frmDisplayDelbrok

    Public Sub New(ByVal poClScripBrok As frmDisplayDelbrok)

        moFrmDisplayDelBrok = poClScripBrok

    End Sub

    ''' <summary>
    ''' Both parameters and the result are Object because they have no As clause. When
    ''' mbCalledFromClient is set but mbCalledFrombrokslabverify is not, the first (linked-table)
    ''' value is returned whatever gcBrokslabcheckermaker holds. For example, client True, verify
    ''' False and flag "Y" still give " Order by brokcode ". In every other case the flag decides.
    ''' </summary>
    Public Function GetProperValue(lValueForBlankAndN, lValueForY)

        If mbCalledFromClient Then

            If mbCalledFrombrokslabverify Then

                Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)

            Else
                Return lValueForBlankAndN
            End If
        Else
            Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
        End If

    End Function

    Public Function GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)

        ' Under Option Compare Text the cases match without regard to case, so "y" selects the
        ' local-table value. A value other than "", N or Y matches no case, and the function
        ' returns Nothing.
        Select Case gcBrokslabcheckermaker
            Case "", "N"
                Return lValueForBlankAndN
            Case "Y"
                Return lValueForY
        End Select

    End Function

    Public Function GetOrderBy_Helper() As String

        Return GetProperValue(" Order by brokcode ", " Order by Cbrokcode ")

    End Function

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return GetProperValue(GetDisplayQuery_Query(), " SELECT TBLCCMDELIVERY.CFIRMNUMBER AS ""FirmNumber"", TBLCCMDELIVERY.CBROKCODE AS ""BrokCode"", TBLCCMDELIVERY.CBROKNAME AS ""BrokName"", TBLCCMDELIVERY.NBROKMIN AS ""BrokMin"", TBLCCMDELIVERY.CBROKDEFAULT AS ""IsDefault"",  TBLCCMDELIVERY.CMAKER AS ""Maker"", TBLCCMDELIVERY.CCHECKER AS ""Checker"",  DECODE(TBLCCMDELIVERY.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMDELIVERY")
    End Function

    Public Function FillDelBrokerage_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        ' With no brokerage code, this returns a single starter row from DUAL: start 0.01, end 0,
        ' rates 0, units '%  ' and blank row ids.
        If pcBrokCode Is Nothing Then
            Return " SELECT 0.01 as STARTRS, 0 as ENDRS,  0 as BROKRATE, '%  ' as BROKRS, 0 as DBROKRATE, '%  ' as DBROKRS ,' ' as CROWID , ' ' AS CCCMROWID  FROM DUAL "
        End If
        ' Single quotes in the firm number and code are doubled before they go inside literals, so
        ' A'B becomes 'A''B'. Local columns are aliased to the linked names, and both forms order
        ' the rows by start value.
        Return GetProperValue(" SELECT STARTRS,ENDRS,BROKRATE,BROKRS,DBROKRATE,DBROKRS,ROWID as CROWID FROM DELDETL@CMLDLINK " & " WHERE FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " & " AND BROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " & " ORDER BY STARTRS ", " SELECT NSTARTRS AS STARTRS,NENDRS AS ENDRS,NBROKRATE AS BROKRATE,CBROKRS AS BROKRS, " & " NDBROKRATE AS DBROKRATE,CDBROKRS AS DBROKRS,CROWID AS CROWID, ROWID AS CCCMROWID " & " FROM TBLCCMDELDETL " & " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " & " AND CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " & " ORDER BY NSTARTRS ")

    End Function

    Public Sub OnBrowse_Helper()
        Dim lcBrowseQuery As String = GetDisplayQuery_Helper()
        Dim lcRetString() As String
        Dim lFrmBrowse As New FrmCommonBrowse
        Dim lcFindExpr As String

        ' The ORDER BY is appended straight after the display query, which ends at its FROM
        ' clause.
        lcBrowseQuery = lcBrowseQuery & GetOrderBy_Helper()

        With lFrmBrowse
            .pcBrowFormCap = "Browse : " & moFrmDisplayDelBrok.Text
            .pcColWidth = "80,80,120,70"
            .pcBrowQuery = lcBrowseQuery
            ' The four column names follow the order of the four widths above, and each one is
            ' chosen for the active source.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "," & GetProperValue("BROKCODE", "CBROKCODE") & "," & GetProperValue("BROKNAME", "CBROKNAME") & "," & GetProperValue("BROKMIN", "NBROKMIN")
            .mbmultivalue = True
            .ShowDialog(moFrmDisplayDelBrok)

            ' A Nothing return string counts as no selection: the dialog is disposed and no row is
            ' located.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With

        lcRetString = Split(lFrmBrowse.pcBrowRetString, ",")
        lFrmBrowse.Dispose()

        If lcRetString.Count > 0 Then
            ' The returned fields are comma-separated. The second becomes the BrokCode filter and
            ' the first is passed alongside it, so "F1,B01" looks up BrokCode = 'B01' with F1.
            lcFindExpr = "BrokCode = '" & lcRetString(1) & "'"

            moFrmDisplayDelBrok.FindIndex(lcFindExpr, lcRetString(0), True, False)
        End If

    End Sub

    Public Sub OnFind_Helper()

        ' This query has no ORDER BY; frmCommonSearch receives the ordering separately through
        ' OrderBy.
        Dim lcSearchSql As Object = GetProperValue(" SELECT DELIVERY.FIRMNUMBER as ""Firmnumber"", DELIVERY.BROKCODE AS ""BrokerageCode"", " & " DELIVERY.BROKNAME AS ""BrokerageName"", DELIVERY.BROKMIN AS ""MinBrokerage""  FROM DELIVERY@CMLDLINK ", " SELECT TBLCCMDELIVERY.CFIRMNUMBER as ""Firmnumber"", TBLCCMDELIVERY.CBROKCODE AS ""BrokerageCode"", TBLCCMDELIVERY.CBROKNAME AS ""Brokerage Name"", TBLCCMDELIVERY.NBROKMIN AS ""MinBrokerage"" FROM TBLCCMDELIVERY ")
        Dim lcFindExpr As String
        Dim lcRetString() As String
        Dim lobjFrmSearch As New frmCommonSearch
        With lobjFrmSearch
            .pcSearchFormCap = "Search : " & moFrmDisplayDelBrok.Text
            .pcColWidth = "80,80,120,70"
            .Height = 348
            .SearchSQL = lcSearchSql
            .OrderBy = GetOrderBy_Helper()
            ' Each search field joins a caption and a column with §, and the entries are separated
            ' by ¥. The column names switch with the same source choice as the query.
            .SearchFiledsList = "LD-Firm Number" & "§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "¥" _
            & "LD-Brok Code" & "§" & GetProperValue("BROKCODE", "CBROKCODE") & "¥" & "LD-Brok Name" & "§" & GetProperValue("BROKNAME", "CBROKNAME") & "¥" _
            & "LD-Min Brok" & "§" & GetProperValue("BROKMIN", "NBROKMIN") & " "

            .ShowDialog(moFrmDisplayDelBrok)
        End With

        lcRetString = Split(lobjFrmSearch.pcSearchRetString, "¥")
        lobjFrmSearch.Dispose()
        ' The search result is split on ¥ and needs at least two fields, because the second
        ' supplies the code and the first goes to FindIndex.
        If lcRetString.Count > 1 Then
            lcFindExpr = String.Format("BrokCode='{0}'", lcRetString(1))
            moFrmDisplayDelBrok.FindIndex(lcFindExpr, lcRetString(0), True, False)
        End If
        lobjFrmSearch = Nothing

    End Sub

    Public Sub FillDNFillDisplay_Helper()

        ' GetProperValue_FillAndDisplay is called directly, so only gcBrokslabcheckermaker picks
        ' the table here and the client flags play no part.
        Dim lcSelQuery As Object = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query(), " SELECT TBLCCMDELIVERY.CBROKCODE AS ""BrokCode""  FROM TBLCCMDELIVERY ")
        Dim laValueEntryHelpArray() As String

        ' GROUP BY collapses repeated codes, so each brokerage code appears once, in code order.
        lcSelQuery = lcSelQuery & GetProperValue_FillAndDisplay(" group by BROKCODE order by BROKCODE ", " group by CBROKCODE order by CBROKCODE")

        laValueEntryHelpArray = New String() {"BrokCode"}
        moFrmDisplayDelBrok.FillDNFillDisplay(lcSelQuery, laValueEntryHelpArray, moFrmDisplayDelBrok.chkCboEditFirmNo)

    End Sub

    Private Function GetDisplayQuery_Query() As String

        Return " SELECT DELIVERY.FIRMNUMBER as ""FirmNumber"", DELIVERY.BROKCODE AS ""BrokCode"", DELIVERY.BROKNAME AS ""BrokName"", DELIVERY.BROKMIN AS ""BrokMin"", " & "DELIVERY.BROKDEFAULT AS ""IsDefault"",  '' as ""Maker"", '' as ""Checker"",  'Transmitted' as ""Status"", " & "  DELIVERY.NMAXORDERBROK as ""MaxOrderBrok""  FROM DELIVERY@CMLDLINK"

    End Function

    Private Function FillDnFillDisplay_Query() As String

        Return " SELECT  DELIVERY.BROKCODE as ""BrokCode""  FROM  DELIVERY@CMLDLINK"

    End Function
End Class
