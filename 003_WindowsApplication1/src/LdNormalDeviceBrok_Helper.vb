' Builds the SQL text and drives the browse and search dialogs for the brokerage form passed to
' the constructor. Every choice between two query variants goes through GetProperValue or
' GetProperValue_FillAndDisplay. The first variant reads BROKMASTDEV and BROKDETLDEV over the
' CMLDLINK database link; the second reads the TBLCCMBROKMAST and TBLCCMBROKDETL tables. Which
' variant is used depends on the global flags mbCalledFromClient and mbCalledFrombrokslabverify,
' and on gcBrokslabcheckermaker. The dialog helpers pass the chosen row back to the form through
' FindIndex.
Option Compare Text

Imports DevExpress.XtraEditors

Class LdNormalDeviceBrok_Helper
    ''' <summary>
    ''' The owning form supplies dialog captions, owner windows, the firm-number editor and the
    ''' FindIndex and GetOrderBy callbacks.
    ''' </summary>
    Private moFrmNormalDeviceBrok As frmNormalDeviceBrok
    Sub New(ByVal poNormalDeviceBrok As frmNormalDeviceBrok)
        moFrmNormalDeviceBrok = poNormalDeviceBrok
    End Sub


    ''' <summary>
    ''' When mbCalledFromClient is True and mbCalledFrombrokslabverify is False, the first value is
    ''' always returned. Every other flag combination defers to gcBrokslabcheckermaker. For example,
    ''' client True, verify False and flag "Y" still gives the first value.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        If mbCalledFromClient = True Then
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
    ''' "" or "N" selects the first value and "Y" the second. Option Compare Text makes "n" and "y"
    ''' match as well, and a Nothing flag equals "" in VB. Any other flag value leaves lNewValue as
    ''' Nothing, and that is what is returned.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        Dim lNewValue As Object
        If gcBrokslabcheckermaker = "" Or gcBrokslabcheckermaker = "N" Then
            lNewValue = lValueForBlankAndN
        ElseIf gcBrokslabcheckermaker = "Y" Then
            lNewValue = lValueForY
        Else

        End If
        Return lNewValue
    End Function

    Public Function GetOrderBy_Helper() As String
        ' The two variants name the broker-code column differently, so the clause must come from
        ' the same variant as the query it is appended to.
        Return GetProperValue(" Order by BROKCODE ", " Order by CBROKCODE ")
    End Function

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' A sequence of 3 decodes BrokDefault to No/Yes; any other value, including the default 2,
        ' returns the raw column. In the first variant Maker, Checker and Status are constants;
        ' the second reads them from the table and decodes CSTATUS.
        If lnQuerySeq.Equals(3) Then
            Return GetProperValue(" SELECT  BROKMASTDEV.FIRMNUMBER as ""FirmNumber"",  BROKMASTDEV.BROKCODE as ""Code"", BROKMASTDEV.CDEVICE as ""Device"", BROKMASTDEV.BROKNAME as ""BrokName"", BROKMASTDEV.BROKMIN as ""MinBrok"", decode(BROKMAST.BROKDEFAULT,'N','No','Y','Yes') as ""BrokDefault"", BROKMASTDEV.NCONTRACTBROK as ""TotalBrok"", BROKMASTDEV.CMINBOTHSIDE as ""MinBothSide"", BROKMASTDEV.NMAXORDERBROK as ""MaxOrderBrok"",  BROKMASTDEV.nfarcontractbrok as ""FARContractBrok"",  BROKMASTDEV.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"",  BROKMASTDEV.NFOMAXBROK as ""FOMaxBrok"", '' as ""Maker"",  '' as ""Checker"", 'Transmitted' as ""Status"" , BROKMASTDEV.NFARCONTRACTBROK as ""FARContractBrok""  FROM BROKMASTDEV@CMLDLINK ", " SELECT TBLCCMBROKMAST.CFIRMNUMBER AS ""FirmNumber"",TBLCCMBROKMAST.CBROKCODE as ""Code"", TBLCCMBROKMAST.CBROKNAME as ""BrokName"", TBLCCMBROKMAST.NBROKMIN AS ""MinBrok"",  decode(TBLCCMBROKMAST.CBROKDEFAULT,'N','No','Y','Yes') as ""BrokDefault"", TBLCCMBROKMAST.NCONTRACTBROK AS ""TotalBrok"", TBLCCMBROKMAST.CMINBOTHSIDE AS ""MinBothSide"", TBLCCMBROKMAST.NMAXORDERBROK as ""MaxOrderBrok"",  TBLCCMBROKMAST.nfarcontractbrok as ""FARContractBrok"",  TBLCCMBROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"",  TBLCCMBROKMAST.NFOMAXBROK as ""FOMaxBrok"", TBLCCMBROKMAST.CMAKER AS ""Maker"", TBLCCMBROKMAST.CCHECKER AS ""Checker"",  DECODE(TBLCCMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMBROKMAST")
        Else
            Return GetProperValue(" SELECT BROKMASTDEV.FIRMNUMBER as ""FirmNumber"", BROKMASTDEV.BROKCODE as ""Code"", BROKMASTDEV.CDEVICE as ""Device"", BROKMASTDEV.BROKNAME as ""BrokName"", BROKMASTDEV.BROKMIN as ""MinBrok"", BROKMASTDEV.BROKDEFAULT as ""BrokDefault"", BROKMASTDEV.NCONTRACTBROK as ""TotalBrok"", BROKMASTDEV.CMINBOTHSIDE as ""MinBothSide"", BROKMASTDEV.NMAXORDERBROK as ""MaxOrderBrok"",  BROKMASTDEV.nfarcontractbrok as ""FARContractBrok"",  BROKMASTDEV.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"",  BROKMASTDEV.NFOMAXBROK as ""FOMaxBrok"", ' ' as ""Maker"",  ' ' as ""Checker"", 'Transmitted' as ""Status"",  BROKMASTDEV.NFARCONTRACTBROK as ""FARContractBrok""  FROM BROKMASTDEV@CMLDLINK ", " SELECT TBLCCMBROKMAST.CFIRMNUMBER AS ""FirmNumber"", TBLCCMBROKMAST.CBROKCODE as ""Code"", TBLCCMBROKMAST.CBROKNAME as ""BrokName"", TBLCCMBROKMAST.NBROKMIN AS ""MinBrok"",  TBLCCMBROKMAST.CBROKDEFAULT as ""BrokDefault"", TBLCCMBROKMAST.NCONTRACTBROK AS ""TotalBrok"", TBLCCMBROKMAST.CMINBOTHSIDE AS ""MinBothSide"", TBLCCMBROKMAST.NMAXORDERBROK as ""MaxOrderBrok"",  TBLCCMBROKMAST.nfarcontractbrok as ""FARContractBrok"",  TBLCCMBROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"",  TBLCCMBROKMAST.NFOMAXBROK as ""FOMaxBrok"", TBLCCMBROKMAST.CMAKER AS ""Maker"", TBLCCMBROKMAST.CCHECKER AS ""Checker"",  DECODE(TBLCCMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMBROKMAST")
        End If

    End Function

    Public Function FillJobBrokerage_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional pcFirmNo As String = Nothing) As String
        Dim lcJobBrokSql As Object
        ' With no broker code, the method returns a one-row template from dual (STARTRS 0.0001,
        ' zero rates and amounts, '%  ' units) whatever the flags say. It gives the detail grid a
        ' starting slab.
        If pcBrokCode Is Nothing Then
            lcJobBrokSql = " SELECT 0.0001 as STARTRS, 0 as ENDRS, 0 as BROKRATE, '%  ' as BROKRS, 0 as DSQUARE, '%  ' as DSQRS, 0 as VSQUARE,  '%  '  as VSQAURERS, 0 as OPENPOS,'%  '  as OPPOSRS,' ' as  CROWID, ' ' as CCCMROWID FROM dual "
        Else
            ' Single quotes in the firm number and broker code are doubled before being placed in
            ' the literals. Only the second variant sorts by STARTRS. CCCMROWID is blank in the
            ' first variant and is the table ROWID in the second.
            lcJobBrokSql = GetProperValue(" SELECT STARTRS,ENDRS,BROKRATE,BROKRS,DSQUARE,DSQRS,VSQUARE,  VSQAURERS,OPENPOS,OPPOSRS,ROWID as CROWID,' ' as CCCMROWID FROM BROKDETLDEV@cmldlink " _
                                        & " WHERE FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' AND BROKCODE='" & Replace(pcBrokCode, "'", "''") & "' ", " SELECT TBLCCMBROKDETL.NSTARTRS as STARTRS,TBLCCMBROKDETL.NENDRS as ENDRS,TBLCCMBROKDETL.NBROKRATE as BROKRATE, " _
                                        & " TBLCCMBROKDETL.CBROKRS as BROKRS,TBLCCMBROKDETL.NDSQUARE as DSQUARE,TBLCCMBROKDETL.CDSQRS as DSQRS,TBLCCMBROKDETL.NVSQUARE as VSQUARE, " _
                                        & " TBLCCMBROKDETL.CVSQAURERS as VSQAURERS,TBLCCMBROKDETL.NOPENPOS as OPENPOS,TBLCCMBROKDETL.COPPOSRS as OPPOSRS, CROWID, ROWID as CCCMROWID  " _
                                        & " FROM TBLCCMBROKDETL  " _
                                        & " WHERE TBLCCMBROKDETL.CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "'  AND TBLCCMBROKDETL.CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " _
                                        & " ORDER BY STARTRS ")
        End If
        Return lcJobBrokSql
    End Function

    Public Sub FillDNFillDisplay_Helper()
        Dim loJobBrokCode As Object
        ' This call uses GetProperValue_FillAndDisplay directly, so the client flags are bypassed
        ' and only gcBrokslabcheckermaker decides the table. The GROUP BY on the code column makes
        ' each broker code appear once.
        loJobBrokCode = GetProperValue_FillAndDisplay(" SELECT BROKMASTDEV.BROKCODE as ""Code""  FROM BROKMASTDEV@CMLDLINK  ", " SELECT TBLCCMBROKMAST.CBROKCODE AS ""Code""  FROM TBLCCMBROKMAST  ")
        loJobBrokCode &= GetProperValue_FillAndDisplay("  group by BROKCODE ", "  group by CBROKCODE ")
        moFrmNormalDeviceBrok.FillDNFillDisplay(loJobBrokCode, New String() {"Code"}, moFrmNormalDeviceBrok.chkCboEditFirmNo)
    End Sub

    Public Sub OnBrowse_Helper()
        Dim lcRefCur As String
        Dim lcBrowQuery As String
        lcBrowQuery = GetDisplayQuery_Helper()
        ' The order-by comes from the same GetProperValue decision as the display query, so the
        ' column names always agree.
        lcBrowQuery = lcBrowQuery & GetOrderBy_Helper()
        With New FrmCommonBrowse
            .pcBrowFormCap = "Browse : " & moFrmNormalDeviceBrok.Text
            .pcColWidth = "100,100,250,80"
            .pcBrowQuery = lcBrowQuery
            ' Four column names are listed in the same order as the column widths: firm number,
            ' code, name, minimum brokerage.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "," & GetProperValue("BROKCODE", "cBROKCODE") & "," & GetProperValue("BROKNAME", "CBROKNAME") & "," & GetProperValue("BROKMIN", "NBROKMIN")
            .mbmultivalue = True
            .ShowDialog(moFrmNormalDeviceBrok)
            ' A Nothing return string means the dialog closed without a selection, so nothing is
            ' looked up.
            If .pcBrowRetString Is Nothing Then Exit Sub
            Dim dig() As String = Split(.pcBrowRetString, ",")
            If dig.Count > 0 Then
                ' The comma-separated return string is read as firm number in element 0 and code
                ' in element 1, following the order of pcBrowseInputString.
                lcRefCur = "Code = '" & dig(1) & "'"
                moFrmNormalDeviceBrok.FindIndex(lcRefCur, dig(0), True, False)
            End If
        End With
    End Sub

    Public Sub OnFind_Helper()
        Dim locommand As Object
        ' This search query trims the broker name. Its first variant carries no Maker, Checker or
        ' Status columns.
        locommand = GetProperValue(" SELECT BROKMASTDEV.FIRMNUMBER as ""FirmNumber"", BROKMASTDEV.BROKCODE as ""Code"", BROKMASTDEV.CDEVICE as ""Device"", trim(BROKMASTDEV.BROKNAME) as ""BrokName"", BROKMASTDEV.BROKMIN as ""MinBrok"", BROKMASTDEV.BROKDEFAULT as ""BrokDefault"", BROKMASTDEV.NCONTRACTBROK as ""TotalBrok"", BROKMASTDEV.CMINBOTHSIDE as ""MinBothSide"", BROKMASTDEV.NMAXORDERBROK as ""MaxOrderBrok"",  BROKMASTDEV.NFARCONTRACTBROK as ""FARContractBrok"" , BROKMASTDEV.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"",  BROKMASTDEV.NFOMAXBROK as ""FOMaxBrok"" FROM BROKMASTDEV@CMLDLINK ", " SELECT TBLCCMBROKMAST.CFIRMNUMBER AS ""FirmNumber"", TBLCCMBROKMAST.CBROKCODE as ""Code"", trim(TBLCCMBROKMAST.CBROKNAME) as ""BrokName"", TBLCCMBROKMAST.NBROKMIN AS ""MinBrok"",  TBLCCMBROKMAST.CBROKDEFAULT as ""BrokDefault"", TBLCCMBROKMAST.NCONTRACTBROK AS ""TotalBrok"", TBLCCMBROKMAST.CMINBOTHSIDE AS ""MinBothSide"", TBLCCMBROKMAST.NMAXORDERBROK as ""MaxOrderBrok"",  TBLCCMBROKMAST.NFARCONTRACTBROK as ""FARContractBrok"" , TBLCCMBROKMAST.NMINIMUMORDERPERCENTAGE as ""MinOrderPer"",  TBLCCMBROKMAST.NFOMAXBROK as ""FOMaxBrok"", TBLCCMBROKMAST.CMAKER AS ""Maker"", TBLCCMBROKMAST.CCHECKER AS ""Checker"",  DECODE(TBLCCMBROKMAST.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMBROKMAST")
        Dim loSearch As New frmCommonSearch
        loSearch.pcSearchFormCap = "Search : " & moFrmNormalDeviceBrok.Text
        With loSearch
            .pcColWidth = "100,100,250,80"
            .Height = 348
            .Width = 1000
            .SearchSQL = locommand
            .OrderBy = moFrmNormalDeviceBrok.GetOrderBy()
            ' In the fields list, § separates a display label from its column name and ¥ separates
            ' the entries. Each entry pairs a label with the column name from the current variant.
            .SearchFiledsList = "LD-Firm Number§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "¥" & "LD-Brok Code§" & GetProperValue("BROKCODE", "CBROKCODE") & "¥" & "LD-Brok Name§" & GetProperValue("BROKNAME", "CBROKNAME") & "¥" & "LD-Min Brok§" & GetProperValue("BROKMIN", "NBROKMIN") & " "
            .ShowDialog(moFrmNormalDeviceBrok)
        End With
        Dim lcArr() As String
        ' At least two ¥-separated parts are needed. The first is used as the firm number and the
        ' second as the code for FindIndex.
        lcArr = Split(loSearch.pcSearchRetString, "¥")
        If lcArr.Count > 1 Then
            moFrmNormalDeviceBrok.FindIndex(String.Format("Code='{0}'", lcArr(1)), lcArr(0), True, False)
        End If
    End Sub


End Class
