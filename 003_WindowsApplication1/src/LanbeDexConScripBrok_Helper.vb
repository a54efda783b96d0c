' Builds the SQL and dialog settings for a form showing consolidated scrip brokerage schemes keyed
' by brokerage code, and returns results through the form's FindIndex and FillDNFillDisplay. Each
' query or column name comes in two forms: scripconsbrok tables over the CMLDLINK link, or local
' TBLCCMSCRIPCONSBROK tables that add maker, checker and status. GetProperValue picks one using
' the inherited call flags and gcBrokslabcheckermaker. FillDNFillDisplay_Helper instead uses
' GetProperValue_FillAndDisplay, which looks at the global alone. Under Option Compare Text those
' choices ignore case.
Option Compare Text

Friend Class LanbeDexConScripBrok_Helper
    Inherits FirmExistence
    'form object to refer frmDisplayConScripBrok form
    Private moFrmDisplayConScripBrok As frmDisplayConScripBrok

    ''' <summary>
    ''' The form is kept typed, for its own members, and also in the inherited moFormObj.
    ''' </summary>
    Public Sub New(ByVal poClScripBrok As frmDisplayConScripBrok)
        moFrmDisplayConScripBrok = poClScripBrok
        'Set Common Form Object
        moFormObj = poClScripBrok
    End Sub

    ''' <summary>
    ''' The second value needs gcBrokslabcheckermaker to be "Y", and, when called from the client
    ''' screen, the verify flag as well. Example: not called from the client and the global set to
    ''' "N" returns the first argument.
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
    ''' "" or "N" returns the first argument and "Y" the second. Other values reach the empty Case
    ''' Else and yield Nothing.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object)

        Select Case gcBrokslabcheckermaker

            Case "", "N"

                Return lValueForBlankAndN

            Case "Y"

                Return lValueForY

            Case Else

        End Select

    End Function

    ''' <summary>
    ''' The sort column must match the table the display and search queries read for the same
    ''' choice.
    ''' </summary>
    Public Function GetOrderBy_Helper() As String

        Return GetProperValue(" Order by brokcode ", " Order by Cbrokcode ")

    End Function

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String

        'Approved data query or unapproved data query
        Return GetProperValue(GetDisplayQuery_Query, "SELECT TBLCCMSCRIPCONSBROK.CFIRMNUMBER as ""FirmNumber"",        TBLCCMSCRIPCONSBROK.CBROKCODE AS ""BrokCode"",        TBLCCMSCRIPCONSBROK.CBROKNAME AS ""BrokName"",        TBLCCMSCRIPCONSBROK.NBROKMIN AS ""BrokMin"",        TBLCCMSCRIPCONSBROK.CBROKDEFAULT AS ""IsDefault"",        TBLCCMSCRIPCONSBROK.CMAKER as ""Maker"",        TBLCCMSCRIPCONSBROK.CCHECKER as ""Checker"",        DECODE(TBLCCMSCRIPCONSBROK.CSTATUS,               'V',               'VERIFIED',               'T',               'TRANSMITTED',               'I',               'IN-ACTIVE') AS ""Status""   FROM TBLCCMSCRIPCONSBROK ")

    End Function

    ''' <summary>
    ''' Returns the scrip rows of one brokerage scheme in one firm, joined to COMPANY for the scrip
    ''' name and limited to CATEGORY 'EQUITY' in the same firm. Grouping on every selected column
    ''' collapses identical result rows. The link variant gives its ROWID as CROWID with a blank
    ''' CCCMROWID; the local one gives its stored CROWID plus its own ROWID as CCCMROWID.
    ''' </summary>
    Public Function FillConScripBrokerage_Helper(Optional ByVal pcBrokCode As String = Nothing, _
                                           Optional ByVal pcFirmNo As String = Nothing) As String


        ' Without a brokerage code, one default row from dual is returned: a range of 0.0001 to
        ' 9999999.9999, zero amounts, '%  ' units, CCONTBROK 'N', and blank scrip fields and row
        ' ids.
        If pcBrokCode Is Nothing Then

            'To show at least one record.
            Return "SELECT  '' as COMPCODE,        '' as CSCRIPNAME,        0.0001 as STARTRS,        9999999.9999 as ENDRS,        0 as BROKRATE,        '%  ' as BROKRS,        0 as DSQUARE,        '%  ' as DSQRS,        0 as BROKMIN,        0 as VSQUARE,        '%  ' as VSQAURERS,        0 as OPENPOS,        '%  ' as OPPOSRS,        'N' as CCONTBROK,        ' ' as CROWID,        ' ' as CCCMROWID   FROM dual "

        Else
            ' Quotes are doubled before the values are spliced into SQL literals; X'Y becomes
            ' X''Y.
            pcBrokCode = Replace(pcBrokCode, "'", "''")
            pcFirmNo = Replace(pcFirmNo, "'", "''")
            ' Respective row is selected from the table.
            Return GetProperValue(" SELECT  COMPCODE,COMPANY.FIBSACCT AS CSCRIPNAME,STARTRS,ENDRS,BROKRATE,BROKRS,DSQUARE,DSQRS,BROKMIN,VSQUARE,  VSQAURERS,OPENPOS,OPPOSRS,CCONTBROK,scripconsbrokdet.ROWID as CROWID,' ' as CCCMROWID  FROM scripconsbrokdet@cmldlink ,COMPANY@cmldlink WHERE scripconsbrokdet.FIRMNUMBER = '" & pcFirmNo & "'  AND BROKCODE='" & pcBrokCode & "'  AND scripconsbrokdet.COMPCODE=COMPANY.OOWNCODE AND COMPANY.CATEGORY='EQUITY' AND scripconsbrokdet.FIRMNUMBER=COMPANY.FIRMNUMBER Group by  COMPCODE,COMPANY.FIBSACCT,STARTRS,ENDRS,BROKRATE,BROKRS,DSQUARE,DSQRS,BROKMIN,VSQUARE,  VSQAURERS,OPENPOS,OPPOSRS,CCONTBROK,scripconsbrokdet.ROWID ", " SELECT TBLCCMSCRIPCONSBROKDET.CSCRIPCODE AS COMPCODE,COMPANY.FIBSACCT AS CSCRIPNAME,TBLCCMSCRIPCONSBROKDET.NSTARTRS AS STARTRS,TBLCCMSCRIPCONSBROKDET.NENDRS AS ENDRS ,  TBLCCMSCRIPCONSBROKDET.NBROKRATE AS BROKRATE,TBLCCMSCRIPCONSBROKDET.CBROKRS AS BROKRS ,TBLCCMSCRIPCONSBROKDET.NDSQUARE AS DSQUARE,TBLCCMSCRIPCONSBROKDET.CDSQRS AS DSQRS,  TBLCCMSCRIPCONSBROKDET.NBROKMIN AS BROKMIN,TBLCCMSCRIPCONSBROKDET.NVSQUARE AS VSQUARE,TBLCCMSCRIPCONSBROKDET.CVSQAURERS AS VSQAURERS,  TBLCCMSCRIPCONSBROKDET.NOPENPOS AS OPENPOS,TBLCCMSCRIPCONSBROKDET.COPPOSRS AS OPPOSRS,TBLCCMSCRIPCONSBROKDET.CCONTBROK AS CCONTBROK,  TBLCCMSCRIPCONSBROKDET.CROWID AS CROWID, TBLCCMSCRIPCONSBROKDET.ROWID AS CCCMROWID FROM TBLCCMSCRIPCONSBROKDET ,COMPANY@CMLDLINK WHERE TBLCCMSCRIPCONSBROKDET.CFIRMNUMBER = '" & pcFirmNo & "'  AND CBROKCODE='" & pcBrokCode & "'  AND tblccmscripconsbrokdet.CSCRIPCODE=COMPANY.OOWNCODE AND COMPANY.CATEGORY='EQUITY' AND tblccmscripconsbrokdet.cFIRMNUMBER=COMPANY.FIRMNUMBER group by TBLCCMSCRIPCONSBROKDET.CSCRIPCODE,COMPANY.FIBSACCT,TBLCCMSCRIPCONSBROKDET.NSTARTRS,TBLCCMSCRIPCONSBROKDET.NENDRS,  TBLCCMSCRIPCONSBROKDET.NBROKRATE,TBLCCMSCRIPCONSBROKDET.CBROKRS,TBLCCMSCRIPCONSBROKDET.NDSQUARE,TBLCCMSCRIPCONSBROKDET.CDSQRS ,  TBLCCMSCRIPCONSBROKDET.NBROKMIN,TBLCCMSCRIPCONSBROKDET.NVSQUARE,TBLCCMSCRIPCONSBROKDET.CVSQAURERS,  TBLCCMSCRIPCONSBROKDET.NOPENPOS,TBLCCMSCRIPCONSBROKDET.COPPOSRS,TBLCCMSCRIPCONSBROKDET.CCONTBROK,  TBLCCMSCRIPCONSBROKDET.CROWID, TBLCCMSCRIPCONSBROKDET.ROWID ")

        End If
    End Function

    ''' <summary>
    ''' Browses the display query with multi-select. The returned string is split on commas: element
    ''' 1 is used in the BrokCode filter and element 0 goes to FindIndex's second argument. A
    ''' Nothing return leaves the form unchanged.
    ''' </summary>
    Public Sub OnBrowse_Helper()
        Dim lcQry As String
        Dim loForm As FrmCommonBrowse
        Dim lasplit As String()

        lcQry = GetDisplayQuery_Helper()
        lcQry = lcQry & GetOrderBy_Helper()

        loForm = New FrmCommonBrowse
        With loForm
            .pcBrowFormCap = "Browse : " & moFrmDisplayConScripBrok.Text
            'Adjust the width of the columns wrt 96 dpi
            .pcColWidth = "80,80,120,70"
            .pcBrowQuery = lcQry

            ' Lists the firm, code, name and minimum columns, comma-separated. The names follow
            ' the chosen table, with a C or N prefix on the local side.
            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & _
                                    "," & GetProperValue("BROKCODE", "CBROKCODE") & _
                                    "," & GetProperValue("BROKNAME", "CBROKNAME") & _
                                    "," & GetProperValue("BROKMIN", "NBROKMIN")
            'Allow user to select multiple records
            .mbmultivalue = True
            .ShowDialog(moFrmDisplayConScripBrok)
        End With
        If loForm.pcBrowRetString Is Nothing Then
            Exit Sub
        Else
            lasplit = Split(loForm.pcBrowRetString, ",")
            If lasplit.Count > 0 Then
                Dim lcFind As String
                lcFind = "BrokCode = '" & lasplit(1) & "'"
                moFrmDisplayConScripBrok.FindIndex(lcFind, lasplit(0), True, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The search query uses its own aliases, such as BrokerageCode, rather than the display ones.
    ''' The result is split on ¥: element 1 becomes the BrokCode filter and element 0 goes to
    ''' FindIndex's second argument. A result with fewer than two parts does nothing.
    ''' </summary>
    Public Sub OnFind_Helper()
        Dim lcQry As String
        Dim loForm As frmCommonSearch
        Dim lasplit As String()

        lcQry = GetProperValue(" SELECT  scripconsbrok.FIRMNUMBER as ""Firmnumber"",  scripconsbrok.BROKCODE AS ""BrokerageCode"", scripconsbrok.BROKNAME AS ""BrokerageName"", scripconsbrok.BROKMIN AS ""MinBrokerage"" FROM scripconsbrok@CMLDLINK ", " SELECT tblccmscripconsbrok.CFIRMNUMBER as ""Firmnumber"", tblccmscripconsbrok.CBROKCODE AS ""BrokerageCode"",  tblccmscripconsbrok.CBROKNAME AS ""BrokerageName"", tblccmscripconsbrok.NBROKMIN AS ""MinBrokerage""  FROM tblccmscripconsbrok ")

        loForm = New frmCommonSearch
        With loForm
            .pcSearchFormCap = "Search : " & moFrmDisplayConScripBrok.Text
            'Adjust the width of the columns wrt 96 dpi
            .pcColWidth = "80,80,120,70,70"
            .Height = 348
            .SearchSQL = lcQry
            .OrderBy = GetOrderBy_Helper()
            ' Each entry pairs a label and a column with §, and entries are separated by ¥. The
            ' columns must belong to the table the search query reads.
            .SearchFiledsList = "LD-Firm Number§" & GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & "¥" & _
                                    "LD-Brok Code§" & GetProperValue("BROKCODE", "CBROKCODE") & "¥" & _
                                    "LD-Brok Name§" & GetProperValue("BROKNAME", "CBROKNAME") & "¥" & _
                                    "LD-Min Brok§" & GetProperValue("BROKMIN", "NBROKMIN") & " "
            .ShowDialog(moFrmDisplayConScripBrok)
        End With
        lasplit = Split(loForm.pcSearchRetString, "¥")
        If lasplit.Count > 1 Then
            moFrmDisplayConScripBrok.FindIndex(String.Format("BrokCode='{0}'", lasplit(1)), lasplit(0), True, False)
        End If
    End Sub

    ''' <summary>
    ''' The group by lists each brokerage code once. The alias array must match the BrokCode alias,
    ''' and the form also receives its firm-number check combo.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()
        'Approved data query or unapproved data query
        Dim lasplit As String()
        Dim lcFillDNFillDisplayQuery As Object
        lcFillDNFillDisplayQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query, "SELECT cbrokcode as ""BrokCode""  FROM tblccmscripconsbrok ")
        lcFillDNFillDisplayQuery = lcFillDNFillDisplayQuery & GetProperValue_FillAndDisplay(" group by brokcode order by brokcode ", " group by cbrokcode order by cbrokcode ")
        lasplit = {"BrokCode"}
        moFrmDisplayConScripBrok.FillDNFillDisplay(lcFillDNFillDisplayQuery, _
                                                  lasplit, _
                                                  moFrmDisplayConScripBrok.chkCboEditFirmNo)


    End Sub

    ''' <summary>
    ''' Maker, Checker and Status are single-space literals, so the link query has the same columns
    ''' as the local one.
    ''' </summary>
    Private Function GetDisplayQuery_Query() As String

        Return " SELECT scripconsbrok.FIRMNUMBER as ""FirmNumber"",        scripconsbrok.BROKCODE as ""BrokCode"",        scripconsbrok.BROKNAME as ""BrokName"",        scripconsbrok.BROKMIN as ""BrokMin"",        scripconsbrok.BROKDEFAULT as ""IsDefault"",        ' ' AS ""Maker"",        ' ' AS ""Checker"",        ' ' AS ""Status""   FROM scripconsbrok@CMLDLINK "

    End Function

    Private Function FillDnFillDisplay_Query() As String

        Return " SELECT BROKCODE as ""BrokCode""   FROM scripconsbrok@CMLDLINK "

    End Function
End Class
