' Builds SQL SELECT text for shareholder, beneficiary, POA-modification and KRA-date exports, and
' returns the text without running it. Each method follows the same path. It logs its start with
' the selection number, then picks a statement for that selection and for string flags such as
' "Single", "True" and "Y". Caller values are spliced in as quoted literals after their single
' quotes are doubled. When the gcksinsql argument is "Y", a random comment tail is appended and
' the text is passed through EncryptSql. The random value is stored in randomnum, a member all
' three methods write to. On any exception the connection's catchoperation is called and the
' method returns Nothing.
Partial Public Class clsImportExport

    ''' <summary>
    ''' Only tnAngleselection values 1, 2 and 3 build a statement. Case 1 filters on tcDPID and
    ''' outputs tcInstaclient as a constant column. Case 2 uses only tcFromdate and tcTodate, and
    ''' case 3 uses none of the filter arguments.
    ''' </summary>
    Function getExportnsdlBOPOA(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcFranking As String, ByVal tcFromdate As String, ByVal tcTodate As String, ByVal tcInstaclient As String, ByVal tbIgnorestpclient As String, ByVal gcksinsql As String) As String
        Try
            ' Starting empty means an unmatched selection returns "", or only the encrypted random
            ' tail when gcksinsql is "Y".
            Dim lcquery As String = String.Empty

            loclsconnect.WriteLog("Start of " & Reflection.MethodBase.GetCurrentMethod().Name & " tnAngleselection :" & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' The match is exact and case-sensitive, so any other text, including Nothing,
                    ' takes the Else branch. Both branches select the same aliases in the same
                    ' order. Only the Else branch can add the client-id exclusion.
                    If tcFranking = "Single" Then
                        lcquery = " select axsb.holdertype Sole_Joint_First_Client,axsb.salutation as salu,axsb.closingbalance as Holding"
                        lcquery += ",axbo.iaas  iaas_client "
                        lcquery += ",C.franking_client_name||'-'||axsb.acctype||'_'||axsb.accnumber ClientName,c.franking_dp_client_id Shareholder_Code,C.franking_client_pan pan, c.franking_client_name ClientName_withoutdp"
                        lcquery += ",c.franking_client_name ClientNameInstaAccount,c.franking_client_ad1 address1"
                        ' Doubling each quote keeps the value inside the SQL literal. For example,
                        ' O'Neil becomes 'O''Neil'.
                        lcquery += ",'" & Replace(tcInstaclient, "'", "''") & "' instaclient "
                        lcquery += ",c.franking_client_ad2 address2,c.franking_client_ad3 address3,c.franking_client_city City,c.franking_client_pincode pincode,c.franking_client_state  state"
                        lcquery += ",c.franking_dp_id cltdpid,c.franking_client_id clientid,c.franking_client_country_code as country_name "
                        lcquery += ",c.franking_client_mobile_no mobile ,c.franking_client_resi_telno phone_resi "
                        lcquery += ",c.franking_client_off_telno telephone_office,c.franking_client_email_id as email_id "
                        lcquery += ",axbo.sh_pan_verified sh_pan_verified,axsh.min_bal_instadbt_dt min_bal_instadbt_dt "
                        lcquery += ",axbo.nomination_status,axbo.nomination_authentication,axbo.bod_id,axbo.sh_name "
                        lcquery += "from FRANKING_AXIS_SHARE_BO c  "
                        ' The left outer joins keep every FRANKING_AXIS_SHARE_BO row even when no
                        ' bank, beneficiary or position row matches, and the missing columns come
                        ' back NULL. Bank and position rows must match run_dt and franking_dt as
                        ' well as the holder code.
                        lcquery += "Left Outer join axis_shareholderbank axsb on axsb.shcode=c.franking_share_holder_code_ "
                        lcquery += "and c.run_dt =axsb.run_dt and c.franking_dt =axsb.franking_dt  "
                        ' Beneficiary rows are matched by building "dpno-cltno" and comparing it
                        ' with the holder code, so that code must hold this hyphenated form. The
                        ' join has no date condition, so duplicate dpno/cltno pairs would repeat a
                        ' holder.
                        lcquery += "Left Outer join Axis_Beneficiary_dtls axbo on axbo.sh_dpno||'-'||axbo.sh_cltno=c.franking_share_holder_code_ "
                        lcquery += "Left Outer join Axis_dp10_Shareholderpos axsh on axsh.shareholder_code=c.franking_share_holder_code_ "
                        lcquery += "and c.run_dt =axsh.run_dt "
                        lcquery += "and c.franking_dt =axsh.franking_dt  "
                        ' The argument passed as tcDPID is the value compared with run_dt.
                        lcquery += "where c.run_dt='" & Replace(tcDPID, "'", "''") & "' "
                    Else
                        lcquery = " select axsb.holdertype Sole_Joint_First_Client,axsb.salutation as salu,axsb.closingbalance as Holding"
                        lcquery += ",axbo.iaas  iaas_client "
                        lcquery += ",C.franking_client_name||'-'||axsb.acctype||'_'||axsb.accnumber ClientName,c.franking_dp_client_id Shareholder_Code,C.franking_client_pan pan, c.franking_client_name ClientName_withoutdp"
                        lcquery += ",c.franking_client_name ClientNameInstaAccount,c.franking_client_ad1 address1,c.franking_client_ad2 address2,c.franking_client_ad3 address3,c.franking_client_city City,c.franking_client_pincode pincode,c.franking_client_state  state,c.franking_dp_id cltdpid,c.franking_client_id clientid,c.franking_client_country_code as country_name "
                        lcquery += ",'" & Replace(tcInstaclient, "'", "''") & "' instaclient "
                        lcquery += ",c.franking_client_mobile_no mobile ,c.franking_client_resi_telno phone_resi "
                        lcquery += ",c.franking_client_off_telno telephone_office,c.franking_client_email_id as email_id "
                        lcquery += ",axbo.sh_pan_verified sh_pan_verified,axsh.min_bal_instadbt_dt min_bal_instadbt_dt"
                        lcquery += ",axbo.nomination_status,axbo.nomination_authentication,axbo.bod_id,axbo.sh_name "
                        lcquery += "from FRANKING_AXIS_SHARE_BO c  "
                        lcquery += "Left Outer join axis_shareholderbank axsb on axsb.shcode=c.franking_share_holder_code_ and c.run_dt =axsb.run_dt and c.franking_dt =axsb.franking_dt Left Outer join Axis_Beneficiary_dtls axbo on axbo.sh_dpno||'-'||axbo.sh_cltno=c.franking_share_holder_code_ "
                        lcquery += "Left Outer join Axis_dp10_Shareholderpos axsh on axsh.shareholder_code=c.franking_share_holder_code_ "
                        lcquery += "and c.run_dt =axsh.run_dt and c.franking_dt =axsh.franking_dt "
                        lcquery += "where  c.run_dt='" & Replace(tcDPID, "'", "''") & "'"
                        ' Only the exact string "True" adds this filter. The excluded id is a
                        ' fixed literal.
                        If tbIgnorestpclient = "True" Then
                            lcquery += " and c.franking_dp_client_id != '12010600'"
                        End If
                    End If
                    ' Added after either branch, so both variants sort by the alias
                    ' Shareholder_Code, which is franking_dp_client_id.
                    lcquery += " order by Shareholder_Code"
                ' Here instaclient comes from the input_transactions row whose paramname is
                ' 'C-INSTADP' on the same run_dt, not from tcInstaclient. That join is a left
                ' join, so holders without such a row still appear with a NULL instaclient.
                Case 2
                    lcquery = " SELECT axsb.holdertype Sole_Joint_First_Client,axsb.salutation as salu,axsb.closingbalance as Holding,"
                    lcquery += "axsh.iaas_client iaas_client,"
                    lcquery += "oh.paramvalue instaclient,"
                    lcquery += "axsh.client_name||'-'||axsb.acctype||'_'||axsb.accnumber ClientName,"
                    lcquery += "axsh.BOID Shareholder_Code,axsh.pan_no pan,"
                    lcquery += "axsh.client_name ClientName_withoutdp,axbo.customera  instalclient,"
                    lcquery += "axsh.client_name ClientNameInstaAccount,axsh.Address address1,"
                    ' Empty literals keep the address2, address3 and country_name aliases present,
                    ' as in the other cases. Oracle treats '' as NULL.
                    lcquery += "'' address2,'' address3,axsh.city City,axsh.pincode pincode,axsh.state state,"
                    ' Oracle treats a substr start of 0 as 1, so cltdpid is the first eight
                    ' characters of run_dt.
                    lcquery += "substr(axsh.run_dt,0,8) cltdpid,axsh.boid clientid,'' country_name,"
                    lcquery += "axsh.mobile_no mobile,axsh.Resi_telno phone_resi,axsh.Work_telno telephone_office,axsh.email_id email_id,axsh.min_bal_instadbt_dt min_bal_instadbt_dt "
                    lcquery += "From AXIS_DP17_BoCurrentHolding axsh"
                    lcquery += " Left outer Join axis_shareholderbank axsb on axsb.shcode=axsh.sh_bank_code and axsh.run_dt =axsb.run_dt and axsh.franking_dt =axsb.franking_dt "
                    lcquery += " Left outer join Axis_Beneficiary_dtls axbo on axbo.sh_dpno||'-'||axbo.sh_cltno=axsh.sh_bank_code "
                    lcquery += "left join input_transactions oh on oh.paramname='C-INSTADP' and oh.run_dt=axsh.run_dt "
                    ' iaas_client is cast to DATE and compared with the two argument strings.
                    ' Those strings must therefore be in a form the database can convert to DATE,
                    ' and BETWEEN includes both ends. This case adds no ORDER BY.
                    lcquery += " where cast(axsh.iaas_client as DATE) "
                    lcquery += " between '" & Replace(tcFromdate, "'", "''") & "'"
                    lcquery += " and '" & Replace(tcTodate, "'", "''") & "'"
                ' Case 3 uses comma-style inner joins, so a holder appears only when all five
                ' tables match. iaas_client is today's date formatted as text. If
                ' input_transactions has more than one 'C-INSTADP' row for a run_dt, each holder
                ' is repeated once per row.
                Case 3
                    If tcFranking = "Single" Then
                        lcquery = " select a.holdertype Sole_Joint_First_Client,a.salutation as salu,a.closingbalance as Holding,to_char(sysdate, 'YYYY-MM-dd') as iaas_client ,orh.paramvalue instaclient,"
                        lcquery += "b.shareholder_name||'-'||a.acctype||'_'||a.accnumber ClientName,b.shareholder_code Shareholder_Code,c.pan_no pan,"
                        lcquery += "b.shareholder_name ClientName_withoutdp,d.customera  instalclient,"
                        lcquery += "b.shareholder_name ClientNameInstaAccount,c.add1 address1,"
                        lcquery += "c.add2 address2,c.add3 address3,c.city_name City,c.pincode pincode,c.state_name state,"
                        lcquery += "c.dpid cltdpid,c.CLTID clientid,c.country_name country_name ,"
                        lcquery += "c.mobileno mobile ,c.resi_telephone phone_resi,c.offc_telephone telephone_office,c.email email_id,"
                        lcquery += "b.sh_pan_verified,b.min_bal_instadbt_dt "
                        lcquery += "from franking_shareholderbank a,"
                        lcquery += "franking_shareholderpos b,"
                        lcquery += "franking_NSDL_BOOK_DTLS c,"
                        lcquery += "axis_Beneficiary_dtls d ,input_transactions orh  where"
                        lcquery += " a.shcode=b.sh_bank_code and a.shcode=c.bankid"
                        ' Position and beneficiary rows are matched by rebuilding "dpid-cltid"
                        ' from the NSDL book row.
                        lcquery += " and c.dpid||'-'||c.cltid=b.shareholder_code"
                        lcquery += " and c.dpid||'-'||c.cltid=d.bod_id"
                        ' Only the main bank account row of each position is used.
                        lcquery += " and b.sh_main_bank_ac ='Y' "
                        lcquery += " and orh.paramname='C-INSTADP' and orh.run_dt=a.run_dt "
                        ' The Single variant also keeps only holdertype 'SOLE' rows. The other
                        ' variant returns every holder type.
                        lcquery += "and a.holdertype='SOLE' order by Shareholder_Code"
                    Else
                        lcquery = " select a.holdertype Sole_Joint_First_Client,a.salutation as salu,a.closingbalance as Holding,to_char(sysdate, 'YYYY-MM-dd') as iaas_client ,orh.paramvalue instaclient,"
                        lcquery += "b.shareholder_name||'-'||a.acctype||'_'||a.accnumber ClientName,b.shareholder_code Shareholder_Code,c.pan_no pan,"
                        lcquery += "b.shareholder_name ClientName_withoutdp,d.customera  instalclient,"
                        lcquery += "b.shareholder_name ClientNameInstaAccount,"
                        lcquery += "c.add1 address1,"
                        lcquery += "c.add2 address2,c.add3 address3,c.city_name City,c.pincode pincode,c.state_name state,"
                        lcquery += "c.dpid cltdpid,c.CLTID clientid,c.country_name country_name ,"
                        lcquery += "c.mobileno mobile ,c.resi_telephone phone_resi,c.offc_telephone telephone_office,c.email email_id,b.sh_pan_verified,b.min_bal_instadbt_dt "
                        lcquery += "from franking_shareholderbank a,"
                        lcquery += "franking_shareholderpos b ,"
                        lcquery += "franking_NSDL_BOOK_DTLS c,"
                        lcquery += "axis_Beneficiary_dtls d ,input_transactions orh  where "
                        lcquery += "a.shcode=b.sh_bank_code and a.shcode=c.bankid "
                        lcquery += "and c.dpid||'-'||c.cltid=b.shareholder_code and "
                        lcquery += "c.dpid||'-'||c.cltid=d.bod_id and b.sh_main_bank_ac ='Y'"
                        lcquery += "and c.dpid||'-'||c.cltid = d.bod_id "
                        lcquery += "and orh.paramname='C-INSTADP' and orh.run_dt=a.run_dt "
                        lcquery += "order by Shareholder_Code"
                    End If
            End Select

            If gcksinsql = "Y" Then
                randomnum = Rnd()
                lcquery += " /*" & randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DetailedDebug, "Export POA BO CheckSum " & lcquery)
                lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, "ENC")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DetailedDebug, "Export POA BO CheckSum Encrypt " & lcquery)
            End If
            ' Assigning to the function name sets the return value. If an exception occurs
            ' earlier, this line is skipped and the caller receives Nothing.
            getExportnsdlBOPOA = lcquery
        Catch ex As Exception
            ' The exception is handed to catchoperation and is not rethrown.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Only tnAngleselection 1 builds a statement. tcpoaModified and tcsignmodified choose among
    ''' three column layouts, and tcfromdate and tctodate optionally add a run_dt filter.
    ''' </summary>
    Function getExportnsdlPOAMOD(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcpoaModified As String, ByVal tcsignmodified As String, ByVal tcfromdate As String, ByVal tctodate As String, ByVal gcksinsql As String) As String
        Try
            Dim lcquery As String = String.Empty

            loclsconnect.WriteLog("Start of " & Reflection.MethodBase.GetCurrentMethod().Name & " tnAngleselection :" & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' There are three paths: N/Y, Y/N, and every other combination. N/Y returns
                    ' iaas_client as to_char text, while the other two return raw sysdate. Y/N
                    ' takes account_no and the first-holder names from the 'B' position row and
                    ' the second-holder names from the 'A' row. This swaps the first and second
                    ' holders compared with the other two paths.
                    If tcpoaModified = "N" And tcsignmodified = "Y" Then
                        lcquery = ""
                        lcquery = "select a.holdertype Sole_Joint_First_Client,a.salutation as salu,a.closingbalance as Holding,"
                        ' instaclient is the fixed literal 'CDSL'.
                        lcquery += "to_char(sysdate, 'YYYY-MM-dd') as iaas_client,'" & "CDSL" & "' instaclient,b.shareholder_name account_holder_name1_1,b.shareholder_code account_no,"
                        lcquery += "b.shareholder_name account_holder_name1_2,c.shareholder_name account_holder_name2_1,"
                        lcquery += "c.shareholder_name account_holder_name2_2,d.shareholder_name account_holder_name3_1,"
                        lcquery += "d.shareholder_name account_holder_name3_2,b.sh_pan_verified,b.min_bal_instadbt_dt  from "
                        ' franking_shareholderpos is joined to itself three times on
                        ' shareholder_code, giving one alias each for positions A, B and C.
                        ' Because these are inner joins, an account missing any of the three
                        ' positions is dropped. Only the A row is tied to the bank row.
                        lcquery += "franking_shareholderbank a, franking_shareholderpos b,franking_shareholderpos c,"
                        lcquery += "franking_shareholderpos d where a.shcode=b.sh_bank_code and b.sh_main_bank_ac ='Y' and "
                        lcquery += "b.sh_holder_pos='A' and c.sh_holder_pos='B' and d.sh_holder_pos='C' and b.shareholder_code=c.shareholder_code "
                        lcquery += "and b.shareholder_code=d.shareholder_code"
                    ElseIf tcpoaModified = "Y" And tcsignmodified = "N" Then
                        lcquery = ""
                        lcquery = "select a.holdertype Sole_Joint_First_Client,a.salutation as salu,a.closingbalance as Holding,"
                        lcquery += "sysdate as iaas_client,'" & "CDSL" & "' instaclient,c.shareholder_name account_holder_name1_1,c.shareholder_code account_no,c.shareholder_name account_holder_name1_2,b.shareholder_name account_holder_name2_1,b.shareholder_name account_holder_name2_2,d.shareholder_name account_holder_name3_1,"
                        lcquery += "d.shareholder_name account_holder_name3_2,b.sh_pan_verified,b.min_bal_instadbt_dt from "
                        lcquery += "franking_shareholderbank a, franking_shareholderpos b,franking_shareholderpos c,franking_shareholderpos d where a.shcode=b.sh_bank_code and b.sh_main_bank_ac ='Y' and "
                        lcquery += "b.sh_holder_pos='A' and c.sh_holder_pos='B' and d.sh_holder_pos='C' and b.shareholder_code=c.shareholder_code and b.shareholder_code=d.shareholder_code"
                    Else
                        lcquery = ""
                        lcquery = "select a.holdertype Sole_Joint_First_Client,a.salutation as salu,a.closingbalance as Holding,"
                        lcquery += "sysdate as iaas_client,'" & "CDSL" & "' instaclient,b.shareholder_name account_holder_name1_1,b.shareholder_code account_no,"
                        lcquery += "b.shareholder_name account_holder_name1_2,c.shareholder_name account_holder_name2_1,"
                        lcquery += "c.shareholder_name account_holder_name2_2,d.shareholder_name account_holder_name3_1,"
                        lcquery += "d.shareholder_name account_holder_name3_2,b.sh_pan_verified,b.min_bal_instadbt_dt from "
                        lcquery += "franking_shareholderbank a, franking_shareholderpos b,franking_shareholderpos c,"
                        lcquery += "franking_shareholderpos d where a.shcode=b.sh_bank_code "
                        lcquery += "and b.sh_main_bank_ac ='Y' and "
                        lcquery += "b.sh_holder_pos='A' and c.sh_holder_pos='B' and d.sh_holder_pos='C' "
                        lcquery += "and b.shareholder_code=c.shareholder_code "
                        lcquery += "and b.shareholder_code=d.shareholder_code"
                    End If
                    ' The date filter is added only when both bounds are non-empty. In VB, Nothing
                    ' compares equal to "", so a missing bound disables the filter. Equal bounds
                    ' such as "X" and "X" give run_dt='X'. Different bounds give an inclusive >=
                    ' and <= range compared as strings.
                    If tcfromdate <> "" And tctodate <> "" Then
                        If tcfromdate = tctodate Then
                            lcquery += " and a.run_dt='" & Replace(tcfromdate, "'", "''") & "' "
                        Else
                            lcquery += " and a.run_dt>='" & Replace(tcfromdate, "'", "''") & "' "
                            lcquery += "and a.run_dt<='" & Replace(tctodate, "'", "''") & "' "
                        End If
                    End If
                    ' Appended last so the ORDER BY follows any date condition. b and c share
                    ' shareholder_code, so the Y/N path sorts the same way even though its
                    ' account_no comes from c.
                    lcquery += " order by b.shareholder_code"
            End Select

            ' This is the same tail-and-encrypt step as the first method, with the same log
            ' labels.
            If gcksinsql = "Y" Then
                randomnum = Rnd()
                lcquery += " /*" & randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DetailedDebug, "Export POA BO CheckSum " & lcquery)
                lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, "ENC")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DetailedDebug, "Export POA BO CheckSum Encrypt " & lcquery)
            End If
            getExportnsdlPOAMOD = lcquery
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Only tnAngleselection 1 builds a statement. tbkramodified chooses whether the date range
    ''' applies to the KRA modified date or the KRA upload date.
    ''' </summary>
    Function getExportCERC(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tbkramodified As String, ByVal tcfromdate As String, ByVal tctodate As String, ByVal gcksinsql As String) As String
        Try
            Dim lcquery As String = String.Empty

            loclsconnect.WriteLog("Start of " & Reflection.MethodBase.GetCurrentMethod().Name & " tnAngleselection :" & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcquery = "SELECT FRANKING_DP_CLIENT_ID AS CLIENTCODE,FRANKING_HOLDER_FOLIO	"
                    lcquery += ",CASE WHEN franking_client_state IS NULL and franking_Client_Ad2 is NULL THEN franking_Client_Ad1	"
                    lcquery += "WHEN franking_client_state IS NULL THEN franking_Client_Ad1||', '||franking_Client_Ad2	"
                    lcquery += "WHEN franking_Client_Ad2 IS NULL THEN franking_Client_Ad1||', '||franking_client_state		"
                    lcquery += "ELSE franking_Client_Ad1||', '||franking_Client_Ad2||', '||franking_client_state	"
                    lcquery += "END  AS CLIENTNAME		"
                    ' Both KRA dates are returned as 'DD-Mon-YY' text rather than date values.
                    lcquery += ",to_char(kra_modified_dt_cerc,'DD-Mon-YY') as kra_modified_dt_cerc		"
                    lcquery += ",to_char(KRA_UPLOAD_DATE_CERC,'DD-Mon-YY') as kra_upload_date_cerc	"
                    ' Only the exact string "True" filters on kra_modified_dt_cerc, and anything
                    ' else filters on Kra_upload_date_cerc. Both paths keep only rows with
                    ' SH_BANK_NO '1' that are the main account. The range is inclusive, after
                    ' casting the column to DATE.
                    If tbkramodified = "True" Then
                        lcquery += " FROM FRANKING_SHAREHOLDER10_SHAREHOLDERPOS WHERE SH_BANK_NO = '1' and SH_MAIN_BANK_AC = 'Y'  and cast(kra_modified_dt_cerc as DATE) between '" & Replace(tcfromdate, "'", "''") & "' and '" & Replace(tctodate, "'", "''") & "' "
                    Else
                        lcquery += " FROM FRANKING_SHAREHOLDER10_SHAREHOLDERPOS WHERE SH_BANK_NO = '1' and SH_MAIN_BANK_AC = 'Y'   and cast(Kra_upload_date_cerc as DATE) between '" & Replace(tcfromdate, "'", "''") & "' and '" & Replace(tctodate, "'", "''") & "' "
                    End If
                    ' Appended after either FROM clause, so both variants sort by
                    ' FRANKING_HOLDER_FOLIO.
                    lcquery += " ORDER BY FRANKING_HOLDER_FOLIO"
            End Select

            ' When gcksinsql is "Y", the same random tail is appended and the text is encrypted
            ' before it is returned.
            If gcksinsql = "Y" Then
                randomnum = Rnd()
                lcquery += " /*" & randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DetailedDebug, "Export POA BO CheckSum " & lcquery)
                lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, "ENC")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DetailedDebug, "Export POA BO CheckSum Encrypt " & lcquery)
            End If
            ' If an exception occurs before this assignment, the function returns Nothing.
            getExportCERC = lcquery
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
