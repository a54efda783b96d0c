' Builds Oracle SQL text for customer-status counts, product-filtered status counts and
' SIP/holding detail rows, runs it through GlobalModule.GetDataTable and hands back the result
' inside a DataSet. Each of the four public report methods takes the same path: reset strSql,
' append fixed SELECT fragments joined by UNION or UNION ALL, and append the quote-escaped from
' and to date strings when p_EntireDate is 0. It then appends the trimmed
' GlobalModule.InstituteCode, optionally encrypts the text, queries, and adds the table to
' dsResult. strSql, dtResult and dsResult are instance fields shared by all methods, so two calls
' running at once on one instance would write the same strSql. dsResult is created once per
' instance, so every call on one object returns that same DataSet with one more table in it.
Option Compare Text
Imports CCMService.Common
Public Class clsMISquery
    ''' <summary>
    ''' Rebuilt from scratch at the start of each report method; between calls it holds the last
    ''' query text, in its encrypted form if the encryption branch ran.
    ''' </summary>
    Dim strSql As String = ""
    ''' <summary>
    ''' Holds the table from the most recent GetDataTable call; each method overwrites it before
    ''' adding it to dsResult.
    ''' </summary>
    Dim dtResult As DataTable = New DataTable
    ''' <summary>
    ''' Created once with the instance and never cleared here, so a caller that reuses one instance
    ''' gets back the same DataSet each time, holding the tables of all earlier calls.
    ''' </summary>
    Dim dsResult As DataSet = New DataSet
    Dim strTemp1 As String = String.Empty
    Dim strTemp2 As String = String.Empty
    Dim strTemp3 As String = String.Empty
    Public p_condition As String = ""
    ''' <summary>
    ''' Counts customers per KYC status as of the :P_TODATE cut-off, followed by fixed-label count
    ''' rows. p_EntireDate selects whether the date strings are appended: 0 appends them and any
    ''' other value skips them.
    ''' </summary>
    Public Function comrptAccActivation(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        ' Resetting here keeps text from an earlier call on this instance out of the new query.
        strSql = ""
        strSql += "SELECT UPPER(CM_KYC_STATUS) CustomerStatus, COUNT(*) CustomerCount FROM ( "
        strSql += "SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_OPEN_DT <= TRUNC(:P_TODATE) "
        ' UNION, not UNION ALL, drops identical rows. A customer whose open date and activation
        ' date are both on or before :P_TODATE yields the same (CM_CUST_NO, CM_KYC_STATUS) row
        ' twice and is counted once.
        strSql += "UNION "
        strSql += "SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_ACTIVATION_DT <= TRUNC(:P_TODATE) "
        ' Groups on the raw status but outputs it upper-cased, so stored values 'a' and 'A' give
        ' two separate rows both shown as 'A'.
        strSql += ")GROUP BY CM_KYC_STATUS ORDER BY CustomerStatus"
        ' This union also removes duplicate whole rows, so two result rows with the same status
        ' text and the same count collapse into one.
        strSql += " union "
        strSql += ""
        ' Only p_EntireDate = 0 appends the dates; 1, -1 or any other value leaves them out.
        If p_EntireDate = 0 Then
            ' Replace doubles every single quote, so an input of a'b is appended as a''b. The
            ' value lands directly after the preceding fragment, with nothing placed around it.
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        ' A single row that counts customers with status 'A' whose activation date is on or before
        ' :P_TODATE, under the fixed label in CustomerStatus.
        strSql += "SELECT 'Activated Customer' CustomerStatus, count(*) CustomerCount FROM ( SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST where CM_ACTIVATION_DT  <=  TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A' "
        strSql += " )  "
        strSql += " Union "
        strSql += "select 'Inactive-External Cancel' CustomerStatus,count(*) CustomerCount from ( SELECT CM_CUST_NO,CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_KYC_STATUS='C' AND CM_CANCEL_DT <= TRUNC(:P_TODATE) AND CM_REJ_RES_CODE<>'11'  AND CM_KYC_STATUS='I' "
        strSql += " )"
        strSql += " UNION "
        ' A compound query takes its column names from its first SELECT, so this unaliased
        ' count(*) still appears under CustomerCount. It counts statuses D, N, R and M opened by
        ' the cut-off and never activated.
        strSql += "SELECT 'Inactive' CustomerStatus, count(*)  FROM ( SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST where  CM_KYC_STATUS IN ('D','N','R','M') AND CM_OPEN_DT<=TRUNC(:P_TODATE) AND CM_ACTIVATION_DT IS NULL "
        strSql += " )"
        ' The trimmed institute code is appended straight after the closing parenthesis of the
        ' previous fragment.
        strSql += "" + GlobalModule.InstituteCode.Trim() + ""
        strSql += " UNION  "
        ' Under Option Compare Text this = uses text comparison. Inside the branch, a Rnd value is
        ' stored in GlobalModule.RandomValue and appended, and the text goes through
        ' CommonCryptoEngine.EncryptSql, whose result replaces strSql. Outside it, the plain text
        ' goes to GetDataTable.
        If GlobalModule.DatabaseType = "" Then
            ' Rnd returns a Single of at least 0 and below 1, and each call advances the
            ' generator, so every report call stores a new value in the shared
            ' GlobalModule.RandomValue.
            GlobalModule.RandomValue = Rnd()
            strSql += "" + GlobalModule.RandomValue
            ' Both the text before EncryptSql and the text after it are written to the
            ' Data_Access_Tier log, so one log holds each query in both forms.
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "")
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
        End If
        ' GetDataTable receives only the final text and the DatabaseType; its returned table
        ' replaces dtResult.
        dtResult = GlobalModule.GetDataTable(strSql, GlobalModule.DatabaseType)
        ' DataSet.Tables.Add throws if the collection already holds a table with the same name. A
        ' second call on the same instance therefore depends on the name of the table GetDataTable
        ' returns.
        dsResult.Tables.Add(dtResult)
        Return dsResult
    End Function
    ''' <summary>
    ''' Follows the same flow as comrptAccActivation, but keeps only product codes 13, 14, 16, 17
    ''' and 22 and adds Product_Code and Product_Name columns. The joins are UNION ALL, so every row
    ''' is kept.
    ''' </summary>
    Public Function comrptAccActivFOS(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        strSql = ""
        ' Product_Code takes one dealer-mapping row through ROWNUM=1, so a dealer mapped to three
        ' products shows one of them, with no ORDER BY fixing which, and no mapping gives NULL.
        ' Product_Name is a scalar lookup by product id and institute; Oracle raises an error if
        ' such a subquery returns more than one row.
        strSql += "SELECT UPPER(CM_KYC_STATUS) as Kyc_Status, COUNT(*) CustomerCount,(select cp_prod_code from cms_dealer_prod_mapp where cm_branch_code=cp_dlr_code AND ROWNUM=1 ) Product_Code, ( SELECT CM_PROD_CODE from CMS_PROD_MAST where CM_PROD_ID = F.CM_PROD_CODE    AND CM_INST_CODE = F.CM_INST_CODE )  as Product_Name FROM ( "
        strSql += "SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_OPEN_DT <= TRUNC(:P_TODATE) "
        strSql += "UNION "
        strSql += "SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_ACTIVATION_DT <= TRUNC(:P_TODATE) "
        ' The OR list matches IN (13,14,16,17,22). Grouping by status, product and institute gives
        ' one row per combination, so status 'A' under products 13 and 14 produces two rows.
        strSql += ")  F Where  (CM_PROD_CODE= 13 OR CM_PROD_CODE= 14 OR  CM_PROD_CODE= 16 OR CM_PROD_CODE= 17 or CM_PROD_CODE= 22 )  GROUP BY CM_KYC_STATUS, CM_PROD_CODE,CM_INST_CODE ORDER BY CM_KYC_STATUS, CM_PROD_CODE,CM_INST_CODE"
        ' UNION ALL keeps duplicates, so a total row identical to a detail row still shows
        ' separately.
        strSql += " union all "
        ' Not grouped, so this is one total across all five products: status 'A', customer type
        ' 'CI', activated by :P_TODATE.
        strSql += "SELECT 'Total - Activated Customer' as Kyc_Status, count(*) CustomerCount  ,(select cp_prod_code from cms_dealer_prod_mapp where cm_branch_code=cp_dlr_code AND ROWNUM=1 ) Product_Code,( SELECT CM_PROD_CODE from CMS_PROD_MAST where CM_PROD_ID = F.CM_PROD_CODE    AND CM_INST_CODE = F.CM_INST_CODE )  as Product_Name FROM ( SELECT CM_CUST_NO, CM_KYC_STATUS,CM_CUST_TYPE, CM_PROD_CODE, CM_INST_CODE   FROM CMS_CUSTOMER_MAST where CM_ACTIVATION_DT  <=   TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A'   and CM_CUST_TYPE = 'CI'   )  F where  (CM_PROD_CODE= 13 OR CM_PROD_CODE= 14 OR  CM_PROD_CODE= 16 OR CM_PROD_CODE= 17 or CM_PROD_CODE= 22 )"
        strSql += " Union all "
        ' Same date rule as above; here the escaped strings follow the UNION ALL keyword directly.
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        strSql += "select 'Total - Inactive-External Cancel' Kyc_Status,count(*) CustomerCount,(select cp_prod_code from cms_dealer_prod_mapp where cm_branch_code=cp_dlr_code AND ROWNUM=1 ) Product_Code,( SELECT CM_PROD_CODE from CMS_PROD_MAST where CM_PROD_ID = F.CM_PROD_CODE    AND CM_INST_CODE = F.CM_INST_CODE )  as Product_Name FROM ( SELECT CM_CUST_NO,CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_KYC_STATUS='C' AND CM_CANCEL_DT <= TRUNC(:P_TODATE) AND CM_REJ_RES_CODE<>'11'  AND CM_KYC_STATUS='I'  )  F  where (CM_PROD_CODE= 13 OR CM_PROD_CODE= 14 OR  CM_PROD_CODE= 16 OR CM_PROD_CODE= 17 or CM_PROD_CODE= 22) group by  CM_PROD_CODE , CM_INST_CODE ORDER BY  CM_PROD_CODE , CM_INST_CODE "
        strSql += " UNION all "
        ' This unaliased count(*) is named CustomerCount, the name it takes from the first SELECT.
        strSql += "SELECT 'Total - Inactive' as Kyc_Status, count(*)  ,(select cp_prod_code from cms_dealer_prod_mapp where cm_branch_code=cp_dlr_code AND ROWNUM=1 ) Product_Code,  ( SELECT CM_PROD_CODE from CMS_PROD_MAST where CM_PROD_ID = F.CM_PROD_CODE    AND CM_INST_CODE = F.CM_INST_CODE ) as Product_Name  FROM ( SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST where  CM_KYC_STATUS IN ('D','N','R','M') AND CM_OPEN_DT<=TRUNC(:P_TODATE) AND CM_ACTIVATION_DT IS NULL  )  F  where (CM_PROD_CODE= 13 OR CM_PROD_CODE= 14 OR  CM_PROD_CODE= 16 OR CM_PROD_CODE= 17 or CM_PROD_CODE= 22) "
        strSql += " UNION  all "
        ' Counts customers opened by the cut-off who have an activation date and a status of S, B
        ' or E.
        strSql += "SELECT 'Total - In-Complete Customer' Kyc_Status, count(*) CustomerCount,(select cp_prod_code from cms_dealer_prod_mapp where cm_branch_code=cp_dlr_code AND ROWNUM=1 ) Product_Code,( SELECT CM_PROD_CODE from CMS_PROD_MAST where CM_PROD_ID = F.CM_PROD_CODE    AND CM_INST_CODE = F.CM_INST_CODE ) as Product_Name  FROM ( SELECT CM_CUST_NO, CM_KYC_STATUS FROM CMS_CUSTOMER_MAST WHERE CM_OPEN_DT <= TRUNC(:P_TODATE) AND CM_ACTIVATION_DT IS NOT NULL AND CM_KYC_STATUS IN ('S','B','E') )  F where  (CM_PROD_CODE= 13 OR CM_PROD_CODE= 14 OR  CM_PROD_CODE= 16 OR CM_PROD_CODE= 17 or CM_PROD_CODE= 22)   "
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        ' The institute code follows the trailing spaces of the last fragment.
        strSql += "" + GlobalModule.InstituteCode.Trim() + ""
        strSql += " UNION  "
        ' Same encryption and logging branch as in comrptAccActivation.
        If GlobalModule.DatabaseType = "" Then
            GlobalModule.RandomValue = Rnd()
            strSql += "" + GlobalModule.RandomValue
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "")
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
        End If
        ' The returned table replaces dtResult and is added to the shared dsResult, under the same
        ' table-name rule.
        dtResult = GlobalModule.GetDataTable(strSql, GlobalModule.DatabaseType)
        dsResult.Tables.Add(dtResult)
        Return dsResult
    End Function
    ''' <summary>
    ''' Lists one row per SIP detail record joined to its master batch, united with one row per
    ''' holding summary record joined to its holding info. The date strings and the institute code
    ''' are appended after the second SELECT.
    ''' </summary>
    Public Function comrptSIPDetails(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        strSql = ""
        ' IFUA and investor names come from scalar subqueries, so Oracle errors unless each child
        ' batch matches at most one cms_mandi_batch row and each customer has at most one '01'
        ' address. finannualdate adds three months for 'Trimester' or 'Quaterly' and one for
        ' 'Monthly'; the CASE has no ELSE, so any other frequency gives NULL.
        strSql += "Select  Distinct  E.Cmsi_Cust_No,(select CMBM_BATCH_NO from cms_mandi_batch where cmbm_child_batch_no=e.cmsi_batch_no) AS IFUA,E.CMSI_BATCH_NO ,E.CMSI_PROD_CODE ,(select cp_prod_code from cms_dealer_prod_mapp where e.cmsi_dlr_code=cp_dlr_code AND ROWNUM=1 ) Product_Code,(Select CM_PROD_CODE From CMS_PROD_MAST Where CM_INST_CODE=E.CMSI_INST_CODE AND CM_PROD_ID=E.CMSI_PROD_CODE) PRODUCT_NAME, E.Cmsi_Org_Reg_Code,E.CMSI_ISIN_CODE ,E.CMSI_DP_AC_NO, e.cmsi_holder_code jointholderid ,(Select cm_first_name From cms_cust_address Where cm_cust_no=E.Cmsi_Cust_No and   cm_Adrs_Type='01')  investerFirstName,(Select cm_last_name From cms_cust_address Where cm_cust_no=E.Cmsi_Cust_No and cm_Adrs_Type='01') as investerLastName ,e.cmsi_bank_ac_no,e.cmsi_bank_rtgs_code, e.cmsi_pan_no investerpan,CMSI_JOINTHOLDER_PAN,(select cmji_pan_no from cms_mandi_jointholder where cmji_cust_no=cmsi_cust_no and cmji_batch_no=e.cmsi_batch_no and e.cmsi_holder_code=cmji_holder_code) as jointholderpan1,(select cmji_pan_no from cms_mandi_jointholder where cmji_cust_no=cmsi_cust_no and cmji_batch_no=e.cmsi_batch_no and e.cmsi_holder_code=cmji_holder_code) as jointholderpan2, e.cmsi_frequency_type ,e.cmsi_investe_instat_date startdate,case when e.cmsi_frequency_type ='Trimester' then add_months(cmsi_start_date,3) when e.cmsi_frequency_type='Quaterly' then add_months(cmsi_start_date,3) when e.cmsi_frequency_type='Monthly' then add_months(cmsi_start_date,1) end as finannualdate, e.cmsi_nav_amt navamount,e.cmsi_nav_units  tranunit,e.cmsi_end_date cmsi_end_date, e.cmsi_tenure_rqstd tenures, e.cmsi_sip_amount sipamount ,e.cmsi_sip_date from cms_mandi_sipdetails  e,cms_mandi_masterdetail f where E.Cmsi_Batch_No=f.cmbm_child_batch_no   "
        ' UNION pairs columns by position, not name, and drops duplicates across both halves. The
        ' second SELECT must therefore list the same number of columns in the same order, and the
        ' output takes the first SELECT's names.
        strSql += " Union  "
        ' NAVAMOUNT multiplies the batch's total units by its total CMHF_FAV_NAV, so rows (2
        ' units, 10) and (3 units, 20) give 5 × 30 = 150. IFUA is the batch number itself, and
        ' NULLs fill the positions the SIP half uses for ISIN, end date and SIP amount.
        strSql += "SELECT DISTINCT  E.CMHS_CUST_NO, E.CMHS_BATCH_NO  IFUA, E.CMHS_BATCH_NO ,E.CMHS_PROD_CODE ,(select cp_prod_code from cms_dealer_prod_mapp where e.CMHS_DLR_CODE=cp_dlr_code AND ROWNUM=1 ) Product_Code, (Select CM_PROD_CODE From CMS_PROD_MAST Where CM_INST_CODE=E.CMHS_INST_CODE AND CM_PROD_ID=E.CMHS_PROD_CODE) PRODUCT_NAME, E.CMHS_ORG_REG_CODE, NULL CMS_ISIN_CODE , CMHS_DP_AC_NO, CMHD_HOLDER_CODE   jointholderid , (SELECT CM_FIRST_NAME FROM CMS_CUST_ADDRESS WHERE CM_CUST_NO = E.CMHS_CUST_NO and   cm_Adrs_Type='01')  investerFirstName, (SELECT CM_LAST_NAME FROM CMS_CUST_ADDRESS WHERE CM_CUST_NO = E.CMHS_CUST_NO and   cm_Adrs_Type='01') as investerLastName, CMHS_BANK_AC_NO, CMHS_BANK_RTGS_CODE, CMHS_PAN_NO, CMHS_JOINTHOLDER_PAN,nullz,nullz,nullz,nullz,nullz,nullz,nullz, (SELECT SUM(CMHF_NAV_UNITS)*SUM(CMHF_FAV_NAV) FROM CMS_MANDI_HOLDIND_FULL WHERE CMHF_BATCH_NO=E.CMHS_BATCH_NO) NAVAMOUNT , SUM(CMHF_NAV_UNITS) TRANUNIT,NULL , NULL , NULL SIPAMOUNT,NULL FROM CMS_MANDI_HOLDIND_SUMMM E,CMS_MANDI_HOLDING_INFO F  where  E.CMHS_BATCH_NO=F.CMHI_BATCH_NO    "
        strSql += " "
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        ' With p_EntireDate = 0, the escaped dates are appended after the holding SELECT's join
        ' condition.
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        ' Appended directly after the date strings when they are present, otherwise after the
        ' holding SELECT.
        strSql += "" + GlobalModule.InstituteCode.Trim() + ""
        strSql += ""
        ' Same encryption and logging branch as the other report methods.
        If GlobalModule.DatabaseType = "" Then
            GlobalModule.RandomValue = Rnd()
            strSql += "" + GlobalModule.RandomValue
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "")
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
        End If
        ' The result table joins the shared dsResult like the others.
        dtResult = GlobalModule.GetDataTable(strSql, GlobalModule.DatabaseType)
        dsResult.Tables.Add(dtResult)
        Return dsResult
    End Function
    ''' <summary>
    ''' Counts customers by status, keeping only those whose birth year is at least 18 below the
    ''' current year. Customers are drawn from a DISTINCT join to their '01' address, and the status
    ''' fragments are joined by UNION ALL with the dates appended at several points.
    ''' </summary>
    Public Function comrptOtherMIS(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        strSql = ""
        ' DISTINCT collapses a customer with two '01' address rows to one row. The age test
        ' compares years only, so a birth late in year Y passes from the first day of year Y+18.
        ' GROUP BY UPPER merges 'a' and 'A' into one row.
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01') WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and CM_OPEN_DT <= TRUNC(:P_TODATE)    GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "     "
        strSql += " Union all "
        ' Aliased CM_KYC_STATUS, but the output column keeps the name Kyc_Status from the first
        ' SELECT. It counts status 'A' customers activated by the cut-off.
        strSql += "SELECT 'Active' as CM_KYC_STATUS, COUNT(*) CustomerCount FROM (select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 "
        strSql += " AND CM_ACTIVATION_DT <= TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A' "
        strSql += "   "
        strSql += " Union all "
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        ' Counts cancelled ('C') customers with rejection code O or T, cancelled by the cut-off.
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' AND CM_REJ_RES_CODE IN ('O','T') and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "     "
        strSql += " Union all "
        strSql += "     "
        strSql += " Union all "
        strSql += "SELECT 'Active' as CM_KYC_STATUS, COUNT(*) CustomerCount FROM (select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 "
        strSql += " AND CM_ACTIVATION_DT <= TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A' "
        strSql += "   "
        ' Counts every 'C' customer cancelled by the cut-off, whatever the rejection code, so
        ' customers counted in the O/T fragment are counted here as well.
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        ' The dates are appended at five points in this method, so with p_EntireDate = 0 the same
        ' escaped pair appears five times in the text.
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        strSql += "     "
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' AND CM_REJ_RES_CODE IN ('O','T') and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "     "
        strSql += " Union all "
        strSql += "     "
        strSql += " Union all "
        strSql += "SELECT 'Active' as CM_KYC_STATUS, COUNT(*) CustomerCount FROM (select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 "
        strSql += " AND CM_ACTIVATION_DT <= TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A' "
        strSql += "   "
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01') WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS IN ('D','N','R','M','I') AND CM_OPEN_DT<=TRUNC(:P_TODATE) AND CM_ACTIVATION_DT IS NULL GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' AND CM_REJ_RES_CODE IN ('O','T') and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "     "
        strSql += "     "
        strSql += "     "
        strSql += " Union all "
        strSql += "SELECT 'Active' as CM_KYC_STATUS, COUNT(*) CustomerCount FROM (select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 "
        strSql += " AND CM_ACTIVATION_DT <= TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A' "
        strSql += "   "
        ' Every row carries the fixed label but is grouped by status, so customers in both S and B
        ' give two rows with the same 'In-Complete Customer' label.
        strSql += "SELECT 'In-Complete Customer' Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01') WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and CM_OPEN_DT <= TRUNC(:P_TODATE) AND CM_KYC_STATUS IN ('S','B','E') AND CM_ACTIVATION_DT IS NOT NULL GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        strSql += "     "
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' AND CM_REJ_RES_CODE IN ('O','T') and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "     "
        strSql += " Union all "
        strSql += "     "
        ' upper() turns the label into 'REJECTED BY RTA'. It counts status 'P' with approval
        ' status 'R'.
        strSql += "SELECT upper('Rejected by RTA') Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt,cm_rej_res_code FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01') WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and     Cm_kyc_status='P' and CM_APPROVAL_STATUS='R'  and to_date(to_char(cm_open_dt,'DD/MM/YYYY'),'DD/MM/YYYY') BETWEEN to_date(to_char(:P_TODATE,'DD/MM/YYYY'),'DD/MM/YYYY') GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += "     "
        strSql += " Union all "
        strSql += "SELECT 'Active' as CM_KYC_STATUS, COUNT(*) CustomerCount FROM (select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 "
        strSql += " AND CM_ACTIVATION_DT <= TRUNC(:P_TODATE) AND CM_KYC_STATUS = 'A' "
        strSql += "   "
        ' Grouping by status and rejection code gives one row per code under one label, so codes
        ' 03 and 05 give two rows. NOT IN also drops rows whose code is NULL, because a comparison
        ' with NULL is never true.
        strSql += "SELECT 'Rejected by Other' Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt,cm_rej_res_code FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01') WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS ='P' and CM_REJ_RES_CODE NOT IN ('07') and CM_APPROVAL_STATUS='R' and to_date(to_char(cm_open_dt,'DD/MM/YYYY'),'DD/MM/YYYY') BETWEEN to_date(to_char(:P_TODATE,'DD/MM/YYYY'),'DD/MM/YYYY') GROUP BY UPPER(CM_KYC_STATUS),cm_rej_res_code  "
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        ' Fifth appending of the escaped date pair.
        If p_EntireDate = 0 Then
            strSql += "" + Replace(p_FromDate, "'", "''") + ""
            strSql += "" + Replace(p_ToDate, "'", "''") + ""
        End If
        strSql += "SELECT UPPER(CM_KYC_STATUS) Kyc_Status, COUNT(*) CustomerCount FROM ( select distinct cm_cust_no,cm_dob,cm_kyc_status,cm_open_dt,cm_activation_dt FROM CMS_CUSTOMER_MAST inner join CMS_CUST_ADDRESS on CMS_CUST_ADDRESS.cm_cust_no =CMS_CUSTOMER_MAST.cm_cust_no  where cm_adrs_type='01')  WHERE (Extract(year from sysdate)-extract(year from cm_dob))>=18 and  CM_KYC_STATUS = 'C' AND CM_REJ_RES_CODE IN ('O','T') and CM_CANCEL_DT <= TRUNC(:P_TODATE) GROUP BY UPPER(CM_KYC_STATUS) "
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        ' The trimmed institute code is appended after the last status fragment.
        strSql += "" + GlobalModule.InstituteCode.Trim() + ""
        strSql += ""
        ' Same encryption and logging branch as the other report methods.
        If GlobalModule.DatabaseType = "" Then
            GlobalModule.RandomValue = Rnd()
            strSql += "" + GlobalModule.RandomValue
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "")
            Logger.WriteLog(LogCategory.Data_Access_Tier, "" + strSql)
        End If
        ' The result replaces dtResult and is added to the shared DataSet returned to the caller.
        dtResult = GlobalModule.GetDataTable(strSql, GlobalModule.DatabaseType)
        dsResult.Tables.Add(dtResult)
        Return dsResult
    End Function
End Class
