' Builds one large Oracle SELECT for the client-account detail report, runs it through
' GetDataTable and returns the result inside ds. The query reads dp_account and outer-joins
' next-of-kin, joint-holder, authorisation, form and organisation rows to it. Optional date-range
' and form-code filters are appended, and on Oracle the text gets a random suffix and is encrypted
' before it runs. The method works through the class fields s, mystring, cdtYesNo and ds. With
' Option Compare Text, string tests here ignore case, so strDBase = "ORACLE" also takes the Oracle
' branch.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client

Partial Public Class clsquery
#Region " Eastern"
    ''' <summary>
    ''' p_EntireDate of 0 limits rows to p_FromDate..p_ToDate, and any other value skips the date
    ''' filter; a blank p_cformcode skips the form filter and the ORDER BY.
    ''' </summary>
    Public Function comrptEkycfinalpdf(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String, ByVal p_cformcode As String) As DataSet
        s = ""
        s = s & " SELECT a.CLIENTID,"
        s = s & "        ACCOUNTNAME,"
        s = s & "        DP_INITIALS,"
        s = s & "       ACCOUNTNAME1,"
        s = s & "       ACCOUNTNAME2,"
        s = s & "       DP_SURNAME,"
        s = s & "       a.DP_OTHERNAME,"
        s = s & "       a.OFFICIAL_CODE,"
        s = s & "       a.opendate,"
        ' Uses CERT_INC_DATE when Dob is empty and joins characters 1–2, 5–6 and 7–10 with
        ' slashes, so "1234567890" becomes "12/56/7890".
        s = s & "       substr(decode(a.Dob,'',a.CERT_INC_DATE,a.Dob),1,2) || '/'"
        s = s & "       ||substr(decode(a.Dob,'',a.CERT_INC_DATE,a.Dob),5,2) || '/'"
        s = s & "       ||substr(decode(a.Dob,'',a.CERT_INC_DATE,a.Dob),7,4) Dob,"
        ' Only the codes '001F' and '001M' are mapped, so any other gender value comes back as
        ' NULL.
        s = s & "       CASE a.gender"
        s = s & "           WHEN '001F' THEN 'Female' "
        s = s & "           WHEN '001M' THEN 'Male' "
        s = s & "       END AS GENDER,"
        s = s & "       a.NATIONALITY,"
        s = s & "       a.ACCOUNT_DESIGNATION,"
        s = s & "       a.modeofoperation,"
        s = s & "       a.DP_FAX,"
        s = s & "       a.DP_PHONE_RES,"
        s = s & "       a.DP_PHONE_OFF,"
        s = s & "   a.DP_EMAIL,"
        s = s & "   a.url,"
        s = s & "       a.address,"
        ' The "P.O. BOX " prefix is added only when POBOX_CODE has a value, so an empty code gives
        ' an empty column rather than a bare prefix.
        s = s & "       DECODE(a.POBOX_CODE,'','','P.O. BOX ')"
        s = s & "       ||a.POBOX_CODE POS_BOX,"
        s = s & "       a.TOWN,"
        s = s & "       a.CITY,"
        s = s & "       a.BVN_NUMBER,"
        s = s & "       a.CERT_INC_NO,"
        s = s & "       a.residential_address, "
        s = s & "       a.residence_po_box_code,"
        s = s & "       a.residence_city_name,"
        s = s & "       a.residence_state_name,"
        s = s & "       a.residence_town_name,"
        s = s & "       a.postal_address,"
        s = s & "       a.postal_code,"
        s = s & "       a.postal_city_name,"
        s = s & "       a.postal_state_name,"
        s = s & "       a.postal_town_name,"
        s = s & "       ob.Name,"
        s = s & "       ob.Bvn BOB_BVN,"
        s = s & "       ob.Bank_account_number BOB_ACT_NUM,"
        s = s & "       ob.Bank_code BOB_BANK,"
        s = s & "       ob.RELATIONSHIP_NAME,"
        ' The four kin aliases are the same NEXTOFKIN table joined four times on one client id, so
        ' every matching kin row multiplies the result rows.
        s = s & "       kin1.Name KIN1_NAME,"
        s = s & "       kin1.IS_BENFICIARY KIN1_IS_BENFICIARY,"
        s = s & "       kin1.SHARE_PERCENTAGE KIN1_SHARE_PERCENTAGE,"
        s = s & "       kin1.Phone_number KIN1_PHONE_NUMBER,"
        s = s & "       kin1.Email KIN1_EMAIL,"
        s = s & "       kin1.Relationship KIN1_RELATIONSHIP,"
        s = s & "       kin1.ADDRESS KIN1_ADDRESS,"
        s = s & "       kin2.Name KIN2_NAME,"
        s = s & "       kin2.IS_BENFICIARY KIN2_IS_BENFICIARY,"
        s = s & "       kin2.SHARE_PERCENTAGE KIN2_SHARE_PERCENTAGE,"
        s = s & "       kin2.Phone_number KIN2_PHONE_NUMBER,"
        s = s & "       kin2.Email KIN2_EMAIL,"
        s = s & "       kin2.Relationship KIN2_RELATIONSHIP,"
        s = s & "       kin2.ADDRESS KIN2_ADDRESS,"
        s = s & "       kin3.Name KIN3_NAME,"
        s = s & "       kin3.IS_BENFICIARY KIN3_IS_BENFICIARY,"
        s = s & "       kin3.SHARE_PERCENTAGE KIN3_SHARE_PERCENTAGE,"
        s = s & "       kin3.Phone_number KIN3_PHONE_NUMBER,"
        s = s & "       kin3.Email KIN3_EMAIL,"
        s = s & "       kin3.Relationship KIN3_RELATIONSHIP,"
        s = s & "       kin3.ADDRESS KIN3_ADDRESS,"
        s = s & "       kin4.Name KIN4_NAME,"
        s = s & "       kin4.IS_BENFICIARY KIN4_IS_BENFICIARY,"
        s = s & "       kin4.SHARE_PERCENTAGE KIN4_SHARE_PERCENTAGE,"
        s = s & "       kin4.Phone_number KIN4_PHONE_NUMBER,"
        s = s & "       kin4.Email KIN4_EMAIL,"
        s = s & "       kin4.Relationship KIN4_RELATIONSHIP,"
        s = s & "       kin4.ADDRESS KIN4_ADDRESS,"
        s = s & "       ai.is_sign AUTH_INST_IS_SIGN,"
        s = s & "       ai.details_of_nominee ,"
        s = s & "       ai.is_recieve_stat_cert,"
        s = s & "       ai.is_recieve_div_cert,"
        s = s & "       ai.is_receive_mail,"
        s = s & "       fd.OTHER_NAME FD_OTHERNAME,"
        s = s & "       fd.NATIONALITY FD_NATIONALITY,"
        s = s & "       fd.GENDER FD_GENDER,"
        s = s & "       fd.BANK_NUMBER FD_BANK_NUMBER,"
        s = s & "       fd.BANK_HEADING FD_BANK_HEADING,"
        s = s & "       fd.BVN_NUMBER BVN_NUMBER,"
        s = s & "       fd.PHONE_NUMBER FD_PHONE_NUMBER,"
        s = s & "       fd.EMAIL_ADDRESS FD_EMAIL_ADDRESS,"
        s = s & "       fd.FORM_NO FORM_NO,"
        s = s & "       fd.ACCOUNT_NUMBER FD_ACCOUNT_NUMBER,"
        s = s & "       fd.ACCOUNT_NAME FD_ACCOUNT_NAME,"
        s = s & "       fd.ADDRESS FD_ADDRESS,"
        s = s & "       fd.MPORGUSER_MPORGUSER USER_ID,"
        s = s & "       mp.DESCRIPTION USER_DESC,"
        s = s & "       jnt1.JOINT1NAME JOINT1NAME,"
        s = s & "       jnt1.JOINT_ADDRESS JOINT1_ADDRESS,"
        s = s & "       jnt1.BVN_NUMBER JOINT1_BVN_NUMBER,"
        s = s & "       jnt2.JOINT2NAME JOINT2NAME,"
        s = s & "       jnt2.JOINT_ADDRESS JOINT2_ADDRESS,"
        s = s & "       jnt2.BVN_NUMBER JOINT2_BVN_NUMBER,"
        s = s & "       jnt3.JOINT3NAME JOINT3NAME,"
        s = s & "       jnt3.JOINT_ADDRESS JOINT3_ADDRESS,"
        s = s & "       jnt3.BVN_NUMBER JOINT3_BVN_NUMBER,"
        s = s & "       jnt4.JOINT4NAME JOINT4NAME,"
        s = s & "       jnt4.JOINT_ADDRESS JOINT4_ADDRESS,"
        s = s & "       jnt4.BVN_NUMBER JOINT4_BVN_NUMBER,"
        s = s & "       a.BVN_STATUS,"
        s = s & "       a.rowns_status,"
        s = s & "       a.is_sign,"
        s = s & "       a.DP_EMAIL_BOARD_CHAIRMAN, "
        s = s & "       a.BVN_NAME, "
        s = s & "       ai.MSG1, "
        s = s & "       ai.MSG2, "
        s = s & "       ai.MSG3, "
        s = s & "       ai.MSG4, "
        s = s & "       ai.MSG5 , "
        s = s & "        a.RETAIL_CHARTER_ID, "
        s = s & "        a.RETAIL_CHARTER_DESC, "
        s = s & "        a.DP_COUNTRY , "
        s = s & "        a.identification_type ,"
        s = s & "        a.identification_num ,"
        ' Gives the birth date, or the first 8 characters of CERT_INC_DATE when dob is NULL, both
        ' read as YYYYMMDD, as milliseconds after 1858-11-17. A date one day after it gives 1 ×
        ' 86400000 = 86400000.
        s = s & "        (DECODE(a.dob,NULL,TO_DATE(SUBSTR(a.CERT_INC_DATE,1,8),'YYYYMMDD'),TO_DATE(a.dob,'YYYYMMDD'))- date'1858-11-17')*86400000 dob1, "
        s = s & "        '' CHANNEL "
        s = s & " ,a.enrolment_bank enrolment_bank "
        s = s & " ,a.branch_code branch_code "
        s = s & "         ,c.BRANCH_SHORT_DESC "
        s = s & "         ,a.cluster_code "
        s = s & "      ,' ' as det_ind "
        ' DETAILS joins the organisation type, the upper-cased user type and a class label.
        ' EPARTCLSS 003 or 007 and 013 get fixed texts, and any other value uses the unit name
        ' plus the class description.
        s = s & "       ,mp.org_type_desc||' '||UPPER(mp.user_type)||' '||UPPER(CASE  "
        s = s & "WHEN EPARTCLSS IN('003','007') THEN 'Business Development' "
        s = s & "WHEN EPARTCLSS = '013' THEN 'No Deletion Policies' "
        s = s & "ELSE DN_UNITNAME || ' '|| CLASS_DESC END) AS DETAILS  "
        ' Old-style comma joins are used, so every pairing rule sits in the WHERE clause below,
        ' with (+) marking the optional side.
        s = s & " FROM dp_account a,"
        s = s & "    ENTRYPLANNEXTKIN ob,"
        s = s & "    NEXTOFKIN kin1,"
        s = s & "    NEXTOFKIN kin2,"
        s = s & "    NEXTOFKIN kin3,"
        s = s & "    NEXTOFKIN kin4,"
        s = s & " JOINTACC1 jnt1,"
        s = s & " JOINTACC2 jnt2,"
        s = s & " JOINTACC3 jnt3,"
        s = s & " JOINTACC4 jnt4,"
        s = s & "    AUTHINI ai,"
        s = s & " Mange_temp_tbl fd,"
        s = s & " MPORG mp ,branchtb c"
        ' Together with the later haircut-status test, a row qualifies when its status is 'D', or
        ' when ordered is 'Y' and the status is a single space.
        s = s & " WHERE (a.ordered = 'Y'"
        s = s & " OR a.dp_haircut_status  = 'D')"
        ' The (+) outer joins keep an account even when it has no next-of-kin, joint or
        ' authorisation row, and those columns then come back NULL.
        s = s & " AND a.clientid    = ob.clientid(+)"
        s = s & " AND a.clientid    = jnt1.clientid(+)"
        s = s & " AND a.clientid    = jnt2.clientid(+)"
        s = s & " AND a.clientid    = jnt3.clientid(+)"
        s = s & " AND a.clientid    = jnt4.clientid(+)"
        ' The kin tables hang off ob, not a, so kin data appears only for clients that also
        ' matched an ENTRYPLANNEXTKIN row.
        s = s & " AND ob.Clientid   = kin1.clientid(+)"
        s = s & " AND ob.Clientid   = kin2.clientid(+)"
        s = s & " AND ob.Clientid   = kin3.clientid(+)"
        s = s & " AND ob.Clientid   = kin4.clientid(+)"
        s = s & " and a.clientid    = ai.clientid(+)"
        s = s & " and a.clientid    = fd.clientid(+)"
        ' The organisation row is found through the form row's issuer name, so the MPORG and
        ' branch columns rely on fd having matched.
        s = s & " and fd.mp_issuer_name = mp.mporguser(+)"
        s = s & " and c.branch_code(+) = mp.branch_code "
        s = s & " AND (a.dp_haircut_status  = ' ' OR a.dp_haircut_status  = 'D') "
        ' opendate is compared as text against the caller's strings, with both ends inclusive, and
        ' single quotes are doubled so the values stay inside their literals.
        If p_EntireDate = 0 Then
            s = s & " AND a.opendate >= '" & Replace(p_FromDate, "'", "''") & "'"
            s = s & " AND a.opendate <= '" & Replace(p_ToDate, "'", "''") & "'"
        End If
        ' The ORDER BY is added only in this branch, so without a form code the row order is
        ' whatever Oracle returns. The order uses to_number(clientid), so client ids must be
        ' numeric text.
        If Trim(p_cformcode) <> "" Then
            s = s & " and ai.form_code ='" & Replace(p_cformcode, "'", "''") & "'"
            s = s & " order by to_number(clientid)"
        End If

        ' Appends EncryptSQL1 and a fresh Rnd() value, stored in mystring, to the query. The full
        ' text is logged at DEBUG level before and after encryption.
        If strDBase = "Oracle" Then
            Dim strTmp As String
            strTmp = Rnd()
            mystring = strTmp
            s = s & EncryptSQL1 & mystring
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "comrptEkycfinalpdf, Query Before Encryption: " & s)
            ' The query text is replaced by its encrypted form with the given key, so GetDataTable
            ' receives ciphertext on this path and plain SQL on any other.
            s = CCMService.Common.CommonCryptoEngine.EncryptSql(s, "54")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "comrptEkycfinalpdf, Query After Encryption: " & s)
        End If
        ' The table is kept in cdtYesNo and added to ds, and the same ds object is returned to the
        ' caller.
        cdtYesNo = GetDataTable(s, strDBase)
        ds.Tables.Add(cdtYesNo)
        Return ds
    End Function

#End Region
End Class
