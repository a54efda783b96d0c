' Builds the SQL text and runs the browse, search and code-list dialogs for the job brokerage
' screen held in moFrmDisplayBrok. Each query exists as a pair: BROKMAST and BROKDETL read through
' the CMLDLINK database link, or the local TBLCCMBROKMAST and TBLCCMBROKDETL tables, whose
' prefixed columns are aliased back to the linked names. GetProperValue and
' GetProperValue_FillAndDisplay choose one side of each pair from the shared flags
' mbCalledFromClient, mbCalledFrombrokslabverify and gcBrokslabcheckermaker, so those flags must
' hold their values before any helper runs. The dialog helpers pass the chosen SQL to
' FrmCommonBrowse or frmCommonSearch and report the picked row back through the form's FindIndex,
' while FillDNFillDisplay_Helper sends a code list to the form's FillDNFillDisplay.
Option Compare Text
Imports System.Configuration.ConfigurationManager
Friend Class LanbeDexJobBrok_Helper

    ''' <summary>
    ''' This is the owning form for every dialog and the target of FindIndex and FillDNFillDisplay.
    ''' The constructor assigns it once.
    ''' </summary>
    Private moFrmDisplayBrok As frmDisplayJobBrok

    Public Sub New(ByVal poDisplayJobBrok As frmDisplayJobBrok)

        moFrmDisplayBrok = poDisplayJobBrok

    End Sub

    ''' <summary>
    ''' When the client flag is set without the verify flag, the first (linked-table) value is
    ''' returned regardless of gcBrokslabcheckermaker. Otherwise GetProperValue_FillAndDisplay makes
    ''' the choice. Arguments and result are Object because no types are declared.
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

        ' Option Compare Text makes "y" match "Y" here. A flag outside "", N and Y leaves the
        ' Select without a Return, so Nothing comes back, and the & operator treats Nothing as an
        ' empty string when callers join the result.
        Select Case gcBrokslabcheckermaker
            Case "", "N"
                Return lValueForBlankAndN
            Case "Y"
                Return lValueForY
        End Select

    End Function

    Public Function GetOrderBy_Helper() As String

        Return GetProperValue(" Order by BROKCODE ", " Order by CBROKCODE ")

    End Function

    Public Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 2) As String

        ' Sequence 3 turns BROKDEFAULT N/Y into No/Yes and gives empty strings for the linked
        ' Maker and Checker. Any other sequence, including the default 2, returns the raw default
        ' flag and single spaces. Both forms show linked rows as Transmitted and decode the local
        ' CSTATUS values V, T and I.
        If lnQuerySeq.Equals(3) Then
            Return GetProperValue(" SELECT  BROKMAST.FIRMNUMBER as ""FirmNumber"",  BROKMAST.BROKCODE as ""Code"", " _
            & "BROKMAST.BROKNAME as ""BrokName"", BROKMAST.BROKMIN as ""MinBrok"", decode(BROKMAST.BROKDEFAULT,'N','No','Y','Yes') as ""BrokDefault"", BROKMAST.NCONTRACTBROK as ""TotalBrok"", " _
            & "BROKMAST.CMINBOTHSIDE as ""MinBothSide"", BROKMAST.NMAXORDERBROK as ""MaxOrderBrok"", " _
            & " BROKMAST.nfarcontractbrok as ""FARContractBrok"", " _
            & " BROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"", BROKMAST.NFOMAXBROK as ""FOMaxBrok"", '' as ""Maker"",  '' as ""Checker"", 'Transmitted' as ""Status"" " _
            & " FROM BROKMAST@CMLDLINK ", " SELECT TBLCCMBROKMAST.CFIRMNUMBER AS ""FirmNumber"",TBLCCMBROKMAST.CBROKCODE as ""Code"", TBLCCMBROKMAST.CBROKNAME as ""BrokName"", TBLCCMBROKMAST.NBROKMIN AS ""MinBrok"", " _
            & " decode(TBLCCMBROKMAST.CBROKDEFAULT,'N','No','Y','Yes') as ""BrokDefault"", TBLCCMBROKMAST.NCONTRACTBROK AS ""TotalBrok"", TBLCCMBROKMAST.CMINBOTHSIDE AS ""MinBothSide"", " _
            & "TBLCCMBROKMAST.NMAXORDERBROK as ""MaxOrderBrok"", " _
            & " TBLCCMBROKMAST.nfarcontractbrok as ""FARContractBrok"", " _
            & " TBLCCMBROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"", TBLCCMBROKMAST.NFOMAXBROK as ""FOMaxBrok"", TBLCCMBROKMAST.CMAKER AS ""Maker"", TBLCCMBROKMAST.CCHECKER AS ""Checker"", " _
            & " DECODE(TBLCCMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMBROKMAST")
        Else
            Return GetProperValue(" SELECT BROKMAST.FIRMNUMBER as ""FirmNumber"", BROKMAST.BROKCODE as ""Code"", BROKMAST.BROKNAME as ""BrokName"", BROKMAST.BROKMIN as ""MinBrok"", BROKMAST.BROKDEFAULT as ""BrokDefault"", BROKMAST.NCONTRACTBROK as ""TotalBrok"", " _
            & "BROKMAST.CMINBOTHSIDE as ""MinBothSide"", BROKMAST.NMAXORDERBROK as ""MaxOrderBrok"", " _
            & " BROKMAST.nfarcontractbrok as ""FARContractBrok"", " _
            & " BROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"", BROKMAST.NFOMAXBROK as ""FOMaxBrok"", ' ' as ""Maker"",  ' ' as ""Checker"", 'Transmitted' as ""Status"" " _
            & " FROM BROKMAST@CMLDLINK ", " SELECT TBLCCMBROKMAST.CFIRMNUMBER AS ""FirmNumber"", TBLCCMBROKMAST.CBROKCODE as ""Code"", TBLCCMBROKMAST.CBROKNAME as ""BrokName"", TBLCCMBROKMAST.NBROKMIN AS ""MinBrok"", " _
            & " TBLCCMBROKMAST.CBROKDEFAULT as ""BrokDefault"", TBLCCMBROKMAST.NCONTRACTBROK AS ""TotalBrok"", TBLCCMBROKMAST.CMINBOTHSIDE AS ""MinBothSide"", TBLCCMBROKMAST.NMAXORDERBROK as ""MaxOrderBrok"", " _
            & " TBLCCMBROKMAST.nfarcontractbrok as ""FARContractBrok"", " _
            & " TBLCCMBROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"", TBLCCMBROKMAST.NFOMAXBROK as ""FOMaxBrok"", TBLCCMBROKMAST.CMAKER AS ""Maker"", TBLCCMBROKMAST.CCHECKER AS ""Checker"",  " _
            & "DECODE(TBLCCMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMBROKMAST")
        End If
    End Function

    Public Function FillJobBrokerage_Helper(Optional pcBrokCode As String = Nothing, Optional pcFirmNo As String = Nothing) As String
        ' Without a code, a single starter row comes back from DUAL: start 0.0001, end 0, every
        ' rate 0, every unit '%  ' and blank row ids.
        If pcBrokCode Is Nothing Then
            Return " SELECT 0.0001 as STARTRS, 0 as ENDRS, 0 as BROKRATE, '%  ' as BROKRS, " _
                & "0 as DSQUARE, '%  ' as DSQRS, 0 as VSQUARE,  '%  '  as VSQAURERS, 0 as OPENPOS," _
                & "'%  '  as OPPOSRS,' ' as  CROWID, ' ' as CCCMROWID FROM dual "
        End If
        ' Quotes in the firm number and code are doubled, so O'K becomes 'O''K'. Linked rows
        ' expose their ROWID as CROWID with a blank CCCMROWID. Local rows pass through their
        ' stored CROWID and expose their own ROWID as CCCMROWID, so both ids travel with each
        ' local row.
        Return GetProperValue(" SELECT STARTRS,ENDRS,BROKRATE,BROKRS," _
           & "DSQUARE,DSQRS,VSQUARE,  VSQAURERS,OPENPOS,OPPOSRS,ROWID as CROWID,' ' as CCCMROWID FROM BROKDETL@cmldlink " _
           & " WHERE FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " _
           & "AND BROKCODE='" & Replace(pcBrokCode, "'", "''") & "' ORDER BY STARTRS ", " SELECT TBLCCMBROKDETL.NSTARTRS as STARTRS,TBLCCMBROKDETL.NENDRS as ENDRS,TBLCCMBROKDETL.NBROKRATE as BROKRATE, " _
           & " TBLCCMBROKDETL.CBROKRS as BROKRS,TBLCCMBROKDETL.NDSQUARE as DSQUARE,TBLCCMBROKDETL.CDSQRS as DSQRS," _
           & "TBLCCMBROKDETL.NVSQUARE as VSQUARE, " _
           & " TBLCCMBROKDETL.CVSQAURERS as VSQAURERS,TBLCCMBROKDETL.NOPENPOS as OPENPOS," _
           & "TBLCCMBROKDETL.COPPOSRS as OPPOSRS, CROWID, ROWID as CCCMROWID  " _
           & " FROM TBLCCMBROKDETL  " _
           & " WHERE TBLCCMBROKDETL.CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " _
           & " AND TBLCCMBROKDETL.CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " _
           & " ORDER BY STARTRS ")
    End Function

    Public Sub FillDNFillDisplay_Helper()

        ' GetProperValue_FillAndDisplay is called directly, so the client flags play no part and
        ' only gcBrokslabcheckermaker decides the table.
        Dim lcSelQuery As Object = GetProperValue_FillAndDisplay(" SELECT BROKMAST.BROKCODE as ""Code""  FROM BROKMAST@CMLDLINK  ", " SELECT TBLCCMBROKMAST.CBROKCODE AS ""Code""  FROM TBLCCMBROKMAST  ")
        Dim laValueEntryHelpArray() As String


        ' GROUP BY leaves one row per code. No ORDER BY is appended, so the database decides the
        ' row order.
        lcSelQuery = lcSelQuery & GetProperValue_FillAndDisplay("  group by BROKCODE ", "  group by CBROKCODE ")

        ' Code is the alias used by both SELECT forms above, so the help column resolves whichever
        ' table was read.
        laValueEntryHelpArray = New String() {"Code"}
        moFrmDisplayBrok.FillDNFillDisplay(lcSelQuery, laValueEntryHelpArray, moFrmDisplayBrok.chkCboEditFirmNo)

    End Sub
    Public Sub OnBrowse_Helper()

        Dim lcBrowseQuery As String = GetDisplayQuery_Helper()
        Dim lcRetString() As String
        Dim lFrmBrowse As New FrmCommonBrowse
        Dim lcFindExpr As String

        ' The display query is built with its default sequence, so BrokDefault comes back
        ' unconverted, and the ORDER BY follows its closing FROM clause.
        lcBrowseQuery = lcBrowseQuery & GetOrderBy_Helper()
        With lFrmBrowse
            .pcBrowFormCap = "Browse : " & moFrmDisplayBrok.Text
            .pcColWidth = "100,100,250,80"
            .pcBrowQuery = lcBrowseQuery
            ' There are four column names, one for each width in pcColWidth, and each is picked
            ' for the active source.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "," & GetProperValue("BROKCODE", "cBROKCODE") & "," & GetProperValue("BROKNAME", "CBROKNAME") & "," & GetProperValue("BROKMIN", "NBROKMIN")
            .mbmultivalue = True
            .ShowDialog(moFrmDisplayBrok)

            ' No return string means nothing was chosen, and the method leaves without locating a
            ' row.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With

        ' The chosen row arrives comma-separated. The second field becomes the Code filter and the
        ' first is passed as FindIndex's second argument, so "F1,J7" searches Code = 'J7' with F1.
        lcRetString = Split(lFrmBrowse.pcBrowRetString, ",")

        If lcRetString.Count > 0 Then
            lcFindExpr = "Code = '" & lcRetString(1) & "'"

            moFrmDisplayBrok.FindIndex(lcFindExpr, lcRetString(0), True, False)
        End If

    End Sub

    Public Sub OnFind_Helper()

        ' The linked form trims BROKNAME and has no Maker, Checker or Status columns. The local
        ' form trims CBROKNAME and adds all three.
        Dim lcSearchQuery As Object = GetProperValue(" SELECT BROKMAST.FIRMNUMBER as ""FirmNumber"", BROKMAST.BROKCODE as ""Code"", trim(BROKMAST.BROKNAME) as ""BrokName"", BROKMAST.BROKMIN as ""MinBrok"", BROKMAST.BROKDEFAULT as ""BrokDefault"", BROKMAST.NCONTRACTBROK as ""TotalBrok"", " _
            & "BROKMAST.CMINBOTHSIDE as ""MinBothSide"", BROKMAST.NMAXORDERBROK as ""MaxOrderBrok"", " _
            & " BROKMAST.nfarcontractbrok as ""FARContractBrok"" , BROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"", " _
            & " BROKMAST.NFOMAXBROK as ""FOMaxBrok"" FROM BROKMAST@CMLDLINK ", " SELECT TBLCCMBROKMAST.CFIRMNUMBER AS ""FirmNumber"", TBLCCMBROKMAST.CBROKCODE as ""Code"", trim(TBLCCMBROKMAST.CBROKNAME) as ""BrokName"", TBLCCMBROKMAST.NBROKMIN AS ""MinBrok"", " _
            & " TBLCCMBROKMAST.CBROKDEFAULT as ""BrokDefault"", TBLCCMBROKMAST.NCONTRACTBROK AS ""TotalBrok"", TBLCCMBROKMAST.CMINBOTHSIDE AS ""MinBothSide"", TBLCCMBROKMAST.NMAXORDERBROK as ""MaxOrderBrok"", " _
            & " TBLCCMBROKMAST.nfarcontractbrok as ""FARContractBrok"", " _
            & " TBLCCMBROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"", " _
            & " TBLCCMBROKMAST.NFOMAXBROK as ""FOMaxBrok"", TBLCCMBROKMAST.CMAKER AS ""Maker"", TBLCCMBROKMAST.CCHECKER AS ""Checker"", " _
            & " DECODE(TBLCCMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMBROKMAST")

        Dim lcFindExpr As String
        Dim lcRetString() As String
        Dim lobjFrmSearch As New frmCommonSearch

        With lobjFrmSearch
            .pcSearchFormCap = "Search : " & moFrmDisplayBrok.Text
            .pcColWidth = "100,100,250,80"
            .Height = 348
            .Width = 1000
            .SearchSQL = lcSearchQuery
            ' The ordering comes from the form's own GetOrderBy, not from GetOrderBy_Helper.
            .OrderBy = moFrmDisplayBrok.GetOrderBy()
            ' Each caption and column are joined by §, and the entries are separated by ¥. The
            ' column names switch along with the query's source.
            .SearchFiledsList = "LD-Firm Number" & "§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "¥" _
             & "LD-Brok Code" & "§" & GetProperValue("BROKCODE", "CBROKCODE") & "¥" & "LD-Brok Name" & "§" & GetProperValue("BROKNAME", "CBROKNAME") & "¥" _
             & "LD-Min Brok" & "§" & GetProperValue("BROKMIN", "NBROKMIN") & " "
            .ShowDialog(moFrmDisplayBrok)

        End With
        ' The search result is split on ¥ and is used only when it has at least two fields: the
        ' second forms the Code filter and the first goes to FindIndex.
        lcRetString = Split(lobjFrmSearch.pcSearchRetString, "¥")

        If lcRetString.Count > 1 Then
            lcFindExpr = String.Format("Code='{0}'", lcRetString(1))
            moFrmDisplayBrok.FindIndex(lcFindExpr, lcRetString(0), True, False)
        End If
        lobjFrmSearch = Nothing

    End Sub
End Class
