' Builds SQL query text for NSDL master and detail screens and returns it without running it. Each
' public method takes a selector integer, tnAngleselection, picks one of several fixed SELECT
' statements, and splices caller values into them after EscapeSqlText doubles their single quotes.
' Every method then compares gcKSINSQL with cEncryptedYes. When they match, it appends cSUFFIXVAR
' and a Rnd() value kept in the shared INNSDLNO field, logs the text, replaces it with the output
' of CommonCryptoEngine.EncryptSql and logs again. A selector with no matching case leaves the
' query as an empty string, and loclsconnect is used only to report exceptions.
Imports System.Data.SqlClient
Imports CCMService.Common
Public Class clsNSDLmasterdetails
    ''' <summary>
    ''' Holds the random suffix from the most recent encrypted build in this instance. Each method
    ''' overwrites it whenever gcKSINSQL matches cEncryptedYes, so after several calls it reflects
    ''' only the last one. The plain-text path never resets it.
    ''' </summary>
    Dim INNSDLNO As String = ""

    ''' <summary>
    ''' Doubles every single quote so a value stays inside the quoted SQL literal it is placed in:
    ''' O'Brien becomes O''Brien, and a value with no quotes comes back unchanged. Nothing is
    ''' returned as Nothing, which VB's &amp; operator then concatenates as an empty string.
    ''' </summary>
    Private Function EscapeSqlText(ByVal tcValue As String) As String
        If tcValue Is Nothing Then Return tcValue
        Return tcValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns charge query text for the chosen selector. tcfeecode and tcCallbybrowse affect only
    ''' selector 3, tnfirmnumber is read only when tcCallbybrowse is False, and pcWhereCodn is read
    ''' only by selector 7. If anything throws, catchoperation is called and the function returns
    ''' Nothing, because its name is never assigned.
    ''' </summary>
    Public Function getNSDLCharges(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfeecode As String, ByVal tcCallbybrowse As Boolean, ByVal tnfirmnumber As Integer, ByVal pcWhereCodn As String, Optional ByVal gcKSINSQL As String = "0") As String
        Try


            Dim lcNSDLCharges As String = String.Empty
            Select Case tnAngleselection

                Case 1
                    ' Selectors 1 and 4 build the same statement: every Nsdl_charges column plus
                    ' feename from the fee master, matched on feecode.
                    lcNSDLCharges = " Select a.*,feename from Nsdl_charges a INNER JOIN model_determinationandcharging_feemaster b On a.feecode=b.feecode"
                Case 2
                    ' The += operators start from the empty string set above, so the first one
                    ' acts as a plain assignment.
                    lcNSDLCharges += " SELECT  Nsdl_charges.productcode,b.description,isnull(charges13,0.00) as charges13,effectivefrom,"
                    lcNSDLCharges += " effectiveto,ModifiedBy,ModifiedOn,cdocname,appliedfrom ,Nsdl_charges.systemdate,Nsdl_charges.systemtime  FROM Nsdl_charges"
                    lcNSDLCharges += " INNER JOIN Model_determinationandcharging_feemaster b ON Nsdl_charges.productcode=b.feecode "
                Case 3
                    lcNSDLCharges += " SELECT  Nsdl_charges.productcode,b.description,slabfrom,slabto,isnull(charges13,0.00) as charges13,effectivefrom,"
                    lcNSDLCharges += " effectiveto,ModifiedBy,ModifiedOn ,cdocname,nsdl_charges.appliedfrom as appliedfrom,Nsdl_charges.systemdate,Nsdl_charges.systemtime FROM Nsdl_charges "
                    lcNSDLCharges += " INNER JOIN Model_determinationandcharging_feemaster b ON Nsdl_charges.productcode=b.feecode "
                    ' The rates table is LEFT joined, so a charge row with no matching scheme
                    ' entry is still returned. The charge setup join is INNER, so a row without a
                    ' setup entry is dropped.
                    lcNSDLCharges += " left join nsdl_charges_rates on nsdl_charges.scheme=nsdl_charges_rates.seqno"
                    lcNSDLCharges += " INNER join nsdl_charge_setup c on nsdl_charges.chargecode=c.chargecode "
                    ' The chargecode '07' filter is applied to both the charge table and the setup
                    ' alias. The optional AND clauses below are appended after it.
                    lcNSDLCharges += " where  nsdl_charges.chargecode='07' and c.chargecode='07'"
                    ' A fee code that is empty or only spaces adds no product filter. Otherwise
                    ' the untrimmed value is escaped and compared to productcode.
                    If tcfeecode.Trim <> String.Empty Then
                        lcNSDLCharges += " AND  nsdl_charges.productcode='" & EscapeSqlText(tcfeecode) & "'"
                    End If
                    ' The firm filter is added only for calls not made from a browse. For example,
                    ' tnfirmnumber 5 appends "AND nsdl_charges.firmnumber=5", unquoted because the
                    ' value is an integer.
                    If tcCallbybrowse = False Then
                        lcNSDLCharges += " AND  nsdl_charges.firmnumber=" & tnfirmnumber
                    End If
                Case 4
                    lcNSDLCharges = " Select a.*,feename from Nsdl_charges a INNER JOIN model_determinationandcharging_feemaster b On a.feecode=b.feecode"

                Case 5
                    lcNSDLCharges += " Select nsdlcharges2.*,description,a.productcode from Nsdl_charges_2"
                    lcNSDLCharges += " nsdlcharges2 inner join Model_determinationandcharging_feemaster a on"
                    lcNSDLCharges += " nsdlcharges2.feecode=a.feecode"
                Case 6
                    lcNSDLCharges += " SELECT a.finstitution,a.CHARGECODE,a.SCHEME,a.SLABFROM,a.SLABTO,a.charges1,"
                    lcNSDLCharges += " a.charges2 ,a.charges3,a.charges4 ,a.charges5,a.charges6 ,a.charges7 ,a.charges8 ,"
                    lcNSDLCharges += " a.charges9,a.charges10,a.charges11,a.charges12,a.charges13,a.charges14,"
                    lcNSDLCharges += " a.charges15,a.charges16,a.charges17,a.charges18,a.charges19,a.charges20,a.EFFECTIVEFROM,a.EFFECTIVETO,a.MODIFIEDBY,"
                    lcNSDLCharges += " a.MODIFIEDON,a.chargedesc,a.lcfresh,a.lcrenew,a.ModifiedByMid,a.CharMandisRefund,a.SystemDate,a.SystemTime FROM "
                    ' Lists each charges column from 1 to 20 explicitly and excludes charge code
                    ' '16'. The inner join drops charge rows that have no setup entry.
                    lcNSDLCharges += " NSDL_CHARGES a inner join nsdl_charge_setup b on a.chargecode=b.chargecode where a.chargecode <>'16'"


                Case 7
                    ' pcWhereCodn is inserted directly after the table name, and Nothing becomes
                    ' an empty string through IIf. The first branch keeps pledge-charge rows with
                    ' charge code '07' whose Effectiveto is NULL or equals the literal that ISNULL
                    ' substitutes for NULL.
                    lcNSDLCharges = "SELECT * FROM NSDL_Pledge_Charges" & _
                                    IIf(pcWhereCodn Is Nothing, "", pcWhereCodn) & _
                                    " and ISNULL(Effectiveto,'01/01/1901') = '01/01/1901' and Chargecode='07' " & _
                                    " union  " & _
                                    " select feecode,isnull(effectivefrom,'01/01/1901')FromDate,isnull(effectiveto,'01/01/1901') Todate," & _
                                    " Description=NULL ,ModifiedBy=NULL,ModifiedOn=NULL,'' as slabfrom,'' as slabto,Charges7 =NULL,'' as scheme,Charges13=NULL,'07' as chargecode,'' as systemdate,'' as systemtime " & _
                                    " from NSDL_Charges a inner join Model_Determinationandcharging_Feemaster b" & _
                                    " on a.chargecode='07' and feecode='16A1' and ISNULL(Effectiveto,'01/01/1901') = '01/01/1901' "


            End Select
            ' This encryption step is repeated in every method. The random suffix is appended
            ' before encryption, so the encrypted text includes it, and the query is logged once
            ' before and once after the CommonCryptoEngine.EncryptSql call.
            If gcKSINSQL = cEncryptedYes Then

                ' Rnd returns a Single from zero up to but not including one, and CStr turns it
                ' into text such as 0.7055475. That text is stored in the shared field and
                ' appended after cSUFFIXVAR.
                INNSDLNO = CStr(Rnd())
                lcNSDLCharges = lcNSDLCharges + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLCharges)
                lcNSDLCharges = CommonCryptoEngine.EncryptSql(lcNSDLCharges, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLCharges)
            End If
            getNSDLCharges = lcNSDLCharges
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns company query text for selectors 1 to 3. On an exception it calls catchoperation and
    ''' returns Nothing.
    ''' </summary>
    Public Function getNSDLCompany(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcNSDLCompany As String = String.Empty
        Try

            Select Case tnAngleselection
                Case 1
                    lcNSDLCompany = " Select Company_name,address1,address2,address3,address4,pincode," & _
                                    " Contact_person,Telephone  FROM NSDL_Company "
                Case 2
                    ' The LEFT join keeps companies that have no address row, with NULL address
                    ' columns. ORDER BY 1,2 sorts by result positions, here address1 and then
                    ' address2.
                    lcNSDLCompany = " Select a.address1,a.address2,a.address3,a.address4,a.pincode,Company_name, " & _
                                    " Contact_person, a.Telephone FROM NSDL_Company" & _
                                    " LEFT JOIN NSDL_company_Address a on NSDL_company.Company_name= a.Clientname" & _
                                    " ORDER BY 1,2"
                Case 3
                    ' The record_status = 0 test sits in the join condition rather than in a WHERE
                    ' clause. A company with no matching ISIN row is therefore still returned,
                    ' with a NULL ISIN.
                    lcNSDLCompany = " select a.*,d.ISIN,Company_name  from NSDL_company" & _
                                    " a left join NSDL_Company_isin_details d on a.company_name=d.Clientname and d.record_status=0"


            End Select
            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                lcNSDLCompany = lcNSDLCompany + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLCompany)
                lcNSDLCompany = CommonCryptoEngine.EncryptSql(lcNSDLCompany, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLCompany)
            End If
            getNSDLCompany = lcNSDLCompany
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try


    End Function
    ''' <summary>
    ''' Returns group query text. Selector 1 reads the whole group table, and selector 2 reads
    ''' modification rows with their group name.
    ''' </summary>
    Public Function getNSDLGroupMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcNSDLGroupMaster As String = String.Empty
        Try

            Select Case tnAngleselection
                Case 1
                    lcNSDLGroupMaster = "SELECT * FROM [NSDL_GROUP]"
                    ' Exit Select adds nothing here, because a VB Select Case never falls through
                    ' to the next case.
                    Exit Select
                Case 2
                    ' The inner join leaves out modification rows whose groupcode has no row in
                    ' nsdl_group.
                    lcNSDLGroupMaster = "Select a.*,d.groupname from nsdl_group_modify_master a inner join nsdl_group d on a.groupcode =d.groupcode"
            End Select

            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                lcNSDLGroupMaster = lcNSDLGroupMaster + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLGroupMaster)
                lcNSDLGroupMaster = CommonCryptoEngine.EncryptSql(lcNSDLGroupMaster, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLGroupMaster)
            End If
            getNSDLGroupMaster = lcNSDLGroupMaster
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns POA and account-mapping query text. tcDPID and tcPOAID are read only by selector 1.
    ''' </summary>
    Public Function getNSDLPOAMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcPOAID As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcNSDLPOAMaster As String = String.Empty
        Try


            Select Case tnAngleselection
                Case 1

                    lcNSDLPOAMaster = ""
                    lcNSDLPOAMaster += " SELECT a.clientcode,"
                    lcNSDLPOAMaster += " LTRIM(RTRIM(ISNULL(b.addressl1clientmas, '')) + ' ' + "
                    ' The address joins three address lines with spaces, and ISNULL turns missing
                    ' lines into empty strings. The trim removes only the outer spaces. BOID keeps
                    ' the last eight characters, so "IN30012345678901" becomes "45678901".
                    lcNSDLPOAMaster += " ISNULL(b.addressl2clientmas, '') + ' ' + ISNULL(b.addressl3clientmas, '')) AS address, a.PoaID, a.POATYPE, a.DPID, BOID = RIGHT(a.BOID, 8), "
                    ' POAHAVE 'B' becomes '1', and 'S' or any other value, including NULL, becomes
                    ' '2'. SlipbookExists follows the same test and reads booksbatch for 'B' and
                    ' slipbatch for everything else.
                    lcNSDLPOAMaster += " CASE WHEN a.POAHAVE = 'B' THEN '1' WHEN a.POAHAVE = 'S' THEN '2' ELSE '2' END AS POAHAVE, "
                    lcNSDLPOAMaster += " CASE WHEN a.POAHAVE = 'B' THEN a.booksbatch ELSE a.slipbatch END AS SlipbookExists"
                    lcNSDLPOAMaster += " FROM dbo.poapoa_master AS a LEFT JOIN dbo.client_details AS b ON a.clientcode = b.party_code"

                    ' The WHERE clause is added only when tcDPID is non-empty. It then filters on
                    ' both dpid and poaid, so an empty tcPOAID is compared as an empty literal.
                    If tcDPID.ToString <> String.Empty Then
                        lcNSDLPOAMaster += " where  a.dpid='" & EscapeSqlText(tcDPID) & "' and a.poaid= '" & EscapeSqlText(tcPOAID) & "'"
                    End If
                Case 2
                    ' row_number numbers the mapping rows from 1, starting at the highest dpamt.
                    ' Rows with equal dpamt get distinct numbers in no guaranteed order.
                    lcNSDLPOAMaster += " SELECT row_number() OVER (ORDER BY dpamt DESC) as Sequence,NSDL_dp_account_mapping.* FROM NSDL_dp_account_mapping"

                Case 3
                    lcNSDLPOAMaster += " select a.*,b.Clientname,c.groupname from dbo.NSDL_dp_account_mapping as a"
                    lcNSDLPOAMaster += " LEFT join NSDL_Client as b on a.groupcode = b.client_code LEFT join NSDL_group as "
                    ' Both joins are LEFT, so mapping rows without a matching client or group are
                    ' kept. Only rows with record_status 0 are returned.
                    lcNSDLPOAMaster += " c on a.groupcode =c.groupcode where a.record_status = 0"
            End Select
            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                lcNSDLPOAMaster = lcNSDLPOAMaster + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLPOAMaster)
                lcNSDLPOAMaster = CommonCryptoEngine.EncryptSql(lcNSDLPOAMaster, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLPOAMaster)
            End If
            getNSDLPOAMaster = lcNSDLPOAMaster

        Catch ex As Exception
            loclsconnect.catchoperation(ex)


        End Try


    End Function

    ''' <summary>
    ''' Returns POA modification query text. mcClientcode feeds selector 3, mnCommonClientnumber
    ''' feeds selectors 4 and 5, mCPOAID feeds selectors 7 and 8, and mcPOATYPE feeds only selector
    ''' 8.
    ''' </summary>
    Public Function getNSDLPOAModification(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal mcClientcode As String, ByVal mnCommonClientnumber As String, ByVal mCPOAID As String, ByVal mcPOATYPE As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcNSDLPOAModification As String = String.Empty
        Try

            Select Case tnAngleselection
                Case 1
                    lcNSDLPOAModification += " SELECT DISTINCT Poa_poa_master.clientcode as clientcode, client_details.PAN_NO as pancard, "
                    lcNSDLPOAModification += " ISNULL(client_details.firstname, '') + ' ' + ISNULL(client_details.mname, '') + ' ' + ISNULL(client_details.lname, '') as clientname,"
                    lcNSDLPOAModification += " poa_poa_master.poastringID as Poaid, Client_details.printingcode as Printingcode,"
                    lcNSDLPOAModification += " ISNULL(country.country, '') + ' ' + ISNULL(client_details.Fax3, '') AS Fax3, "
                    ' Country is joined on Fax3 with both sides forced to the database default
                    ' collation, so the comparison works even when the two columns use different
                    ' collations. The trailing WHERE 1=1 lets callers append AND clauses.
                    lcNSDLPOAModification += "  ISNULL(Poa_poa_master.Remarks, '') + ' ' +  ISNULL(Poa_poa_master.Remark1, '') as remark FROM Poa_poa_master LEFT JOIN Client_details ON Poa_poa_master.clientcode = Client_details.party_code LEFT JOIN country ON Client_details.Fax3 COLLATE DATABASE_DEFAULT = Country.shortCountry COLLATE DATABASE_DEFAULT WHERE 1=1"

                Case 2
                    lcNSDLPOAModification += " SELECT BOID FROM client_demat_details"
                    lcNSDLPOAModification += " where 1=1"
                Case 3
                    lcNSDLPOAModification = ""
                    lcNSDLPOAModification += " declare @mcClientcode varchar(70),@mnCommonClientnumber varchar(70),@mCPOAID varchar(70),@tcPOATYPE varchar(70) "
                    lcNSDLPOAModification += " SELECT Clientcode=case when (@mcClientcode IS NOT NULL) AND  (@mcClientcode <> '') then a.Clientcode else c.first_holder_account_id end ,"
                    ' DPID takes the first eight characters of the account id and BOID takes the
                    ' last eight. For a sixteen-character id such as "IN30012345678901", DPID is
                    ' "IN300123" and BOID is "45678901".
                    lcNSDLPOAModification += " DPID =case when (@mcClientcode IS NOT NULL) AND  (@mcClientcode <> '') then left(a.dpclientid,8) else left(c.dpam_id,8) end ,"
                    lcNSDLPOAModification += " BOID  =case when (@mcClientcode IS NOT NULL) AND  (@mcClientcode <> '') then right(a.dpclientid,8) else right(c.dpam_id,8) end ,"
                    lcNSDLPOAModification += " Firstholder = ltrim(rtrim(ISNULL(c.first_holder_title,'') + ' '  + isnull(c.first_holder_first_name,'') + ' ' + isnull(c.first_holder_first_name,'') + ' '  + isnull(c.first_holder_last_name,''))), "
                    lcNSDLPOAModification += " Address= ltrim(rtrim(ISNULL(c.corr_cli_adr_1,'') + ' '  + isnull(c.corr_cli_adr_2,'') + ' ' + isnull(c.corr_cli_adr_3,''))),"
                    lcNSDLPOAModification += " Pincode = c.corr_adr_pin,Country = CAST('INDIA' as varchar(20)),Clienttype = CAST('Client/BO' as varchar(20)),"
                    lcNSDLPOAModification += " c.tel_1_oly, c.GEN_ADDR_6,c.GEN_ADDR_7, PoaID = ''"
                    lcNSDLPOAModification += " FROM nsdl_client as a LEFT JOIN nsdl_bo_acct_pool as c"
                    lcNSDLPOAModification += " on c.dpam_id = a.dpclientid"
                    lcNSDLPOAModification += " WHERE 1=1"
                    ' The rows are filtered by the escaped mcClientcode on
                    ' nsdl_client.client_code, and the pool table is LEFT joined on dpam_id.
                    lcNSDLPOAModification += " and a.client_code ='" & EscapeSqlText(mcClientcode) & "'"
                Case 4
                    lcNSDLPOAModification += " declare @mcClientcode varchar(70),@mnCommonClientnumber varchar(70),@mCPOAID varchar(70),@tcPOATYPE varchar(70)"
                    lcNSDLPOAModification += " SELECT Clientcode=case when (@mnCommonClientnumber IS NOT NULL) AND  (@mnCommonClientnumber <> '') then a.Clientcode else c.first_holder_account_id end ,"
                    lcNSDLPOAModification += " DPID =case when (@mnCommonClientnumber IS NOT NULL) AND  (@mnCommonClientnumber <> '') then left(a.dpclientid,8) else left(c.dpam_id,8) end ,"
                    lcNSDLPOAModification += " BOID  =case when (@mnCommonClientnumber IS NOT NULL) AND  (@mnCommonClientnumber <> '') then right(a.dpclientid,8) else right(c.dpam_id,8) end ,"
                    lcNSDLPOAModification += " Firstholder = ltrim(rtrim(ISNULL(c.first_holder_title,'') + ' '  + isnull(c.first_holder_first_name,'') + ' ' + isnull(c.first_holder_first_name,'') + ' '  + isnull(c.first_holder_last_name,''))), "
                    lcNSDLPOAModification += " Address= ltrim(rtrim(ISNULL(c.corr_cli_adr_1,'') + ' '  + isnull(c.corr_cli_adr_2,'') + ' ' + isnull(c.corr_cli_adr_3,''))),"
                    lcNSDLPOAModification += " Pincode = c.corr_adr_pin,Country = CAST('INDIA' as varchar(20)),Clienttype = CAST('Client/BO' as varchar(20)),"
                    lcNSDLPOAModification += " c.tel_1_oly, c.GEN_ADDR_6,c.GEN_ADDR_7, PoaID = ''"
                    lcNSDLPOAModification += " FROM nsdl_client as a LEFT JOIN nsdl_bo_acct_pool as c"
                    lcNSDLPOAModification += " on c.dpam_id = a.dpclientid"
                    lcNSDLPOAModification += " WHERE 1=1"
                    ' The filter repeats the same CASE expression that produces the Clientcode
                    ' column, so the comparison matches whatever that column shows. The rows are
                    ' then ordered by first_holder_title.
                    lcNSDLPOAModification += " and (case when (@mnCommonClientnumber IS NOT NULL) AND  (@mnCommonClientnumber <> '') then a.Clientcode else c.first_holder_account_id end='" & EscapeSqlText(mnCommonClientnumber) & "')"
                    lcNSDLPOAModification += " order by c.first_holder_title"
                Case 5
                    lcNSDLPOAModification = ""
                    lcNSDLPOAModification = " SELECT DISTINCT Poa_poa_master.clientcode as clientcode, client_details.PAN_NO, ISNULL(client_details.firstname, '') + ' ' + ISNULL(client_details.mname, '') + ' ' + ISNULL(client_details.lname, '') AS NAME,"
                    lcNSDLPOAModification += " poa_poa_master.poastringID as Poaid, Client_details.Fax3,"
                    lcNSDLPOAModification += " ISNULL(Poa_poa_master.Remarks, '') + ' ' + ISNULL(Poa_poa_master.Remark1, '') AS remark FROM Poa_poa_master LEFT JOIN Client_details ON Poa_poa_master.clientcode = Client_details.party_code"
                    lcNSDLPOAModification += " WHERE 1=1"
                    ' Only 'R/O' POA rows for the escaped client number are kept. Rows whose
                    ' OFF_CLIENT_BY is 'O' or 'B' are excluded, while NULL becomes an empty string
                    ' through ISNULL and stays in the result.
                    lcNSDLPOAModification += " and Poa_poa_master.clientcode ='" & EscapeSqlText(mnCommonClientnumber) & "'"
                    lcNSDLPOAModification += " and Poa_poa_master.poatype ='R/O'"
                    lcNSDLPOAModification += " and isnull(Poa_poa_master.OFF_CLIENT_BY,'') not in('O','B')"

                Case 6
                    lcNSDLPOAModification += " SELECT DISTINCT cd.Firstholder as clientname,Bo_placheadervalid.bankacc,0.00 AS amount,"
                    lcNSDLPOAModification += " Bo_placheadervalid.regno ,Bo_placheadervalid.RegDate,Bo_placheadervalid.depositoryrecordvoucherno,"
                    lcNSDLPOAModification += " Bo_placheadervalid.activityname,Bo_placheadervalid.deposchedule"
                    lcNSDLPOAModification += " FROM Bo_placheadervalid"
                Case 7
                    lcNSDLPOAModification = ""
                    lcNSDLPOAModification += " SELECT * FROM dbo.NSDL_dp_account_mapping"
                    ' Only active mappings (record_status 0) for the escaped POA id are returned.
                    lcNSDLPOAModification = lcNSDLPOAModification + " WHERE poa_id = '" & EscapeSqlText(mCPOAID) & "' AND record_status = 0"

                Case 8
                    lcNSDLPOAModification += " SELECT *FROM dbo.NSDL_dp_account_mapping WHERE 1=1"
                    ' Only the first character of mcPOATYPE is compared, so "R/O" is matched as
                    ' 'R'. An empty mcPOATYPE makes Substring throw, and the Catch below then
                    ' handles it.
                    lcNSDLPOAModification = lcNSDLPOAModification + " AND pa_type = '" & EscapeSqlText(mcPOATYPE.Substring(0, 1)) & "' AND poa_id = '" & EscapeSqlText(mCPOAID) & "'"

            End Select
            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                lcNSDLPOAModification = lcNSDLPOAModification + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLPOAModification)
                lcNSDLPOAModification = CommonCryptoEngine.EncryptSql(lcNSDLPOAModification, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLPOAModification)
            End If
            getNSDLPOAModification = lcNSDLPOAModification
        Catch ex As Exception
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Returns remissier query text. It has no Try block, so exceptions reach the caller, and
    ''' gcKSINSQL must be passed because it has no default.
    ''' </summary>
    Public Function getNSDLRemissierMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcremissiercode As String, ByVal tcfirm As String, ByVal tcbranchcode As String, ByVal gcKSINSQL As String) As String
        getNSDLRemissierMaster = String.Empty
        Select Case tnAngleselection
            Case 1

                getNSDLRemissierMaster = "Select  a.*,f.branch_name, g.ddtNAME from NSDL_REMISSIER_MASTER a"
                getNSDLRemissierMaster += " left join branchmaster f on a.branch_code = f.branch_code left join DdtMaster g on a.date_value = g.date_value "
                ' The jump leads to the same encryption step the code would reach anyway at the
                ' end of the Select.
                GoTo lnend


            Case 2
                getNSDLRemissierMaster += " Select  a.*,ddtNAME,branch_name from NSDL_REMISSIER_MASTER a"
                getNSDLRemissierMaster += " where a.record_status in(0,2)"
                ' An empty tcremissiercode leaves only the record_status 0 and 2 filter. Otherwise
                ' the escaped code is added as an equality test.
                If tcremissiercode <> "" Then
                    getNSDLRemissierMaster += " and a.remissier_code='" & EscapeSqlText(tcremissiercode) & "'"
                End If
        End Select
