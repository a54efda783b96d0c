' Builds Oracle SQL text for lookup screens, one query per selector value, and can return it
' encrypted. Each function logs its name and selector, picks a query in a Select Case, and may
' splice the caller's tccondition text into it. If gcKSINSQL equals ApconstantsCCM.CCM_ENCRPT, the
' function appends a random marker, logs the plain query, and encrypts it with the shared key. All
' four functions follow this same sequence and do not depend on one another.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Partial Public Class clsMasterother
    ''' <summary>
    ''' Returns data-dictionary queries that join BRIMELIN_CCMTB_DDD to BRIMELIN_CCMTB_DDC. An
    ''' unmatched selector leaves the text as String.Empty.
    ''' </summary>
    Public Function getReqdescription(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty
            ' Writes the running method's name and the selector to the connection's log before any
            ' SQL is built.
            loclsconnect.WriteLog(UtilityGV.cProc & System.Reflection.MethodBase.GetCurrentMethod().Name & UtilityGV.cParam & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' This query has no join predicate of its own, so tccondition must relate a
                    ' and b. Otherwise every DDD row pairs with every DDC row. The description is
                    ' ddd_dsc, or ddc_fld when ddd_dsc is null.
                    lcsql &= " select ddd_tab,ddc_col,ddc_dcm,nvl(ddd_dsc,ddc_fld) ddd_dsc  FROM BRIMELIN_CCMTB_DDD a, BRIMELIN_CCMTB_DDC b where  " & tccondition & " "
                Case 2
                    lcsql = ""
                    ' Same source as selector 1, but without the description column. DISTINCT
                    ' drops repeated table/column/dcm triples.
                    lcsql &= " select distinct ddd_tab,ddc_col,ddc_dcm from BRIMELIN_CCMTB_DDD a, BRIMELIN_CCMTB_DDC b where  " & tccondition & " "
                Case 3
                    lcsql = ""
                    ' The ddc_fdl fallback depends on ddc_ldv. If both are null, it yields a
                    ' single space. If ddc_fdl is null and ddc_ldv is set, the CASE yields null
                    ' and the column stays null.
                    lcsql &= "select ddc_col,ddc_fld,ddd_dsc,ddc_ini ,nvl(ddc_fdl, Case when ddc_ldv is null then ' ' end) ddc_fdl "
                    lcsql &= " , nvl(ddc_ldv, Case when ddc_ldv is null then ' ' end) ddc_ldv ,ddc_dcm ddc_dcm "
                    lcsql &= " FROM brimelin_ccmtb_ddd , BRIMELIN_CCMTB_DDC "
                    ' In Oracle the literal '' is NULL. The left CASE therefore gives '1' and the
                    ' right CASE gives NULL. The comparison '1' = NULL is never true, so this
                    ' query returns the column layout with no rows.
                    lcsql &= " WHERE ddd_tab = ddc_tab AND (Case when '' is null then  '1' else '')  = Case when '' is not null then '1' end  "
            End Select
            ' The default Nothing skips this block, so the plain SQL is returned. Encryption
            ' happens only on an exact match with CCM_ENCRPT.
            If gcKSINSQL = ApconstantsCCM.CCM_ENCRPT Then


                RandomNum = Rnd()
                ' The random value from Rnd() follows the RANDOMNUMLOG marker. This makes the text
                ' handed to EncryptSql vary from call to call.
                lcsql &= ApconstantsCCM.RANDOMNUMLOG & RandomNum
                ' The plain query, marker included, is logged at debug level before it is
                ' encrypted.
                Logger.WriteLog(LogCategory.Debug, " from BOReqdescription in getreqdescription : " & lcsql)
                ' The caller receives the encrypted text from here on, not SQL.
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, ApconstantsCCM.ENCRYPTIONKEY)
                Logger.WriteLog(LogCategory.Debug, " FUNCTION_NAME_LOGS : " & lcsql)

            End If

            Return lcsql
        Catch ex As Exception
            ' After catchoperation handles the exception, execution falls out of the function. The
            ' return value is then Nothing, not an empty string.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns dictionary queries limited to three OR_ tables, or the column layout of
    ''' GE_OPERATING_UNIT.
    ''' </summary>
    Public Function getRiskRejMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog(UtilityGV.cProc & System.Reflection.MethodBase.GetCurrentMethod().Name & UtilityGV.cParam & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "select distinct ddc_dcm   "
                    lcsql &= " from  brimelin_ccmtb_ddd , BRIMELIN_CCMTB_DDC  WHERE ddd_tab = ddc_tab "
                    ' Only columns from the three listed tables are kept, and the three ID/number
                    ' columns are excluded.
                    lcsql &= " and ddd_tab in ('OR_REASON', 'OR_REQUEST_RISK', 'OR_RR_AFFECTED_PRODUCT') "
                    lcsql &= "and ddc_col NOT IN('ID_TASK_TYPE','ID_PRODUCT_TYPE','OR_REQUEST_NUMBER')  "
                Case 2
                    lcsql = "select distinct ddc_dcm   "
                    lcsql &= " from  brimelin_ccmtb_ddd , BRIMELIN_CCMTB_DDC  WHERE ddd_tab = ddc_tab "
                    ' tccondition is appended after the NOT IN list. It must therefore begin with
                    ' a connector such as AND, or be empty. For example, " and ddc_dcm like 'A%'"
                    ' narrows the selector 1 result.
                    lcsql = lcsql & " and ddd_tab in ('OR_REASON', 'OR_REQUEST_RISK', 'OR_RR_AFFECTED_PRODUCT') and ddc_col NOT IN('ID_TASK_TYPE','ID_PRODUCT_TYPE','OR_REQUEST_NUMBER') " & tccondition & " "
                Case 3
                    lcsql = ""
                    lcsql &= "SELECT op_unit_id, op_unit_name, operating_unit_type, oper_unit_status, oper_unit_class, address_id, geogra_location_id, estimated_hours, quality, area_, constructed_area, pupeccab, PUPEMUNI, choose_circle, id_entity, total_goods_box, nested_comp_oper_uni_id, user_id, terminal, date_, id_os_dist_pur_order, id_supplier, contact_id, id_template, id_circle "
                    ' This uses the same CASE comparison as selector 3 of getReqdescription, which
                    ' never evaluates true.
                    lcsql &= "FROM GE_OPERATING_UNIT  WHERE ddd_tab = ddc_tab AND (Case when '' is null then  '1' else '')  = Case when '' is not null then '1' end  "
            End Select
            If gcKSINSQL = ApconstantsCCM.CCM_ENCRPT Then


                RandomNum = Rnd()
                lcsql &= ApconstantsCCM.RANDOMNUMLOG & RandomNum
                Logger.WriteLog(LogCategory.Debug, " from BOReqdescription in getreqdescription : " & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, ApconstantsCCM.ENCRYPTIONKEY)
                Logger.WriteLog(LogCategory.Debug, " FUNCTION_NAME_LOGS : " & lcsql)

            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns queries over the loadps view: service, client, product and package attributes, plus
    ''' a pricing-attribute extract.
    ''' </summary>
    Public Function getSubProductMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog(UtilityGV.cProc & System.Reflection.MethodBase.GetCurrentMethod().Name & UtilityGV.cParam & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' Selector 1 also selects the Sun column. The returned text ends with the
                    ' WHERE keyword.
                    lcsql &= "select     DISTINCT  STYLSER_SER_ID,STYLSER_SER_DESCRIPTION,STYLSER_SER_STATUS,SYS_SERV_EXTEND,SYSTEM_SERVICES_TYPE    "
                    lcsql &= ",SERV_TYSE_DESCRIPTION,   PS_PACK_TYPE,CLIEN_CLI_ID,CLIEN_CLI_DESCRIPTION,CLIEN_CLI_STATUS,financing_method,sale_channel "
                    lcsql &= ",PS_PRODUCT_TYPE,TOPROD_TOP_ID,TOPROD_TOP_DESCRIPTION,TOPROD_TOP_STATUS,HOPROD_HOP_ID,HOPROD_HOP_DESCRIPTION,HOPROD_HOP_STATUS ,Sun    "
                    lcsql &= "from loadps "
                    lcsql &= " WHERE  "
                Case 2
                    lcsql = ""
                    lcsql &= "select     DISTINCT   STYLSER_SER_ID,STYLSER_SER_DESCRIPTION,STYLSER_SER_STATUS,SYS_SERV_EXTEND,SYSTEM_SERVICES_TYPE    "
                    lcsql &= ",SERV_TYSE_DESCRIPTION,   PS_PACK_TYPE,CLIEN_CLI_ID,CLIEN_CLI_DESCRIPTION,CLIEN_CLI_STATUS,financing_method,sale_channel "
                    lcsql &= ",PS_PRODUCT_TYPE,TOPROD_TOP_ID,TOPROD_TOP_DESCRIPTION,TOPROD_TOP_STATUS,HOPROD_HOP_ID,HOPROD_HOP_DESCRIPTION,HOPROD_HOP_STATUS    "
                    lcsql &= "from loadps "
                    ' Here tccondition forms the whole WHERE clause, so it must be a complete
                    ' predicate with no leading AND.
                    lcsql = lcsql & " where  " & tccondition & " "
                Case 3
                    lcsql = ""
                    lcsql &= "select    DISTINCT  STYLSER_SER_ID,STYLSER_SER_DESCRIPTION    "
                    lcsql &= " ,PS_PACK_TYPE,loadps.CLIEN_CLI_ID,loadps.CLIEN_CLI_DESCRIPTION,   loadps.CLIEN_CLI_STATUS,financing_method,sale_channel ,STYLSER_SER_STATUS    "
                    lcsql &= " from loadps "
                    lcsql &= " WHERE  "
                    ' This compares the status with the number 2 and sorts by service id. Selector
                    ' 4 instead compares TOPROD_TOP_STATUS with the string '2'.
                    lcsql &= " STYLSER_SER_STATUS<>2  "
                    lcsql &= " order by STYLSER_SER_ID "
                Case 4
                    lcsql = ""
                    lcsql &= "select    DISTINCT  STYLSER_SER_ID,STYLSER_SER_DESCRIPTION    "
                    lcsql &= " ,PS_PACK_TYPE,loadps.CLIEN_CLI_ID,loadps.CLIEN_CLI_DESCRIPTION,   loadps.CLIEN_CLI_STATUS,financing_method,sale_channel ,STYLSER_SER_STATUS    "
                    lcsql &= " from loadps "
                    lcsql &= " WHERE  "
                    lcsql &= " TOPROD_TOP_STATUS<>'2' "
                Case 5
                    lcsql = ""
                    lcsql &= "  select  DISTINCT    HOPROD_HOP_ID,HOPROD_HOP_DESCRIPTION,HOPROD_HOP_STATUS "
                    lcsql &= "  from  loadps "
                    lcsql = lcsql & " where  " & tccondition & " "
                Case 6
                    lcsql = ""
                    ' Null support profiles become a single space. DISTINCT then merges them with
                    ' blank profiles under each discount class.
                    lcsql &= " select  distinct  nvl(PS_PACK_SUPPORT_PROFILE,' ') as PS_PACK_SUPPORT_PROFILE, discount_class_psp "
                    lcsql &= " from  loadps  "
                Case 7
                    lcsql = "SELECT a.SERVICE service_id, "
                    lcsql &= "        b.DESCRIPTION service_desc, "
                    lcsql &= "        a.PRICING_ITEM_ service_attr_id, "
                    lcsql &= "        c.DESCRIPTION service_attr_desc, "
                    lcsql &= "        a.ATTR_VALUE attr_value, "
                    lcsql &= "        NVL (E.VALDESC, A.ATTR_VALUE) attr_value_desc, "
                    lcsql &= "        A.PARENT parent "
                    ' EXTRACT_SERV_ATTRIBUTES is called with fixed arguments and read as a table.
                    ' The (+) outer joins on D and E keep attributes that have no value type or
                    ' value description. In that case attr_value_desc falls back to ATTR_VALUE.
                    lcsql &= " FROM    BRIMELIN_PKG_PRICING.EXTRACT_SERV_ATTRIBUTES('FS', 1) A,          PS_PACKAGE_TYPE B,          TABLE_ATTRIBUTES_PRICING c,          BRIMELIN_TIPOVALO D,          BRIMELIN_VALORATR E "
                    lcsql &= " Where        A.SERVICE = 7055          AND A.SERVICE = B.PACKAGE_TYPE_ID          AND a.PRICING_ITEM_ = C.ATTRIBUTE_ID          AND A.PRICING_ITEM_ = D.TIPOVALOATR(+)          AND A.ATTR_VALUE = E.VALOR(+) ORDER BY    PARENT, service_id "
                ' Selector 8 builds nothing. It behaves like an unmatched selector, leaving
                ' String.Empty, or just the random marker when encrypted.
                Case 8

            End Select
            If gcKSINSQL = ApconstantsCCM.CCM_ENCRPT Then


                RandomNum = Rnd()
                lcsql &= ApconstantsCCM.RANDOMNUMLOG & RandomNum
                Logger.WriteLog(LogCategory.Debug, " from BOReqdescription in getreqdescription : " & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, ApconstantsCCM.ENCRYPTIONKEY)
                Logger.WriteLog(LogCategory.Debug, " FUNCTION_NAME_LOGS : " & lcsql)

            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns ISIC lookup queries from GI_TRANSLATOR_ITEM, or the product ISIC view.
    ''' </summary>
    Public Function getISICmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty
            loclsconnect.WriteLog(UtilityGV.cProc & System.Reflection.MethodBase.GetCurrentMethod().Name & UtilityGV.cParam & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "select     DISTINCT  ID_MAIN_ITEM as Codigo,  "
                    ' The display text joins id and description with a dash. For example, id 4711
                    ' and description "Farming" give "4711-Farming".
                    lcsql &= " ID_MAIN_ITEM||'-'||DESCRIPTION as Descripcion "
                    lcsql &= " from     GI_TRANSLATOR_ITEM "
                    lcsql &= " where    "
                    lcsql &= "ID_ITEMS_TYPE IN  (2)  "
                Case 2
                    lcsql = "select     DISTINCT  ID_MAIN_ITEM as Codigo,  "
                    lcsql &= " ID_MAIN_ITEM||'-'||DESCRIPTION as Descripcion "
                    lcsql &= " from     GI_TRANSLATOR_ITEM "
                    ' tccondition follows the fixed item-type filter, so it must start with AND,
                    ' OR or ORDER BY, or be blank.
                    lcsql = lcsql & " where    ID_ITEMS_TYPE IN  (2)  " & tccondition & " "
                Case 3
                    lcsql = ""
                    ' ROWID is returned alongside the code, description and status.
                    lcsql &= "SELECT ROWID,CODIGO CODIGO,DESCRIPCION,"
                    ' A null ESTADO is replaced by SE, which is written unquoted and so is read as
                    ' a column or identifier, not text.
                    lcsql &= "NVL(ESTADO,SE) ESTADO "
                    lcsql &= "FROM OPEN.V_BRIMELIN_PRODUCTOS_ISIC "

            End Select
            If gcKSINSQL = ApconstantsCCM.CCM_ENCRPT Then


                RandomNum = Rnd()
                lcsql &= ApconstantsCCM.RANDOMNUMLOG & RandomNum
                Logger.WriteLog(LogCategory.Debug, " from BOReqdescription in getreqdescription : " & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, ApconstantsCCM.ENCRYPTIONKEY)
                Logger.WriteLog(LogCategory.Debug, " FUNCTION_NAME_LOGS : " & lcsql)

            End If

            ' This is either plain SQL, encrypted SQL, or String.Empty for selectors that build
            ' nothing.
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
