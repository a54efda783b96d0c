' Builds the SQL text and runs the browse, search and fill dialogs for a carry-forward brokerage
' form. Each query is one of two kinds: one reads the remote master or detail tables through the
' CMLDLINK database link, the other reads the local TBLCCM tables. Every choice between them goes
' through GetProperValue, which reads the global client flag, the brokslab verify flag and the
' checker-maker flag. The form passed to the constructor is kept and used as dialog owner, as
' caption source and as target of FindIndex and FillDNFillDisplay. Option Compare Text makes the
' flag tests case-insensitive, so "y" counts as "Y".
Option Compare Text

Public Class LanbeDexCarrybrok_Helper
    ''' <summary>
    ''' Owning form, set once in the constructor; the browse, search and fill methods all depend on
    ''' it being non-Nothing.
    ''' </summary>
    Dim moFrmDisplayCarryBrok As frmDisplayCarrybrok

    Public Sub New(ByVal poDisplayCarryBrok As frmDisplayCarrybrok)
        Me.moFrmDisplayCarryBrok = poDisplayCarryBrok
    End Sub

    ''' <summary>
    ''' Returns the first candidate when called from the client outside the brokslab verify path; in
    ''' every other case the checker-maker flag decides. Example: client True, verify False and flag
    ''' "Y" still gives the first value.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        If mbCalledFromClient = True Then
            If mbCalledFrombrokslabverify = True Then
                Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
            Else
                Return lValueForBlankAndN
            End If
        Else
            'All other case

            Return GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY)
        End If
    End Function

    ''' <summary>
    ''' Looks only at the checker-maker flag: blank or "N" gives the first value and "Y" the second.
    ''' Any other flag hits no Return, so the function yields Nothing.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        Select Case True
            Case gcBrokslabcheckermaker = "" Or gcBrokslabcheckermaker = "N"
                Return lValueForBlankAndN
            Case gcBrokslabcheckermaker = "Y"
                Return lValueForY
            Case Else
        End Select
    End Function

    Public Function GetOrderBy_Helper() As String
        Return " Order by Cbrokcode "
    End Function

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return GetProperValue(GetDisplayQuery_Query(), " SELECT TBLCCMCARRYFWDBROKMAST.CFIRMNUMBER as ""FirmNumber"", TBLCCMCARRYFWDBROKMAST.CBROKCODE AS ""BrokCode"", TBLCCMCARRYFWDBROKMAST.CBROKNAME AS ""BrokName"", TBLCCMCARRYFWDBROKMAST.NBROKMIN AS ""BrokMin"",  TBLCCMCARRYFWDBROKMAST.CBROKDEFAULT ""IsDefault"" ,  TBLCCMCARRYFWDBROKMAST.CMAKER AS ""Maker"",  TBLCCMCARRYFWDBROKMAST.CCHECKER AS ""Checker"", DECODE(TBLCCMCARRYFWDBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMCARRYFWDBROKMAST ")
    End Function

    ''' <summary>
    ''' With no brokerage code, returns a one-row template from DUAL (start 1, end 0, rate 0) to
    ''' seed an empty slab grid. Otherwise it returns that firm's and code's slabs sorted by start
    ''' amount. Single quotes are doubled, so a code O'K becomes 'O''K' in the literal. The local
    ''' variant adds its own ROWID as CCCMROWID beside the stored CROWID column.
    ''' </summary>
    Public Function FillCarryBrokerage_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        If pcBrokCode Is Nothing Then
            Return " SELECT 1 NSTARTRS, 0 as NENDRS, 0 as NBROKRATE, '%  ' as CBROKRS, '' as CROWID,  '' as CCCMROWID  FROM DUAL "
        Else
            Return GetProperValue(" SELECT NSTARTRS,NENDRS,NBROKRATE,CBROKRS,ROWID as CROWID " &
                " FROM TBLCARRYFWDBROKDETAIL@CMLDLINK " &
                " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                " AND CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " &
                " ORDER BY NSTARTRS ",
                " SELECT NSTARTRS,NENDRS,NBROKRATE,CBROKRS,CROWID as CROWID, ROWID as CCCMROWID " &
                " FROM TBLCCMCARRYFWDBROKDET" &
                " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                " AND CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " &
                " ORDER BY NSTARTRS ")
        End If
    End Function

    Public Sub OnBrowse_Helper()
        Dim lcQuery As String
        Dim laStr() As String, lcCriteria As String

        ' The display query carries no ORDER BY of its own, so the sort clause is appended here.
        lcQuery = GetDisplayQuery_Helper(2)
        lcQuery = lcQuery & GetOrderBy_Helper()

        Dim obrow As New FrmCommonBrowse
        With obrow
            .pcBrowFormCap = "Browse : " & moFrmDisplayCarryBrok.Text
            .pcColWidth = "80,80,120,70"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "CFIRMNUMBER,CBROKCODE,CBROKNAME,NBROKMIN"
            .mbmultivalue = True
            .ShowDialog(moFrmDisplayCarryBrok)
            ' If the dialog gives back no selection, it is disposed and nothing is located.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With

        ' Element 0 goes to FindIndex with a BrokCode criterion built from element 1, in the order
        ' of pcBrowseInputString (firm, then code).
        laStr = Split(obrow.pcBrowRetString, ",")
        obrow.Dispose()
        If laStr.Count > 0 Then
            lcCriteria = "BrokCode = '" & laStr(1) & "'"
            moFrmDisplayCarryBrok.FindIndex(lcCriteria, laStr(0), True, False)
        End If
    End Sub

    Public Sub OnFind_Helper()
        ' The search dialog gets the query without a sort; its OrderBy is set separately below.
        Dim lcQuery As String = GetProperValue(" SELECT TBLCARRYFWDBROKMASTER.CFIRMNUMBER as ""Firmnumber"", TBLCARRYFWDBROKMASTER.CBROKCODE AS ""BrokerageCode"",  TBLCARRYFWDBROKMASTER.CBROKNAME AS ""BrokerageName"", TBLCARRYFWDBROKMASTER.NBROKMIN AS ""MinBrokerage"" FROM TBLCARRYFWDBROKMASTER@CMLDLINK ",
                            " SELECT TBLCCMCARRYFWDBROKMAST.CFIRMNUMBER AS ""Firmnumber"", TBLCCMCARRYFWDBROKMAST.CBROKCODE AS ""BrokerageCode"", TBLCCMCARRYFWDBROKMAST.CBROKNAME AS ""BrokerageName"", TBLCCMCARRYFWDBROKMAST.NBROKMIN AS ""MinBrokerage""  FROM TBLCCMCARRYFWDBROKMAST ")
        Dim laStr() As String, lcCriteria As String

        Dim obj As New frmCommonSearch
        With obj
            .pcSearchFormCap = "Search : " & moFrmDisplayCarryBrok.Text
            .pcColWidth = "80,80,120,70"
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy_Helper()
            ' Each entry is caption§column, and entries are separated by ¥.
            .SearchFiledsList = "LD-Firm Number§CFIRMNUMBER¥LD-Brok Code§CBROKCODE¥LD-Brok Name§CBROKNAME¥LD-Min Brok§NBROKMIN "
            .ShowDialog(moFrmDisplayCarryBrok)
        End With

        ' At least two ¥-separated parts are needed, because part 1 is used as the brokerage code
        ' and part 0 as the firm.
        laStr = Split(obj.pcSearchRetString, "¥")
        obj.Dispose()
        If laStr.Count > 1 Then
            lcCriteria = String.Format("BrokCode='{0}'", laStr(1))
            moFrmDisplayCarryBrok.FindIndex(lcCriteria, laStr(0), True, False)
        End If
    End Sub

    Public Sub FillDNFillDisplay_Helper()
        Dim lcQuery, lcQryFieldNm() As String

        ' Calls the flag-only chooser directly, so the client flags play no part here. GROUP BY
        ' collapses a code that appears in several firms into one entry; it works on both tables
        ' because both name the column CBROKCODE.
        lcQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query(), " SELECT TBLCCMCARRYFWDBROKMASt.CBROKCODE as ""BrokCode""   FROM TBLCCMCARRYFWDBROKMAST  ")
        lcQuery = lcQuery & " group by CBROKCODE "
        lcQuery = lcQuery & GetOrderBy_Helper()

        lcQryFieldNm = New String() {"BrokCode"}
        ' The single field name must match the BrokCode alias of the query.
        Call moFrmDisplayCarryBrok.FillDNFillDisplay(lcQuery, lcQryFieldNm, moFrmDisplayCarryBrok.chkCboEditFirmNo)
    End Sub

    ''' <summary>
    ''' Linked-table counterpart of the local display query. Maker, Checker and Status are empty
    ''' literals so both variants return the same eight columns.
    ''' </summary>
    Private Function GetDisplayQuery_Query() As String
        Return " SELECT  TBLCARRYFWDBROKMASTER.CFIRMNUMBER as ""FirmNumber"" , TBLCARRYFWDBROKMASTER.CBROKCODE AS ""BrokCode"", TBLCARRYFWDBROKMASTER.CBROKNAME AS ""BrokName"", TBLCARRYFWDBROKMASTER.NBROKMIN AS ""BrokMin"", TBLCARRYFWDBROKMASTER.CBROKDEFAULT as ""IsDefault"",  '' AS ""Maker"",  '' AS ""Checker"", '' AS ""Status""  FROM TBLCARRYFWDBROKMASTER@CMLDLINK "
    End Function

    Private Function FillDnFillDisplay_Query() As String
        Return " SELECT TBLCARRYFWDBROKMASTER.CBROKCODE as ""BrokCode""  FROM  TBLCARRYFWDBROKMASTER@CMLDLINK "
    End Function

End Class