lnend:
        If gcKSINSQL = cEncryptedYes Then
            INNSDLNO = CStr(Rnd())
            getNSDLRemissierMaster = getNSDLRemissierMaster + cSUFFIXVAR + INNSDLNO
            Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + getNSDLRemissierMaster)
            getNSDLRemissierMaster = CommonCryptoEngine.EncryptSql(getNSDLRemissierMaster, ginUAT)
            Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + getNSDLRemissierMaster)
        End If
    End Function
    ''' <summary>
    ''' Returns region query text for selectors 1 to 4. On an exception it calls catchoperation and
    ''' returns Nothing.
    ''' </summary>
    Public Function getNSDLRegionMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcNSDLRegionMaster As String = String.Empty
        Try
            Select Case tnAngleselection
                Case 1
                    lcNSDLRegionMaster = "SELECT [region_code],[descr] FROM [NSDL_region_master]"
                    Exit Select
                Case 2
                    lcNSDLRegionMaster = "SELECT distinct  branch_code,apply_to,regioncode FROM [NSDL_region_mapping]"
                    Exit Select
                Case 3
                    lcNSDLRegionMaster = "SELECT distinct client_code,apply_to,regioncode FROM [nsdl_region_client_mapping]"
                    Exit Select
                Case 4
                    ' The derived table groups branchmaster into distinct dpid and branch pairs,
                    ' so a mapping row is kept only if its pair exists there, and the join cannot
                    ' repeat it. The first column joins the two values as text, so "IN300123" and
                    ' "B01" give "IN300123B01".
                    lcNSDLRegionMaster = "SELECT distinct dpid+a.branchcode,dpid,a.branchcode as branch_code,apply_to,regioncode FROM [nsdl_region_dp_mapping] a inner join (select dpid as dpamid,branch_code as branchcode from branchmaster group by dpid,branch_code) b on a.branchcode =b.branchcode and a.dpid =b.dpamid"
                    Exit Select
            End Select


            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                lcNSDLRegionMaster = lcNSDLRegionMaster + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLRegionMaster)
                lcNSDLRegionMaster = CommonCryptoEngine.EncryptSql(lcNSDLRegionMaster, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLRegionMaster)
            End If
            getNSDLRegionMaster = lcNSDLRegionMaster
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns SMS library query text. Selector 2 adds an optional code filter, and selector 1
    ''' always reads every row.
    ''' </summary>
    Public Function getNSDLSMSMessageDetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcSMSCode As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcNSDLSMSMessageDetails As String = String.Empty
        Try


            Select Case tnAngleselection
                Case 1
                    lcNSDLSMSMessageDetails = " SELECT * FROM NSDL_LIB_Sms"
                    GoTo lnend
                Case 2

                    lcNSDLSMSMessageDetails += " SELECT * FROM NSDL_LIB_Sms"
                    lcNSDLSMSMessageDetails += " WHERE 1=1"
                    ' An empty tcSMSCode leaves only WHERE 1=1, so selector 2 then returns the
                    ' same rows as selector 1.
                    If tcSMSCode.ToString <> String.Empty Then
                        lcNSDLSMSMessageDetails += " AND sms_code='" & EscapeSqlText(tcSMSCode) & "'"
                    End If
            End Select

