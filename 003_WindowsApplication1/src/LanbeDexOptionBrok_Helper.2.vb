' Builds the SQL text and runs the browse, search and broker-code list for the option brokerage
' screen held by this helper. Every query and column name goes through GetProperValue, which
' chooses between the FOWRITMAST/FOWRITDETL tables over the CMLDLINK database link and the local
' TBLCCMFOWRITMAST/TBLCCMFOWRITDETL tables. The choice rests on shared caller and checker-maker
' flags. The chosen query goes to the common browse or search form, and the row the user picks
' goes back to the screen's FindIndex. Option Compare Text makes the flag tests case-insensitive,
' so "y" counts as "Y".
Option Compare Text
Imports System.Data.OracleClient
Imports DevExpress.Tutorials
Public Class LanbeDexOptionBrok_Helper
    ''' <summary>
    ''' Screen given to the constructor. Its Text titles the dialogs, it is their owner, and its
    ''' FindIndex and FillDNFillDisplay receive the results.
    ''' </summary>
    Private moFrmOptionBrok As frmDisplayOptionBrok
    Public Sub New(ByVal poFrmOptionBrok As frmDisplayOptionBrok)
        Me.moFrmOptionBrok = poFrmOptionBrok
    End Sub
    ''' <summary>
    ''' Returns the first (link-table) argument whenever the caller flag is set without the
    ''' slab-verify flag. Every other combination defers to GetProperValue_FillAndDisplay, so the
    ''' checker-maker flag decides.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object)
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
    ''' <summary>
    ''' Chooses by the checker-maker flag alone: blank or N gives the first argument and Y gives the
    ''' second. Any other value reaches the empty Case Else, and the unassigned Object local is
    ''' returned as Nothing.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object)
        Dim lReturnValue As Object
        Select Case True
            Case gcBrokslabcheckermaker = "" Or gcBrokslabcheckermaker = "N"
                lReturnValue = lValueForBlankAndN
            Case gcBrokslabcheckermaker = "Y"
                lReturnValue = lValueForY
            Case Else

        End Select
        Return lReturnValue
    End Function
    Public Function GetOrderBy_Helper() As String
        ' The order clause must name the column of whichever table the display query reads, so it
        ' is chosen by the same rule as that query.
        Return GetProperValue(" Order by brokcode ", " Order by Cbrokcode ")
    End Function
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2, Optional ByVal gcksinsql As String = "0") As String
        Return GetProperValue(GetDisplayQuery_Query(), " SELECT TBLCCMFOWRITMAST.CFIRMNUMBER AS ""FirmNumber"", " &
         "TBLCCMFOWRITMAST.CBROKCODE AS ""BrokCode"", " &
         "TBLCCMFOWRITMAST.CBROKNAME AS ""BrokName"", " &
         " tblccmFOWRITMAST.NBROKMIN AS ""BrokMin"", " &
        "tblccmFOWRITMAST.CBROKDEFAULT as ""IsDefault"", " &
         " TBLCCMFOWRITMAST.CMAKER AS ""Maker"", " &
         "TBLCCMFOWRITMAST.CCHECKER AS ""Checker"", " &
         "DECODE(TBLCCMFOWRITMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status"" " &
         " FROM TBLCCMFOWRITMAST ")
    End Function
    Public Function FillOptionBrok_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        ' With no broker code, returns a one-row template from DUAL (start 0.01, end 0, rate 0,
        ' type '%', empty row ids) to seed a new slab grid. Otherwise it reads that broker's slabs
        ' ordered by start amount. Quotes in the firm and code are doubled, so O'B becomes O''B
        ' and the literal stays intact. The If operator evaluates only the branch taken.
        Return If(pcBrokCode Is Nothing, " SELECT 0.01 STARTRS,  0 as ENDRS, 0 as BROKRATE, '%  ' as BROKRS, '' as CROWID,  '' as CCCMROWID  FROM DUAL ", GetProperValue(" SELECT STARTRS,ENDRS,BROKRATE,BROKRS,ROWID as CROWID, '' as CCCMROWID " &
                              " FROM FOWRITDETL@CMLDLINK " &
                              " WHERE FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                              " AND BROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " &
                              " ORDER BY STARTRS ",
                              " SELECT NSTARTRS as STARTRS,NENDRS as ENDRS,NBROKRATE as BROKRATE,CBROKRS as BROKRS,CROWID as CROWID, ROWID as CCCMROWID " &
                              " FROM TBLCCMFOWRITDETL " &
                              " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                              " AND CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " &
                              " ORDER BY NSTARTRS "))
    End Function
    Public Sub OnBrowse_Helper()
        Dim lcBrowseQuery As String
        lcBrowseQuery = GetDisplayQuery_Helper()
        ' The order clause is appended after FROM, so the browse lists rows by broker code.
        lcBrowseQuery += GetOrderBy_Helper()

        Dim lFrmBrowse As New FrmCommonBrowse
        Dim lcBrow As String()
        Dim lcCnd As String
        With lFrmBrowse
            .pcBrowFormCap = "Browse : " & moFrmOptionBrok.Text
            .pcColWidth = "80,80,120,50"
            .pcBrowQuery = lcBrowseQuery
            ' Column list for the browse form, in the order firm, code, name, minimum. Its names
            ' follow the same table choice as the query.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "," & GetProperValue("BROKCODE", "CBROKCODE") _
                                                         & "," & GetProperValue("BROKNAME", "CBROKNAME") & "," & GetProperValue("BROKMIN", "NBROKMIN")
            .mbmultivalue = True
            .ShowDialog(moFrmOptionBrok)
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With
        ' The returned row is comma-separated in input-column order, so index 0 is the firm number
        ' and index 1 is the broker code used to locate the record.
        lcBrow = Split(lFrmBrowse.pcBrowRetString, ",")
        lFrmBrowse.Dispose()
        If lcBrow.Count > 0 Then
            lcCnd = "BrokCode = '" & lcBrow(1) & "'"
            moFrmOptionBrok.FindIndex(lcCnd, lcBrow(0), True, False)
        End If
    End Sub
    Public Sub OnFind_Helper()
        Dim lcSearchQuery As Object
        lcSearchQuery = GetProperValue(" SELECT FOWRITMAST.FIRMNUMBER as ""Firmnumber"", " &
        "FOWRITMAST.BROKCODE AS ""BrokerageCode"", " &
         "FOWRITMAST.BROKNAME AS ""BrokerageName"", " &
         "FOWRITMAST.BROKMIN AS ""MinBrokerage"" " &
         " FROM FOWRITMAST@CMLDLINK ",
         " SELECT TBLCCMFOWRITMAST.CFIRMNUMBER as ""Firmnumber"", " &
         "TBLCCMFOWRITMAST.CBROKCODE AS ""BrokerageCode"", " &
         " TBLCCMFOWRITMAST.CBROKNAME AS ""BrokerageName"", " &
         " TBLCCMFOWRITMAST.NBROKMIN AS ""MinBrokerage"" " &
         "FROM TBLCCMFOWRITMAST ")

        Dim lFrmSrch As New frmCommonSearch
        Dim lcSrch As String()

        With lFrmSrch
            .pcSearchFormCap = "Search : " & moFrmOptionBrok.Text
            .pcColWidth = "80,80,120,50"
            .Height = 348
            .SearchSQL = lcSearchQuery
            .OrderBy = GetOrderBy_Helper()
            ' Each entry is label§column, and entries are joined by ¥. The column names follow the
            ' table chosen for SearchSQL.
            .SearchFiledsList = "LD-Firm Number§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "¥" &
                                    "LD-Brok Code§" & GetProperValue("BROKCODE", "CBROKCODE") & "¥" &
                                    "LD-Brok Name§" & GetProperValue("BROKNAME", "CBROKNAME") & "¥" &
                                    "LD-Min Brok§" & GetProperValue("BROKMIN", "NBROKMIN") & " "
            .ShowDialog(moFrmOptionBrok)
        End With
        ' At least two ¥-separated parts are needed: part 0 is the firm number and part 1 the
        ' broker code. A single part, such as from an empty return, skips the lookup.
        lcSrch = Split(lFrmSrch.pcSearchRetString, "¥")
        lFrmSrch.Dispose()
        If lcSrch.Count > 1 Then
            moFrmOptionBrok.FindIndex(String.Format("BrokCode='{0}'", lcSrch(1)), lcSrch(0), True, False)
        End If
    End Sub
    Public Sub FillDNFillDisplay_Helper()
        Dim lcQuery As Object, lcOrderBy As String()
        ' Calls GetProperValue_FillAndDisplay directly, so the client flags are ignored and only
        ' the checker-maker flag chooses the table.
        lcQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query(),
                                                " SELECT TBLCCMFOWRITMAST.CBROKCODE AS ""BrokCode"" " &
                                                " FROM TBLCCMFOWRITMAST ")

        ' Grouping collapses a code that appears under several firms into one row. The clause is
        ' chosen by the same flag, so its column exists in the selected table.
        lcQuery = lcQuery & GetProperValue_FillAndDisplay(" group by BROKCODE order by BROKCODE ", " group by CBROKCODE order by CBROKCODE ")
        lcOrderBy = New String() {"BrokCode"}
        moFrmOptionBrok.FillDNFillDisplay(lcQuery, lcOrderBy, moFrmOptionBrok.chkCboEditFirmNo)
    End Sub
    Private Function GetDisplayQuery_Query() As String
        ' Empty Checker, Maker and Status columns give the link query the same shape as the
        ' local-table query.
        Return " SELECT FOWRITMAST.FIRMNUMBER as ""FirmNumber"", " &
                    "FOWRITMAST.BROKCODE AS ""BrokCode"", " &
                    "FOWRITMAST.BROKNAME AS ""BrokName"", " &
                        "FOWRITMAST.BROKMIN AS ""BrokMin"", " &
                        "FOWRITMAST.BROKDEFAULT as ""IsDefault"" , " &
                    "'' AS ""Checker"", " &
                    "'' AS ""Maker"", " &
                    "'' AS ""Status"" " &
                " FROM FOWRITMAST@CMLDLINK "
    End Function
    Private Function FillDnFillDisplay_Query() As String
        Return " SELECT FOWRITMAST.BROKCODE as ""BrokCode"" " &
                " FROM FOWRITMAST@CMLDLINK "
    End Function
End Class
