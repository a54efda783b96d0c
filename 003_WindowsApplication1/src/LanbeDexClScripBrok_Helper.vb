' Builds the SQL and dialog settings for a form showing per-client, per-scrip brokerage slabs,
' then hands the results back through the form's FindIndex and FillDNFillDisplay. Nearly every
' query, sort or column name is given in two forms. One reads the CLSCMAST family of tables over
' the CMLDLINK database link. The other reads local TBLCCMCLSC tables that add maker, checker and
' status. GetProperValue and GetProperValue_FillAndDisplay choose between the two, and Option
' Compare Text lets "y" and "n" match in those choices.
Option Compare Text

Friend Class LanbeDexClScripBrok_Helper
    Inherits FirmExistence
    'form object to refer frmDisplayClScripBrok form
    Private moFrmDisplayClScripBrok As frmDisplayClScripBrok

    ''' <summary>
    ''' The form is kept in two places: typed here, for its FindIndex, FillDNFillDisplay and
    ''' controls, and in the inherited moFormObj.
    ''' </summary>
    Public Sub New(ByVal poClScripBrok As frmDisplayClScripBrok)
        moFrmDisplayClScripBrok = poClScripBrok
        'Set Common Form Object
        moFormObj = poClScripBrok
    End Sub

    ''' <summary>
    ''' When called from the client screen, the second (local) value is reachable only if the verify
    ''' flag is also set. Otherwise the first value is returned whatever gcBrokslabcheckermaker
    ''' holds. Example: a client call with no verify flag and the global set to "Y" gives the first
    ''' argument.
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
    ''' Chooses on gcBrokslabcheckermaker alone. "" or "N" gives the first argument and "Y" gives
    ''' the second. Any other value hits the empty Case Else, and the function returns Nothing.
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
    ''' OnBrowse appends this to the display query and OnFind passes it as OrderBy, so its column
    ''' must exist in the table that side reads.
    ''' </summary>
    Public Function GetOrderBy_Helper() As String

        Return GetProperValue(" Order by SCRIPCODE ", " Order by CSCRIPCODE ")

    End Function

    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String

        'Approved data query or unapproved data query
        Return GetProperValue(GetDisplayQuery_Query, " SELECT LDFIBS.Firmnumber as ""FirmNumber"",        TBLCCMCLSCMAST.CSCRIPCODE AS ""ScripCode"",        COMPANY.FIBSACCT AS ""ScripName"",        TBLCCMCLSCMAST.CCLICODE AS ""ClientCode"",        LDFIBS.FIBSACCT AS ""ClientName"",        TBLCCMCLSCMAST.CDESCRIPTION AS ""Description"",        TBLCCMCLSCMAST.CMAKER as ""Maker"",        TBLCCMCLSCMAST.CCHECKER as ""Checker"",        DECODE(TBLCCMCLSCMAST.CSTATUS,               'V',               'VERIFIED',               'T',               'TRANSMITTED',               'I',               'IN-ACTIVE') AS ""Status""   FROM TBLCCMCLSCMAST  inner join COMPANY@CMLDLINK on TBLCCMCLSCMAST.CSCRIPCODE =                                 COMPANY.OOWNCODE                            and COMPANY.Firmnumber = TBLCCMCLSCMAST.CFirmnumber  inner join LDFIBS@CMLDLINK on TBLCCMCLSCMAST.CCLICODE = LDFIBS.OOWNCODE                            and LDFIBS.Firmnumber = COMPANY.Firmnumber  ")

    End Function

    ''' <summary>
    ''' Returns the detail-slab query for one firm, scrip and client. The link variant exposes the
    ''' link row's ROWID as CROWID. The local variant returns its stored CROWID plus its own ROWID
    ''' as CCCMROWID, so both row identities travel with each slab.
    ''' </summary>
    Public Function FillCLScripBrokerage_Helper(Optional ByVal pcScripCode As String = Nothing, _
                                           Optional ByVal pcClientCode As String = Nothing, _
                                           Optional ByVal pcFirmNo As String = Nothing) As String


        ' No scrip code yields one default row from dual: a range starting at 0.0001, zero
        ' amounts, '%  ' units and blank row ids.
        If pcScripCode Is Nothing Then

            'To show at least one record.
            Return " SELECT 0.0001 as STARTRS, 0 as ENDRS,  0 as BROKRATE, '%  ' as BROKRS, 0 as DSQUARE, '%  ' as DSQRS,  0 as VSQUARE,  '%  '  as VSQAURERS, 0 as BROKMIN , 0 as OPENPOS, '%  '  as OPPOSRS,' ' as  CROWID,' ' as CCCMROWID FROM dual "

        Else
            ' Quotes are doubled because the values are spliced into SQL string literals; a code
            ' A'B becomes A''B.
            pcScripCode = Replace(pcScripCode, "'", "''")
            pcClientCode = Replace(pcClientCode, "'", "''")
            pcFirmNo = Replace(pcFirmNo, "'", "''")
            ' Respective row is selected from the table.
            Return GetProperValue(" SELECT STARTRS,ENDRS,BROKRATE,BROKRS,DSQUARE,DSQRS,VSQUARE,  VSQAURERS,BROKMIN,OPENPOS,OPPOSRS,ROWID as CROWID FROM CLSCDETL@cmldlink  WHERE FIRMNUMBER = '" & pcFirmNo & "'  AND SCRIPCODE='" & pcScripCode & "'  AND CLICODE='" & pcClientCode & "'", " SELECT TBLCCMCLSCDETL.NSTARTRS AS STARTRS,TBLCCMCLSCDETL.NENDRS AS ENDRS,TBLCCMCLSCDETL.NBROKRATE as BROKRATE,TBLCCMCLSCDETL.CBROKRS AS BROKRS,  TBLCCMCLSCDETL.NDSQUARE AS DSQUARE,TBLCCMCLSCDETL.CDSQRS AS DSQRS,TBLCCMCLSCDETL.NVSQUARE AS VSQUARE,  TBLCCMCLSCDETL.CVSQAURERS AS VSQAURERS,TBLCCMCLSCDETL.NBROKMIN AS BROKMIN,TBLCCMCLSCDETL.NOPENPOS AS OPENPOS, TBLCCMCLSCDETL.COPPOSRS AS OPPOSRS,CROWID AS CROWID, ROWID AS CCCMROWID FROM TBLCCMCLSCDETL  WHERE TBLCCMCLSCDETL.CFIRMNUMBER = '" & pcFirmNo & "'  AND TBLCCMCLSCDETL.CSCRIPCODE='" & pcScripCode & "'  AND TBLCCMCLSCDETL.CCLICODE='" & pcClientCode & "' ")

        End If
    End Function

    ''' <summary>
    ''' Shows the display query in a multi-select browse dialog. The returned string is split on
    ''' commas: element 1 is the scrip code, element 0 goes to FindIndex's second argument, and the
    ''' client code is read from the grid's focused row. A Nothing return leaves the form unchanged.
    ''' </summary>
    Public Sub OnBrowse_Helper()
        Dim lcQry As String
        Dim loForm As FrmCommonBrowse
        Dim lasplit As String()

        lcQry = GetDisplayQuery_Helper()
        lcQry = lcQry & GetOrderBy_Helper()

        loForm = New FrmCommonBrowse
        With loForm
            .pcBrowFormCap = "Browse : " & moFrmDisplayClScripBrok.Text
            'Adjust the width of the columns wrt 96 dpi
            .pcColWidth = "80,80,120,80,120,200"
            .pcBrowQuery = lcQry

            .pcBrowseInputString = GetProperValue("FIRMNUMBER", "CFIRMNUMBER") & GetProperValue("SCRIPCODE", "CSCRIPCODE") & "FIBSACCT" & GetProperValue("CLICODE", "CCLICODE") & "FIBSACCT" & GetProperValue("DESCRIPTION", "CDESCRIPTION")
            'Allow user to select multiple records
            .mbmultivalue = True
            .ShowDialog(moFrmDisplayClScripBrok)
        End With
        If loForm.pcBrowRetString Is Nothing Then
            Exit Sub
        Else
            lasplit = Split(loForm.pcBrowRetString, ",")
            If lasplit.Count > 0 Then
                Dim lcFind As Object
                lcFind = "ScripCode = '" & lasplit(1) & "' and " & _
                         "ClientCode = '" & loForm.grvwBrowse.GetRowCellValue(loForm.grvwBrowse.FocusedRowHandle, loForm.grvwBrowse.Columns("ClientCode")) & "'"
                moFrmDisplayClScripBrok.FindIndex(lcFind, lasplit(0), True, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SearchFiledsList holds label§column pairs joined by ¥. The returned string is split on ¥.
    ''' Elements 1 and 3 fill the ScripCode and ClientCode filter, and element 0 goes to FindIndex's
    ''' second argument. A result with fewer than two parts does nothing.
    ''' </summary>
    Public Sub OnFind_Helper()
        Dim lcQry As String
        Dim loForm As frmCommonSearch
        Dim lasplit As String()

        lcQry = GetProperValue(GetDisplayQuery_Query, "SELECT TBLCCMCLSCMAST.CFIRMNUMBER as ""FirmNumber"",                TBLCCMCLSCMAST.CSCRIPCODE AS ""ScripCode"",                 COMPANY.FIBSACCT AS ""ScripName"",                 TBLCCMCLSCMAST.CCLICODE AS ""ClientCode"",                 LDFIBS.FIBSACCT AS ""ClientName"",                 TBLCCMCLSCMAST.CDESCRIPTION AS ""Description""   FROM TBLCCMCLSCMAST  inner join COMPANY@CMLDLINK on TBLCCMCLSCMAST.CSCRIPCODE =                                 COMPANY.OOWNCODE                    and COMPANY.Firmnumber = TBLCCMCLSCMAST.CFirmnumber  inner join LDFIBS@CMLDLINK on TBLCCMCLSCMAST.CCLICODE = LDFIBS.OOWNCODE                    and LDFIBS.Firmnumber = TBLCCMCLSCMAST.CFirmnumber  ")

        loForm = New frmCommonSearch
        With loForm
            .pcSearchFormCap = "Search : " & moFrmDisplayClScripBrok.Text
            'Adjust the width of the columns wrt 96 dpi
            .pcColWidth = "80,80,120,80,120,200"
            .Height = 348
            .SearchSQL = lcQry
            .OrderBy = GetOrderBy_Helper()
            .SearchFiledsList = "LD-Firm Number§" & GetProperValue("LDFIBS.FIRMNUMBER", "TBLCCMCLSCMAST.CFIRMNUMBER") & "¥" & _
                                    "LD-Scrip Code§" & GetProperValue("SCRIPCODE", "CSCRIPCODE") & "¥" & _
                                    "LD-Client Code§" & GetProperValue("CLICODE", "CCLICODE") & "¥" & _
                                    "LD-Description§" & GetProperValue("DESCRIPTION", "CDESCRIPTION") & " "
            .ShowDialog(moFrmDisplayClScripBrok)
        End With
        lasplit = Split(loForm.pcSearchRetString, "¥")
        If lasplit.Count > 1 Then
            moFrmDisplayClScripBrok.FindIndex(String.Format("ScripCode='{0}' and ClientCode='{1}' ", lasplit(1), lasplit(3)), lasplit(0), True, False)
        End If
    End Sub

    ''' <summary>
    ''' Calls GetProperValue_FillAndDisplay directly, so the client-call flags are ignored here. The
    ''' group by lists each scrip/client pair once, and the alias array must match the query's
    ''' ScripCode and ClientCode aliases.
    ''' </summary>
    Public Sub FillDNFillDisplay_Helper()
        'Approved data query or unapproved data query
        Dim lasplit As String()
        Dim lcFillDNFillDisplayQuery As Object
        lcFillDNFillDisplayQuery = GetProperValue_FillAndDisplay(FillDnFillDisplay_Query, " SELECT TBLCCMCLSCMAST.CSCRIPCODE as ""ScripCode"", TBLCCMCLSCMAST.CCLICODE as ""ClientCode""  FROM TBLCCMCLSCMAST ")
        lcFillDNFillDisplayQuery = lcFillDNFillDisplayQuery & GetProperValue_FillAndDisplay(" group by CLSCMAST.SCRIPCODE, CLSCMAST.CLICODE  Order by SCRIPCODE ", " group by TBLCCMCLSCMAST.CSCRIPCODE, TBLCCMCLSCMAST.CCLICODE Order by CSCRIPCODE  ")
        lasplit = {"ScripCode", "ClientCode"}
        moFrmDisplayClScripBrok.FillDNFillDisplay(lcFillDNFillDisplayQuery, _
                                                  lasplit, _
                                                  moFrmDisplayClScripBrok.chkCboEditFirmNo)

    End Sub

    ''' <summary>
    ''' Maker, Checker and Status are empty literals, so this returns the same nine aliases as the
    ''' local display query.
    ''' </summary>
    Private Function GetDisplayQuery_Query() As String

        Return " SELECT LDFIBS.FIRMNUMBER as ""FirmNumber"",        CLSCMAST.SCRIPCODE as ""ScripCode"",        COMPANY.FIBSACCT AS ""ScripName"",        CLSCMAST.CLICODE as ""ClientCode"",        LDFIBS.FIBSACCT AS ""ClientName"",        CLSCMAST.DESCRIPTION as ""Description"",        '' as ""Maker"",        '' as ""Checker"",        '' as ""Status""   FROM CLSCMAST@CMLDLINK  inner join COMPANY@CMLDLINK on CLSCMAST.SCRIPCODE =                                 COMPANY.OOWNCODE                            and COMPANY.Firmnumber = CLSCMAST.Firmnumber  inner join LDFIBS@CMLDLINK on CLSCMAST.CLICODE = LDFIBS.OOWNCODE  and LDFIBS.firmnumber = CLSCMAST.firmnumber  "
    End Function

    Private Function FillDnFillDisplay_Query() As String

        Return " SELECT CLSCMAST.SCRIPCODE as ""ScripCode"", CLSCMAST.CLICODE as ""ClientCode""   FROM CLSCMAST@CMLDLINK "

    End Function
End Class