lnend:
            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                lcNSDLSMSMessageDetails = lcNSDLSMSMessageDetails + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + lcNSDLSMSMessageDetails)
                lcNSDLSMSMessageDetails = CommonCryptoEngine.EncryptSql(lcNSDLSMSMessageDetails, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + lcNSDLSMSMessageDetails)
            End If
            getNSDLSMSMessageDetails = lcNSDLSMSMessageDetails
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try


    End Function
    ''' <summary>
    ''' Returns pledge or demat preference query text. nPledgeindex chooses the table family, with 2
    ''' for the pledge tables and 3 for the demat tables. tcboid is compared to client_code in
    ''' selectors 1 and 2 and to dpid in selector 6.
    ''' </summary>
    Public Function getNSDLPledgePreference(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal nPledgeindex As Integer, ByVal tcboid As String, ByVal mbcalledbyfirm As Boolean, ByVal lcDPID As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim LCNSDLPledgepreference As String = String.Empty
        Try

            Select Case tnAngleselection
                Case 1

                    If nPledgeindex = 2 Then
                        '2 for Pledge
                        LCNSDLPledgepreference = ""
                        ' A NULL dpid on the preference row is shown as gcBODp, so each returned
                        ' row has a DPID value.
                        LCNSDLPledgepreference += "select *, client1.Long_name as client_name isnull(a.dpid,'" & gcBODp & "') DPID from NSDL_Pledge_preference a"
                        LCNSDLPledgepreference += " left join nsdl_client c on a.boid=c.dpclientid left join nsdl_client1 client1 on c.dpclientid=client1.acct_no"
                    ElseIf nPledgeindex = 3 Then
                        '3=for demat
                        LCNSDLPledgepreference = ""
                        LCNSDLPledgepreference += "select *, isnull(a.dpid,'" & gcBODp & "') DPID from NSDL_demat_preference a"
                        LCNSDLPledgepreference += " left join nsdl_client c on a.boid=c.dpclientid left join nsdl_client1 client1 on c.dpclientid=client1.acct_no"
                    End If
                    LCNSDLPledgepreference += " where 1=1 "
                    LCNSDLPledgepreference += " and c.client_code='" & EscapeSqlText(tcboid) & "'"
                    ' When the call comes from the firm side, the pledge query compares its own
                    ' DPID directly. The demat query compares giver_dpid, falling back to gcBODp
                    ' when it is NULL.
                    If mbcalledbyfirm = True Then

                        If nPledgeindex = 2 Then
                            LCNSDLPledgepreference += " and a.DPID = " & "'" & EscapeSqlText(lcDPID) & "'"
                        ElseIf nPledgeindex = 3 Then
                            LCNSDLPledgepreference += " and isnull(a.giver_dpid,'" & gcBODp & "') = " & "'" & EscapeSqlText(lcDPID) & "'"
                        End If
                    End If

                Case 2
                    If nPledgeindex = 2 Then
                        '2 for Pledge
                        LCNSDLPledgepreference = ""
                        LCNSDLPledgepreference += " SELECT *, isnull(NSDL_Pledge_Preference.DPID,'" & gcBODp & "') as DPID FROM NSDL_Pledge_Preference"
                        LCNSDLPledgepreference += " LEFT JOIN NSDL_CLIENT_ACCOUNT_MAPPING  a on NSDL_Pledge_Preference.BOID = a.dpamboid"
                        LCNSDLPledgepreference += " LEFT JOIN NSDL_CLIENT b on a.dpclientid=b.dpclientid"
                        ' The link from the preference BOID to a client goes through the account
                        ' mapping table. The client_code test in WHERE keeps only rows where that
                        ' whole chain matched.
                        LCNSDLPledgepreference += " WHERE 1=1 and b.Client_code = '" & EscapeSqlText(tcboid) & "'"
                    ElseIf nPledgeindex = 3 Then
                        '3=for demat
                        LCNSDLPledgepreference = ""
                        LCNSDLPledgepreference += " SELECT *, isnull(NSDL_demat_preference.dpid,'" & gcBODp & "') as dpid FROM NSDL_demat_preference "
                        LCNSDLPledgepreference += " LEFT JOIN NSDL_CLIENT_ACCOUNT_MAPPING  a on NSDL_demat_preference.BOID = a.dpamboid"
                        LCNSDLPledgepreference += " LEFT  JOIN NSDL_CLIENT b on a.dpclientid=b.dpclientid "
                        LCNSDLPledgepreference += " WHERE 1=1 AND b.Client_code  = '" & EscapeSqlText(tcboid) & "'"
                    End If
                Case 3

                    If nPledgeindex = 2 Then
                        LCNSDLPledgepreference = ""
                        ' DISTINCT removes repeated rows that the two LEFT joins can produce. The
                        ' dpid column is also returned under the name giver_dpid.
                        LCNSDLPledgepreference += " select distinct a.*,a.dpid as giver_dpid,"
                        LCNSDLPledgepreference += " b.Long_name as client_name,c.client_code FROM NSDL_Pledge_preference a"
                        LCNSDLPledgepreference += " LEFT JOIN nsdl_client1  b on a.boid=b.acct_no"
                        LCNSDLPledgepreference += " LEFT JOIN nsdl_client c on b.acct_no=c.dpclientid"
                        LCNSDLPledgepreference += " where 1=1 "
                    ElseIf nPledgeindex = 3 Then
                        LCNSDLPledgepreference = ""
                        LCNSDLPledgepreference += " select distinct a.*,a.dpid as giver_dpid,"
                        LCNSDLPledgepreference += " b.Long_name as client_name,c.client_code FROM NSDL_demat_preference a"
                        LCNSDLPledgepreference += " LEFT JOIN nsdl_client1  b on a.boid=b.acct_no"
                        LCNSDLPledgepreference += " LEFT JOIN nsdl_client c on b.acct_no=c.dpclientid"
                        LCNSDLPledgepreference += " where 1=1 "
                    End If

                Case 4

                    If nPledgeindex = 2 Then
                        LCNSDLPledgepreference = ("select *, giver_dpid as DPID from NSDL_Pledge_preference " + " left join nsdl_client c on a.boid=c.dpclientid left join nsdl_client1 client1 on c.dpclientid=client1.acct_no")
                    ElseIf nPledgeindex = 3 Then
                        LCNSDLPledgepreference = ("select *, giver_dpid as DPID from NSDL_demat_preference " + " left join nsdl_client c on a.boid=c.dpclientid left join nsdl_client1 client1 on c.dpclientid=client1.acct_no")
                    End If
                Case 5

                    If nPledgeindex = 2 Then
                        ' Company details are matched by comparing the preference boid with
                        ' Company_name. The += works as an assignment because the text is still
                        ' empty at this point.
                        LCNSDLPledgepreference += (" SELECT a.*,b.address1,b.address2,b.address3,b.address4,b.pincode,Company_name,Contact_person," + " Telephone  FROM NSDL_Pledge_preference a LEFT JOIN NSDL_Company b on a.boid=b.Company_name")
                    ElseIf nPledgeindex = 3 Then
                        LCNSDLPledgepreference += (" SELECT a.*,b.address1,b.address2,b.address3,b.address4,b.pincode,Company_name,Contact_person," + " Telephone  FROM NSDL_demat_preference a LEFT JOIN NSDL_Company b on a.boid=b.Company_name")
                    End If

                Case 6

                    If nPledgeindex = 2 Then
                        ' Both table families produce the same query here, selecting
                        ' client_demat_details rows whose dpid equals the escaped tcboid.
                        LCNSDLPledgepreference = ("Select * from client_demat_details where dpid='" & EscapeSqlText(tcboid) & "'")
                    ElseIf nPledgeindex = 3 Then
                        LCNSDLPledgepreference = ("Select * from client_demat_details where dpid='" & EscapeSqlText(tcboid) & "'")
                    End If
            End Select
            If gcKSINSQL = cEncryptedYes Then
                INNSDLNO = CStr(Rnd())
                LCNSDLPledgepreference = LCNSDLPledgepreference + cSUFFIXVAR + INNSDLNO
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + LCNSDLPledgepreference)
                LCNSDLPledgepreference = CommonCryptoEngine.EncryptSql(LCNSDLPledgepreference, ginUAT)
                Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + LCNSDLPledgepreference)
            End If
            getNSDLPledgePreference = LCNSDLPledgepreference
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns debarred-entity query text. It has no Try block, so exceptions reach the caller.
    ''' </summary>
    Public Function getNSDLDebarredEntityMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal Tcentityname As String, Optional ByVal gcKSINSQL As String = "0") As String

        getNSDLDebarredEntityMaster = String.Empty

        Select Case tnAngleselection
            Case 1
                getNSDLDebarredEntityMaster = " Select a.sno, a.soucedetails, a.dbrdtype, a.dptype, a.dpcode, "
                getNSDLDebarredEntityMaster += " a.dpsubcode, a.dpsubname, a.entityname, a.frmdate, b.ebrname, "
                getNSDLDebarredEntityMaster += " a.lastupdatedate from Nsdl_debarre_master a"
                ' The LEFT join supplies ebrname from the status code, and entries whose status
                ' has no match are kept with a NULL ebrname.
                getNSDLDebarredEntityMaster += " LEFT JOIN nsdl_debarre b ON a.ebrstatus = b.ebrcode"

                Exit Select


            Case 2
                getNSDLDebarredEntityMaster += " Select Nsdl_debarre_master.*, nsdl_debarre.ebrname from Nsdl_debarre_master"
                getNSDLDebarredEntityMaster += " LEFT JOIN nsdl_debarre ON Nsdl_debarre_master.ebrstatus = nsdl_debarre.ebrcode where 1=1 "
                getNSDLDebarredEntityMaster += " and Nsdl_debarre_master.record_status = 0"
            Case 3
                getNSDLDebarredEntityMaster = " Select * from Nsdl_debarre_master where 1=1 "
                ' An empty Tcentityname returns every entity. In both cases the rows are ordered
                ' by Dptype descending.
                If Tcentityname <> "" Then
                    getNSDLDebarredEntityMaster += " and Entityname='" & EscapeSqlText(Tcentityname) & "'"
                End If
                getNSDLDebarredEntityMaster += " Order by Dptype desc"
            Case 4
                getNSDLDebarredEntityMaster = " Select * from dbo.nsdl_debarre"

        End Select

        If gcKSINSQL = cEncryptedYes Then
            INNSDLNO = CStr(Rnd())
            getNSDLDebarredEntityMaster = getNSDLDebarredEntityMaster + cSUFFIXVAR + INNSDLNO
            Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query before Encrypt is " + getNSDLDebarredEntityMaster)
            getNSDLDebarredEntityMaster = CommonCryptoEngine.EncryptSql(getNSDLDebarredEntityMaster, ginUAT)
            Logger.WriteLog(LogCategory.Info, "Non-Encrypted Query after Encrypt is " + getNSDLDebarredEntityMaster)
        End If
    End Function

End Class
