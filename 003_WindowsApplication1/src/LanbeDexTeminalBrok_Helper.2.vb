' Builds the SQL text and runs the browse, search and broker-code list for the terminal brokerage
' screen held by this helper. GetProperValue chooses between tbltermbrokmast/tbltermbrokdetl over
' the CMLDLINK database link and the local tblccm tables. The choice rests on shared caller and
' checker-maker flags. Column names in the dialog lists and the ORDER BY clause are fixed rather
' than switched. The row picked in the browse or search form goes back to the screen's FindIndex.
' Option Compare Text makes the flag comparisons case-insensitive.
Option Compare Text
Imports System.Data.OracleClient
Imports DevExpress.Tutorials
Public Class LanbeDexTeminalBrok_Helper
    ''' <summary>
    ''' Screen given to the constructor. Its Text titles the dialogs, it is their owner, and its
    ''' FindIndex and FillDNFillDisplay receive the results.
    ''' </summary>
    Private moFrmTerminalBrok As frmDisplayTerminalBrok
    Public Sub New(ByVal poFrmTeminalBrok As frmDisplayTerminalBrok)
        Me.moFrmTerminalBrok = poFrmTeminalBrok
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
        ' A fixed clause serves every variant because both master tables name the column
        ' cbrokcode.
        Return " Order by cbrokcode "

    End Function
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return GetProperValue(GetDisplayQuery_Query(), " SELECT TBLCCMTERMBROKMAST.CFIRMNUMBER as ""FirmNumber"", " &
                    "TBLCCMTERMBROKMAST.CBROKCODE AS ""BrokCode"", " &
                    "TBLCCMTERMBROKMAST.CTERMINAL AS ""Terminal"", " &
                    "TBLCCMTERMBROKMAST.NBROKMIN AS ""BrokMin"", " &
                    "TBLCCMTERMBROKMAST.CBROKDEFAULT as ""IsDefault"",  " &
                    "TBLCCMTERMBROKMAST.CMAKER AS ""Maker"", " &
                    "TBLCCMTERMBROKMAST.CCHECKER AS ""Checker"", " &
                    " DECODE(TBLCCMTERMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status"" " &
                    " FROM TBLCCMTERMBROKMAST ")

    End Function
    Public Function FillTerminalBrok_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        ' With no broker code, returns a one-row template from DUAL (start 0.0001, end 0, rate 0,
        ' type '%', blank row ids) to seed a new slab grid. Otherwise it reads that broker's slabs
        ' ordered by NSTARTRS. Quotes in the firm and code are doubled, so O'B becomes O''B. The
        ' If operator evaluates only the branch taken.
        Return If(pcBrokCode Is Nothing, " SELECT 0.0001 NSTARTRS, 0 as NENDRS, 0 as NBROKRATE, '%  ' as CBROKRS, ' ' as CROWID, ' ' as CCCMROWID  FROM DUAL ", GetProperValue(" SELECT NSTARTRS,NENDRS,NBROKRATE,CBROKRS,ROWID as CROWID " &
                                                                           " FROM tbltermbrokdetl@CMLDLINK " &
                                                                           " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                                                                           " AND cbrokcode='" & Replace(pcBrokCode, "'", "''") & "' " &
                                                                           " ORDER BY NSTARTRS ",
                                                                           " SELECT NSTARTRS,NENDRS,NBROKRATE,CBROKRS,CROWID as CROWID, ROWID as CCCMROWID " &
                                                                           " FROM tblccmtermbrokdetl " &
                                                                           " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                                                                           " AND cbrokcode='" & Replace(pcBrokCode, "'", "''") & "' " &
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
            .pcBrowFormCap = "Browse : " & moFrmTerminalBrok.Text
            .pcColWidth = "80,80,80,120,50"
            .pcBrowQuery = lcBrowseQuery
            ' Fixed column names are passed no matter which table the query reads.
            .pcBrowseInputString = "CFIRMNUMBER,CBROKCODE,CBROKNAME,NBROKMIN,CBROKDEFAULT"
            .mbmultivalue = True
            .ShowDialog(moFrmTerminalBrok)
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
            moFrmTerminalBrok.FindIndex(lcCnd, lcBrow(0), True, False)
        End If
    End Sub
    Public Sub OnFind_Helper()
        Dim lcSearchQuery As Object
        lcSearchQuery = GetProperValue(" SELECT tbltermbrokmast.CFIRMNUMBER as ""Firmnumber"", " &
         " tbltermbrokmast.CBROKCODE AS ""BrokerageCode"", " &
         "tbltermbrokmast.cterminal AS ""Terminal"", " &
         "tbltermbrokmast.NBROKMIN AS ""MinBrokerage"", " &
         "tbltermbrokmast.CBROKDEFAULT as ""IsDefault"" " &
         "FROM tbltermbrokmast@CMLDLINK ",
         " SELECT tblccmtermbrokmast.CFIRMNUMBER as ""Firmnumber"", " &
         "tblccmtermbrokmast.CBROKCODE AS ""BrokerageCode"", " &
         "tblccmtermbrokmast.cterminal AS ""Terminal"", " &
         "tblccmtermbrokmast.NBROKMIN AS ""MinBrokerage"", " &
         "tblccmtermbrokmast.CBROKDEFAULT as ""IsDefault"" " &
         "FROM tblccmtermbrokmast")

        Dim lFrmSrch As New frmCommonSearch
        Dim lcSrch As String()

        With lFrmSrch
            .pcSearchFormCap = "Search : " & moFrmTerminalBrok.Text
            .pcColWidth = "80,80,120,50"
            .Height = 348
            .SearchSQL = lcSearchQuery
            .OrderBy = GetOrderBy_Helper()
            ' Each entry is label§column, and entries are joined by ¥. The names here are fixed
            ' instead of chosen per table.
            .SearchFiledsList = "LD-Firm Number§CFIRMNUMBER¥" &
                                    "LD-Brok Code§CBROKCODE¥" &
                                    "LD-Brok Name§CBROKNAME¥" &
                                    "LD-Min Brok§NBROKMIN "
            .ShowDialog(moFrmTerminalBrok)
        End With
        ' At least two ¥-separated parts are needed: part 0 is the firm number and part 1 the
        ' broker code. A single part, such as from an empty return, skips the lookup.
        lcSrch = Split(lFrmSrch.pcSearchRetString, "¥")
        lFrmSrch.Dispose()
        If lcSrch.Count > 1 Then
            moFrmTerminalBrok.FindIndex(String.Format("BrokCode='{0}'", lcSrch(1)), lcSrch(0), True, False)
        End If
    End Sub
    Public Sub FillDNFillDisplay_Helper()
        Dim lcQuery As Object, lcOrderBy As String()
        ' Calls GetProperValue_FillAndDisplay directly, so the client flags are ignored and only
        ' the checker-maker flag chooses the table.
        lcQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query(),
                                           " SELECT tblccmtermbrokmast.cbrokcode as ""BrokCode"" " &
                                           " FROM tblccmtermbrokmast ")

        ' Both master tables use CBROKCODE, so the grouping and the shared order clause need no
        ' switch. Grouping keeps one row per code across firms.
        lcQuery = lcQuery & " group by CBROKCODE "
        lcQuery = lcQuery & GetOrderBy_Helper()
        lcOrderBy = New String() {"BrokCode"}
        moFrmTerminalBrok.FillDNFillDisplay(lcQuery, lcOrderBy, moFrmTerminalBrok.chkCboEditFirmNo)
    End Sub

    Private Function GetDisplayQuery_Query() As String
        ' Empty Checker, Maker and Status columns give the link query the same shape as the
        ' local-table query.
        Return " SELECT tbltermbrokmast.CFIRMNUMBER as ""FirmNumber"", " &
                    "tbltermbrokmast.cbrokcode AS ""BrokCode"", " &
                    "tbltermbrokmast.cterminal AS ""Terminal"", " &
                    "tbltermbrokmast.nbrokmin AS ""BrokMin"", " &
                    " tbltermbrokmast.cbrokdefault as ""IsDefault"" , " &
                    " '' AS ""Checker"", " &
                    "'' AS ""Maker"", " &
                    "'' AS ""Status"" " &
                    " FROM tbltermbrokmast@CMLDLINK "
    End Function
    Private Function FillDnFillDisplay_Query() As String
        Return " SELECT tbltermbrokmast.cbrokcode as ""BrokCode"" " &
                    " FROM tbltermbrokmast@CMLDLINK "
    End Function

End Class
