' Builds the SQL text for an extra-charge form and runs its browse, find and fill dialogs, handing
' the chosen firm number and charge code back to the form so it can locate a record. Nearly every
' query has two variants, and GetProperValue picks one. One variant reads
' TBLCHARGESMASTER/TBLCHARGESDETAIL through the CMLDLINK database link. The other reads the TBLCCM
' tables, which also carry maker, checker and status columns. The choice depends on
' mbCalledFrombrokslabverify and gcBrokslabcheckermaker, which are not defined in this class.
Option Compare Text
Option Explicit On

Friend Class LdExtraCharge_Helper
    ''' <summary>
    ''' The owning form supplies captions, the dialog owner, the ORDER BY clause and the FindIndex
    ''' and FillDNFillDisplay callbacks, so it must be set before any helper method runs.
    ''' </summary>
    Private moExtraCharge As frmLanbeDexExtracharge
    Public Sub New(ByVal pobjExtraCharge As frmLanbeDexExtracharge)
        moExtraCharge = pobjExtraCharge
    End Sub

    ''' <summary>
    ''' Returns lValueForY only when mbCalledFrombrokslabverify is true and gcBrokslabcheckermaker
    ''' is "Y" (Option Compare Text also accepts "y"). It returns lValueForBlankAndN when the flag
    ''' is false or the maker value is blank or "N". Any other maker value with the flag set falls
    ''' through to Nothing; for example "X" yields Nothing.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        If mbCalledFrombrokslabverify Then
            If gcBrokslabcheckermaker = "" Or gcBrokslabcheckermaker = "N" Then
                Return lValueForBlankAndN
            ElseIf gcBrokslabcheckermaker = "Y" Then
                Return lValueForY
            End If
        Else
            Return lValueForBlankAndN
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Shows the default (sequence 2) display query in a multi-value browse dialog and jumps to the
    ''' picked row.
    ''' </summary>
    Public Sub OnBrowse_Helper()
        Dim lcBrowQuery As String = GetDisplayQuery_Helper()
        Dim larrBrowRetRecord As String()
        Dim lform As New FrmCommonBrowse
        Dim lcFilterString As String

        With lform
            .pcBrowFormCap = "Browse : " + moExtraCharge.Text
            .pcColWidth = "100,100,250"
            .pcBrowQuery = lcBrowQuery
            .pcBrowseInputString = "CFIRMNUMBER,CCHARGECODE,CDESCRIPTION"
            .mbmultivalue = True
            .ShowDialog(moExtraCharge)

            ' A Nothing return string means no row came back, so the method stops without
            ' searching.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With
        ' The returned fields follow pcBrowseInputString order. Element 0 is the firm number and
        ' element 1 is the charge code.
        larrBrowRetRecord = Split(lform.pcBrowRetString, ",")

        If larrBrowRetRecord.Count > 0 Then
            lcFilterString = "Code = '" + larrBrowRetRecord(1) + "'"
            ' Filters on the "Code" alias from the display query and passes the firm number
            ' separately.
            moExtraCharge.FindIndex(lcFilterString, larrBrowRetRecord(0), True, False)
        End If
    End Sub

    Public Sub OnFind_Helper()
        Dim lcFindQuery, lcChargecode() As String
        Dim lform As New frmCommonSearch

        ' Both variants alias the columns FirmNumber/Code/Description/IsDefault. The second
        ' variant aliases TBLCCMCHARGESMASTER back to TBLCHARGESMASTER so the same column prefixes
        ' work.
        lcFindQuery = GetProperValue(" SELECT TBLCHARGESMASTER.CFIRMNUMBER as ""FirmNumber"", TBLCHARGESMASTER.CCHARGECODE AS ""Code"", TBLCHARGESMASTER.CDESCRIPTION AS ""Description"", " &
                                      "TBLCHARGESMASTER.CCHARGESDEFAULT AS ""IsDefault"" FROM TBLCHARGESMASTER@CMLDLINK ", " SELECT TBLCHARGESMASTER.CFIRMNUMBER as ""Firmnumber"", TBLCHARGESMASTER.CCHARGECODE AS ""Code"", TBLCHARGESMASTER.CDESCRIPTION AS ""Description"", " &
                                      "TBLCHARGESMASTER.CCHARGESDEFAULT AS ""IsDefault"" " &
                                      " FROM TBLccmCHARGESMASTER TBLCHARGESMASTER ")

        With lform
            .pcSearchFormCap = "Find : " & moExtraCharge.Text
            .pcColWidth = "100,100,200"
            .Height = 348
            .SearchSQL = lcFindQuery
            .OrderBy = moExtraCharge.GetOrderBy()
            ' Pairs are separated by "¥", and each pair is a label and a column name joined by
            ' "§".
            .SearchFiledsList = "LD-Firm Number§CFIRMNUMBER¥LD-Charge Code§CCHARGECODE¥LD-Charge Name§CDESCRIPTION "
            .ShowDialog(moExtraCharge)
        End With
        ' The search result is "¥"-separated. For example, "F01¥CHG1" gives firm "F01" and code
        ' "CHG1". Fewer than two parts means nothing is located.
        lcChargecode = Split(lform.pcSearchRetString, "¥")
        If lcChargecode.Count > 1 Then
            moExtraCharge.FindIndex(String.Format("Code='{0}'", lcChargecode(1)), lcChargecode(0), True, False)
        End If
    End Sub
    Public Sub FillDNFillDisplay_Helper()
        Dim larrChargeCode(0) As String
        ' GROUP BY CCHARGECODE lists each code once, even when several firms share it.
        Dim lcFillQuery = " SELECT CCHARGECODE as ""Code"" " & GetProperValue(" FROM TBLCHARGESMASTER@CMLDLINK ", " FROM TBLCCMCHARGESMASTER ")
        lcFillQuery = lcFillQuery & " group by CCHARGECODE "
        lcFillQuery = lcFillQuery & moExtraCharge.GetOrderBy()

        ' This single column name must match the "Code" alias in the query above.
        larrChargeCode(0) = "Code"
        moExtraCharge.FillDNFillDisplay(lcFillQuery, larrChargeCode, moExtraCharge.chkCboEditFirmNo)
    End Sub

    ''' <summary>
    ''' With lnQuerySeq 3, the default flag is decoded to Yes/No; any other value, including the
    ''' default 2, returns the raw flag. The linked variant fills Maker, Checker and Status with
    ''' empty strings, so both variants expose the same column names. Status decodes V/T/I, and any
    ''' other code becomes null through DECODE.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            Return GetProperValue(" SELECT TBLCHARGESMASTER.CFIRMNUMBER as ""FirmNumber""  ,  TBLCHARGESMASTER.CCHARGECODE AS ""Code"" ,  TBLCHARGESMASTER.CDESCRIPTION" +
                                   " AS ""Description"",   decode(TBLCHARGESMASTER.CCHARGESDEFAULT,'N','No','Y','Yes') as ""ChargeDefault"",   '' AS ""Checker"",   '' AS ""Maker"",   '' AS ""Status""   FROM " +
                                   "TBLCHARGESMASTER@CMLDLINK  ", " SELECT TBLCCMCHARGESMASTER.CFIRMNUMBER as ""FirmNumber"",   TBLCCMCHARGESMASTER.CCHARGECODE AS ""Code"",   TBLCCMCHARGESMASTER.CDESCRIPTION AS " +
                                   """Description"",   decode(TBLCCMCHARGESMASTER.CCHARGESDEFAULT,'N','No','Y','Yes') as ""ChargeDefault"",   TBLCCMCHARGESMASTER.CMAKER AS ""Maker""," +
                                   "   TBLCCMCHARGESMASTER.CCHECKER AS ""Checker"",   DECODE(TBLCCMCHARGESMASTER.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS " +
                                   """Status""    FROM TBLCCMCHARGESMASTER ")
        Else

            Return GetProperValue(" SELECT TBLCHARGESMASTER.CFIRMNUMBER as ""FirmNumber""  ,  TBLCHARGESMASTER.CCHARGECODE AS ""Code"",   TBLCHARGESMASTER.CDESCRIPTION" +
                                  " AS ""Description"",   TBLCHARGESMASTER.CCHARGESDEFAULT as ""ChargeDefault"",   '' AS ""Checker"",   '' AS ""Maker"",   '' AS ""Status""   FROM " +
                                  "TBLCHARGESMASTER@CMLDLINK  ", " SELECT TBLCCMCHARGESMASTER.CFIRMNUMBER as ""FirmNumber"",TBLCCMCHARGESMASTER.CCHARGECODE AS ""Code"", TBLCCMCHARGESMASTER.CDESCRIPTION" +
                                  " AS ""Description"", TBLCCMCHARGESMASTER.CCHARGESDEFAULT as ""ChargeDefault"", TBLCCMCHARGESMASTER.CMAKER AS ""Maker"", TBLCCMCHARGESMASTER.CCHECKER" +
                                  " AS ""Checker"", DECODE(TBLCCMCHARGESMASTER.CSTATUS,'V','VERIFIED','T', 'TRANSMITTED','I', 'IN-ACTIVE') AS ""Status""  FROM TBLCCMCHARGESMASTER ")
        End If
    End Function

    ''' <summary>
    ''' Without a charge code, the method returns template rows from TBLCOUNTRYCHGLOOKUP for
    ''' 'INDIA'. These rows have zero amounts, today's effective date, a far-future end date and
    ''' blank row ids, and they do not depend on GetProperValue.
    ''' </summary>
    Public Function FillExtraCharges_Helper(Optional ByVal pcChargeCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String

        If pcChargeCode Is Nothing Then
            Return " SELECT TBLCOUNTRYCHGLOOKUP.CINTERNALDESCRIPTION, 0 as ""NMINIMUMAMOUNT"" , 0 as ""NMAXIMUMAMOUNT"" , 0 as ""NPERCENTAGE""" +
                   " , TBLCOUNTRYCHGLOOKUP.CPOSTINGACCOUNT, to_date(sysdate,'dd/MM/yyyy') as ""DEFFECTIVEDATE"", TBLCOUNTRYCHGLOOKUP.CCHARGECODE, ' ' as CROWID , ' ' as CCCMROWID , to_date('31/12/2999','dd/MM/yyyy') as ""DENDDATE"" " +
                   " from TBLCOUNTRYCHGLOOKUP@cmldlink " +
                   " Where tblCountrychglookup.cCountry = 'INDIA'"
        Else
            ' Doubling single quotes keeps the values inside their SQL literals. For example, O'B
            ' becomes O''B.
            Dim lcChargeCodeSafe As String = Replace(pcChargeCode, "'", "''")
            Dim lcFirmNoSafe As String = Replace(pcFirmNo, "'", "''")
            ' Only the TBLCCM variant returns CCCMROWID, and it reuses ROWID for both CROWID and
            ' CCCMROWID.
            Return GetProperValue(" SELECT TBLCHARGESDETAIL.CINTERNALDESCRIPTION,TBLCHARGESDETAIL.NMINIMUMAMOUNT, " +
                                  "TBLCHARGESDETAIL.NMAXIMUMAMOUNT,  TBLCHARGESDETAIL.NPERCENTAGE, TBLCHARGESDETAIL.CPOSTINGACCOUNT, TBLCHARGESDETAIL.DEFFECTIVEDATE,  " +
                                  "TBLCHARGESDETAIL.CINTERNALCHARGECODE as CCHARGECODE,TBLCHARGESDETAIL.ROWID as ""CROWID"",TBLCHARGESDETAIL.DENDDATE " +
                                  " FROM TBLCHARGESDETAIL@CMLDLINK " +
                                  " WHERE CCHARGECODE= '" & lcChargeCodeSafe & "' " +
                                  " AND CFIRMNUMBER='" & lcFirmNoSafe & "'  " +
                                  "ORDER BY CINTERNALDESCRIPTION ",
                                  " SELECT TBLCCMCHARGESDETAIL.CINTERNALDESCRIPTION,TBLCCMCHARGESDETAIL.NMINIMUMAMOUNT, " +
                                  "TBLCCMCHARGESDETAIL.NMAXIMUMAMOUNT,  TBLCCMCHARGESDETAIL.NPERCENTAGE, TBLCCMCHARGESDETAIL.CPOSTINGACCOUNT, TBLCCMCHARGESDETAIL.DEFFECTIVEDATE,TBLCCMCHARGESDETAIL.CINTERNALCHARGECODE AS CCHARGECODE, " +
                                  " TBLCCMCHARGESDETAIL.ROWID AS ""CROWID"", ROWID AS ""CCCMROWID"", TBLCCMCHARGESDETAIL.DENDDATE FROM TBLCCMCHARGESDETAIL " +
                                  " WHERE CCHARGECODE= '" & lcChargeCodeSafe & "' " +
                                  " AND CFIRMNUMBER='" & lcFirmNoSafe & "'  " +
                                  "ORDER BY CINTERNALDESCRIPTION ")

        End If
    End Function
End Class
