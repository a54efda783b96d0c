' Builds the SQL and runs the browse, search and fill dialogs for a delivery-device brokerage
' form. Queries read either the linked tables DELIVERYDEV and DELDEVDETL through CMLDLINK or the
' local TBLCCMDELIVERY and TBLCCMDELDETL tables. The two sides name their columns differently
' (BROKCODE against CBROKCODE). So GetProperValue chooses not only whole queries but also the sort
' clause and every column name handed to the dialogs. All these pieces must come out under the
' same flags or the column names will not match the table queried. Option Compare Text makes the
' flag tests case-insensitive.
Option Compare Text

Public Class LdDeliveryDeviceBrok_Helper
    ''' <summary>
    ''' Owning form, set in the constructor and used as dialog owner, caption source and target of
    ''' FindIndex and FillDNFillDisplay.
    ''' </summary>
    Dim mofrmDeliveryDeviceBrok As frmDeliveryDeviceBrok

    Public Sub New(ByVal poClScripBrok As frmDeliveryDeviceBrok)
        Me.mofrmDeliveryDeviceBrok = poClScripBrok
    End Sub

    ''' <summary>
    ''' Returns the first candidate when called from the client without the brokslab verify flag;
    ''' otherwise the checker-maker flag decides through GetProperValue_FillAndDisplay.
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
    ''' Blank or "N" gives the first value and "Y" the second; any other flag value matches no
    ''' Return and the function yields Nothing.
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

    ''' <summary>
    ''' Chosen under the same flags as the display query it is appended to, because the column is
    ''' BROKCODE on the linked table and CBROKCODE locally.
    ''' </summary>
    Public Function GetOrderBy_Helper() As String
        Return GetProperValue(" Order by brokcode ", " Order by Cbrokcode ")
    End Function

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return GetProperValue(GetDisplayQuery_Query(), " SELECT TBLCCMDELIVERY.CFIRMNUMBER AS ""FirmNumber"", TBLCCMDELIVERY.CBROKCODE AS ""BrokCode"", TBLCCMDELIVERY.CBROKNAME AS ""BrokName"", TBLCCMDELIVERY.NBROKMIN AS ""BrokMin"", TBLCCMDELIVERY.CBROKDEFAULT AS ""IsDefault"",  TBLCCMDELIVERY.CMAKER AS ""Maker"", TBLCCMDELIVERY.CCHECKER AS ""Checker"",  DECODE(TBLCCMDELIVERY.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMDELIVERY")
    End Function

    ''' <summary>
    ''' With no brokerage code, returns one template row from DUAL starting at 0.01 with zero rates
    ''' and blank row ids. Otherwise it fetches the firm's and code's slabs by start amount,
    ''' doubling single quotes in both values. The local query aliases its prefixed columns back to
    ''' the linked names, so both variants bind to the same grid columns.
    ''' </summary>
    Public Function FillDeliveryDeviceBrok_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        If pcBrokCode Is Nothing Then
            Return " SELECT 0.01 as STARTRS, 0 as ENDRS,  0 as BROKRATE, '%  ' as BROKRS, 0 as DBROKRATE, '%  ' as DBROKRS ,' ' as CROWID , ' ' AS CCCMROWID  FROM DUAL "
        Else
            Return GetProperValue(" SELECT STARTRS,ENDRS,BROKRATE,BROKRS,DBROKRATE,DBROKRS,ROWID as CROWID FROM DELDEVDETL@CMLDLINK " &
                " WHERE FIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                " AND BROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " &
                " ORDER BY STARTRS ",
                " SELECT NSTARTRS AS STARTRS,NENDRS AS ENDRS,NBROKRATE AS BROKRATE,CBROKRS AS BROKRS, " &
                " NDBROKRATE AS DBROKRATE,CDBROKRS AS DBROKRS,CROWID AS CROWID, ROWID AS CCCMROWID " &
                " FROM TBLCCMDELDETL " &
                " WHERE CFIRMNUMBER = '" & Replace(pcFirmNo, "'", "''") & "' " &
                " AND CBROKCODE='" & Replace(pcBrokCode, "'", "''") & "' " &
                " ORDER BY NSTARTRS ")
        End If
    End Function
    Public Sub OnBrowse_Helper()
        Dim lcQuery As String
        Dim laStr() As String, lcCriteria As String

        ' The display query carries no sort clause, so one matching the chosen table is appended.
        lcQuery = GetDisplayQuery_Helper(2)
        lcQuery = lcQuery & GetOrderBy_Helper()

        Dim obrow As New FrmCommonBrowse
        With obrow
            .pcBrowFormCap = "Browse : " & mofrmDeliveryDeviceBrok.Text
            .pcColWidth = "80,80,120,70"
            .pcBrowQuery = lcQuery
            ' Each browse column name is chosen per table so it matches the columns of the query
            ' above.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "," & GetProperValue("BROKCODE", "CBROKCODE") & "," & GetProperValue("BROKNAME", "CBROKNAME") & "," & GetProperValue("BROKMIN", "NBROKMIN")
            .mbmultivalue = True
            .ShowDialog(mofrmDeliveryDeviceBrok)
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With

        ' Part 0 goes to FindIndex as the firm and part 1 becomes the BrokCode criterion, in the
        ' order of the browse input columns.
        laStr = Split(obrow.pcBrowRetString, ",")
        obrow.Dispose()
        If laStr.Count > 0 Then
            lcCriteria = "BrokCode = '" & laStr(1) & "'"
            mofrmDeliveryDeviceBrok.FindIndex(lcCriteria, laStr(0), True, False)
        End If
    End Sub

    Public Sub OnFind_Helper()
        ' Linked DELIVERYDEV or local TBLCCMDELIVERY master, each giving firm, code, name and
        ' minimum.
        Dim lcQuery As String = GetProperValue(" SELECT DELIVERYDEV.FIRMNUMBER as ""Firmnumber"", DELIVERYDEV.BROKCODE AS ""BrokerageCode"",  " & _
                            " DELIVERYDEV.BROKNAME AS ""BrokerageName"", DELIVERYDEV.BROKMIN AS ""MinBrokerage""  FROM DELIVERYDEV@CMLDLINK ",
                            " SELECT TBLCCMDELIVERY.CFIRMNUMBER as ""Firmnumber"", TBLCCMDELIVERY.CBROKCODE AS ""BrokerageCode"", TBLCCMDELIVERY.CBROKNAME AS ""Brokerage Name"", TBLCCMDELIVERY.NBROKMIN AS ""MinBrokerage"" FROM TBLCCMDELIVERY ")
        Dim laStr() As String, lcCriteria As String

        Dim obj As New frmCommonSearch
        With obj
            .pcSearchFormCap = "Search : " & mofrmDeliveryDeviceBrok.Text
            .pcColWidth = "80,80,120,70,70"
            .Height = 348
            .SearchSQL = lcQuery
            .OrderBy = GetOrderBy_Helper()
            ' Builds caption§column entries joined by ¥, with each column name resolved for the
            ' chosen table; the trailing space follows the last column name.
            .SearchFiledsList = "LD-Firm Number§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & _
                                   "¥" & "LD-Brok Code§" & GetProperValue("BROKCODE", "CBROKCODE") & _
                                   "¥" & "LD-Brok Name§" & GetProperValue("BROKNAME", "CBROKNAME") & _
                                   "¥" & "LD-Min Brok§" & GetProperValue("BROKMIN", "NBROKMIN") & " "
            .ShowDialog(mofrmDeliveryDeviceBrok)
        End With

        ' Needs at least two ¥-separated parts: part 1 is the brokerage code and part 0 the firm.
        laStr = Split(obj.pcSearchRetString, "¥")
        obj.Dispose()
        If laStr.Count > 1 Then
            lcCriteria = String.Format("BrokCode='{0}'", laStr(1))
            mofrmDeliveryDeviceBrok.FindIndex(lcCriteria, laStr(0), True, False)
        End If
    End Sub

    Public Sub FillDNFillDisplay_Helper()
        Dim lcQuery, lcQryFieldNm() As String

        ' Both the table and the GROUP BY/ORDER BY clause use the flag-only chooser, so BROKCODE
        ' or CBROKCODE always matches the table picked. GetOrderBy_Helper would also read the
        ' client flags and could pick the other name.
        lcQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query(), " SELECT TBLCCMDELIVERY.CBROKCODE AS ""BrokCode""  FROM TBLCCMDELIVERY ")
        lcQuery = lcQuery & GetProperValue_FillAndDisplay(" group by BROKCODE order by BROKCODE ", " group by CBROKCODE order by CBROKCODE")

        lcQryFieldNm = New String() {"BrokCode"}
        ' The single field name matches the BrokCode alias used by both queries.
        Call mofrmDeliveryDeviceBrok.FillDNFillDisplay(lcQuery, lcQryFieldNm, mofrmDeliveryDeviceBrok.chkCboEditFirmNo)
    End Sub

    ''' <summary>
    ''' Linked display query with blank Maker and Checker and a fixed 'Transmitted' status, since
    ''' the linked table has no such columns.
    ''' </summary>
    Private Function GetDisplayQuery_Query() As String
        Return " SELECT DELIVERYDEV.FIRMNUMBER as ""FirmNumber"", DELIVERYDEV.BROKCODE AS ""BrokCode"", DELIVERYDEV.CDEVICE AS ""Device"", DELIVERYDEV.BROKNAME AS ""BrokName"", DELIVERYDEV.BROKMIN AS ""BrokMin"", DELIVERYDEV.BROKDEFAULT AS ""IsDefault"",  '' as ""Maker"", '' as ""Checker"",  'Transmitted' as ""Status"",  DELIVERYDEV.NMAXORDERBROK AS ""MaxOrderBrok"" FROM DELIVERYDEV@CMLDLINK"
    End Function

    ''' <summary>
    ''' Returns only the code column; the caller adds the grouping so each code appears once.
    ''' </summary>
    Private Function FillDnFillDisplay_Query() As String
        Return " SELECT  DELIVERYDEV.BROKCODE as ""BrokCode""  FROM  DELIVERYDEV@CMLDLINK"
    End Function

End Class
