' Builds SQL query text for several master lookups and returns it as a string for the caller to
' run. The lookups cover the tables named by Textconstants.ConstMstAnry, ConstMstCrtInst and
' ConstMstAnalyst, a broker master, and product and scheme definitions. Each public function logs
' its entry with the selection number, then chooses a query shape with a Select Case on
' tnAngleselection, adding caller-supplied filter text where a branch allows it. Two of them can,
' when gcksinsql matches Textconstants.cstron, append a suffix from GetSecureRandomNum, encrypt
' the query, and log it before and after encryption. On any exception the connection object's
' catchoperation is called and the function returns Nothing.
Imports System.Data.OleDb
Imports CCMService.Common
Partial Public Class clsLdmasterdetails
    ''' <summary>
    ''' Returns SQL text, not data. tnAngleselection 1 to 3 picks one of the three master tables
    ''' with a detail or audit column set; 4 to 6 return a plain code and description list ordered
    ''' by code. Any other value leaves the query as an empty string. tcqueryseq is compared with
    ''' the number 3, so text such as "3" takes the short form, and text that cannot be read as a
    ''' number raises an exception, which the Catch turns into a Nothing result.
    ''' </summary>
    Public Function getLDCourtOrintroOrAnalystMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcqueryseq As String, _
                                   ByVal tccondition As String, Optional ByVal gcksinsql As String = "0") As String

        'purpose: to fetch Analyst And CourtInstruction Master details
        'Parameter : Connection class object
        'Return : SQL query text

        getLDCourtOrintroOrAnalystMaster = Nothing
        Try

            Dim lcsql As String = String.Empty

            ' The entry log line carries the method name, taken by reflection, and the selection
            ' number, so the log shows which branch was asked for.
            loclsconnect.WriteLog(Textconstants.strConstMsgStartMethodwithAngle + System.Reflection.MethodBase.GetCurrentMethod().Name + Textconstants.strConstMsgWithAngle & tnAngleselection)
            Select Case tnAngleselection

                Case 1

                    ' With tcqueryseq 3 only the core columns are selected: code, description, IR,
                    ' active range, bill code, final user and remarks. Any other value selects the
                    ' full audit set: final date and time, entry operator, date and time,
                    ' enter-from, modification type, IP and MAC.
                    If tcqueryseq = 3 Then
                        lcsql = " SELECT DT.ANRYCNE_CODE AS ""CODE"",DT.ANRYCNE_DESC AS ""DESCRIPTION"",DT.ANRYCNE_IR  AS ""IR"", "
                        lcsql = lcsql & "DT.ANRYCNE_ACTIVE_FROM AS ""ACTIVEFROM"",DT.ANRYCNE_ACTIVE_TO AS ""ACTIVETO"",DT.ANRYCNE_BILL_CSR_CODE AS ""BILLCSRCODE"", (CP.CSR_SECFNAME || ' ' || CP.CSR_SECSNAME) AS ""FINALUSER"",DT.anrycne_remarks as ""REMARKS"" "
                        lcsql = lcsql & " FROM " & Textconstants.ConstMstAnry & " DT "
                        ' The LEFT JOIN keeps every master row even when no CSR_PRIMARY operator
                        ' matches. UPPER and TRIM on both sides make the match ignore case and
                        ' surrounding spaces, so " abc" and "ABC" pair up.
                        lcsql = lcsql & " LEFT JOIN CSR_PRIMARY CP ON UPPER(TRIM(CP.CSR_SECOPER))=UPPER(TRIM(DT.ANRYCNE_FINAL_OPER))"
                        ' tccondition is inserted verbatim after WHERE as raw SQL text, so the
                        ' caller must supply valid column references against the DT alias. An
                        ' empty string adds no filter and returns every row.
                        If tccondition <> "" Then
                            lcsql = lcsql & " WHERE " & tccondition & ")"
                        End If
                    Else
                        lcsql = " SELECT DT.ANRYCNE_CODE AS ""CODE"",DT.ANRYCNE_DESC AS ""DESCRIPTION"",DT.ANRYCNE_IR  AS ""IR"", "
                        lcsql = lcsql & "DT.ANRYCNE_ACTIVE_FROM AS ""ACTIVEFROM"",DT.ANRYCNE_ACTIVE_TO AS ""ACTIVETO"",DT.ANRYCNE_BILL_CSR_CODE AS ""BILLCSRCODE"", "
                        lcsql = lcsql & "(CP.CSR_SECFNAME || ' ' || CP.CSR_SECSNAME) AS ""FINALUSER"",dt.anrycne_final_date as ""FINALDATE"",dt.anrycne_final_time as ""FINALTIME"",dt.anrycne_ent_oper as ""ENTRYOPERATOR"",dt.anrycne_ent_date as ""ENTRYDATE"",dt.anrycne_ent_time as ""ENTRYTIME"",cp1.csr_secfname as ""IRFIRSTNAME"",cp1.csr_secsname as ""IRSECONDNAME"",dt.anrycne_enter_from as ""ENTER FROM"",dt.anrycne_mod_type as ""MODIFICATIONTYPE"",dt.anrycne_ip as ""SYSTEMIP"",dt.anrycne_mac as ""SYSTEMMAC"",cp1.csr_secfname as ""IRFIRSTNAME"",cp1.csr_secsname as ""IRSECONDNAME"",dt.anrycne_remarks as ""REMARKS"" "
                        lcsql = lcsql & "FROM " & Textconstants.ConstMstAnry & " DT "
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP ON UPPER(TRIM(CP.CSR_SECOPER))=UPPER(TRIM(DT.ANRYCNE_FINAL_OPER)) "
                        ' A second join, aliased CP1, resolves the operator who entered the IR
                        ' value into first and second name columns. Only the full audit form has
                        ' it, so the short form has no IR name columns.
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP1 ON UPPER(TRIM(CP1.CSR_SECOPER))=UPPER(TRIM(DT.ANRYCNE_IR_ENT_OPER))"
                        If tccondition <> "" Then
                            lcsql = lcsql & " WHERE " & tccondition & ")"
                        End If

                    End If

                ' Same two shapes as case 1, but over the instruction table. Here the final-user
                ' and IR names come from CSR_FNAME and CSR_SNAME, whereas cases 1 and 3 use
                ' CSR_SECFNAME and CSR_SECSNAME. The operator match itself still uses CSR_SECOPER.
                Case 2
                    If tcqueryseq = 3 Then
                        lcsql = " SELECT DT.CRT_INSTRUCTION_CODE AS ""CODE"",DT.CRT_INSTRUCTION_DESCRIP AS ""DESCRIPTION"",DT.CRT_INSTRUCTION_IR  AS ""IR"", "
                        lcsql = lcsql & "DT.CRT_INSTRUCTION_FROM AS ""ACTIVEFROM"",DT.CRT_INSTRUCTION_TO AS ""ACTIVETO"",DT.CRT_INSTRUCTION_BILL_CSR_CODE AS ""BILLCSRCODE"",(CP.CSR_FNAME || ' ' || CP.CSR_SNAME) AS ""FINALUSER"",DT.CRT_INSTRUCTION_REMARKS as ""REMARKS"" "
                        lcsql = lcsql & "FROM " & Textconstants.ConstMstCrtInst & " DT "
                        ' The short form joins only on the final operator, mirroring case 1.
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP ON UPPER(TRIM(CP.CSR_SECOPER))=UPPER(TRIM(DT.CRT_INSTRUCTION_FINAL_OPER))"
                        If tccondition <> "" Then
                            lcsql = lcsql & " WHERE " & tccondition & ")"
                        End If
                    Else
                        lcsql = " SELECT DT.CRT_INSTRUCTION_CODE AS ""CODE"",DT.CRT_INSTRUCTION_DESCRIP AS ""DESCRIPTION"",DT.CRT_INSTRUCTION_IR AS ""IR"", "
                        lcsql = lcsql & "DT.CRT_INSTRUCTION_FROM AS ""ACTIVEFROM"",DT.CRT_INSTRUCTION_TO AS ""ACTIVETO"",DT.CRT_INSTRUCTION_BILL_CSR_CODE AS ""BILLCSRCODE"",(CP.CSR_FNAME || ' ' || CP.CSR_SNAME) AS ""FINALUSER"",DT.CRT_INSTRUCTION_FINAL_DATE as ""FINALDATE"",DT.CRT_INSTRUCTION_FINAL_TIME as ""FINALTIME"",DT.CRT_INSTRUCTION_ENT_OPER as ""ENTRYOPERATOR"",DT.CRT_INSTRUCTION_ENT_DATE as ""ENTRYDATE"",DT.CRT_INSTRUCTION_ENT_TIME as ""ENTRYTIME"",CP1.CSR_FNAME as ""IRFIRSTNAME"",CP1.CSR_SNAME as ""IRSECONDNAME"",DT.CRT_INSTRUCTION_ENTER_FROM as ""ENTER FROM"",DT.CRT_INSTRUCTION_MOD_TYPE as ""MODIFICATIONTYPE"",DT.CRT_INSTRUCTION_IP as ""SYSTEMIP"",DT.CRT_INSTRUCTION_MAC as ""SYSTEMMAC"",DT.CRT_INSTRUCTION_REMARKS AS ""REMARKS"" "
                        lcsql = lcsql & "FROM " & Textconstants.ConstMstCrtInst & " DT "
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP ON UPPER(TRIM(CP.CSR_SECOPER))=UPPER(TRIM(DT.CRT_INSTRUCTION_FINAL_OPER)) "
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP1 ON UPPER(TRIM(CP1.CSR_SECOPER))=UPPER(TRIM(DT.CRT_INSTRUCTION_IR_ENT_OPER))"
                        If tccondition <> "" Then
                            lcsql = lcsql & " WHERE " & tccondition & ")"
                        End If
                    End If

                ' Analyst table, using the same two shapes. Its bill column is ANLST_BILL_CSR, but
                ' it is exposed under the same BILLCSRCODE alias, so callers can read all three
                ' tables with one column layout.
                Case 3
                    If tcqueryseq = 3 Then
                        lcsql = " SELECT DT.ANLST_CODE AS ""CODE"",DT.ANLST_DESC AS ""DESCRIPTION"",DT.ANLST_IR AS ""IR"", "
                        lcsql = lcsql & "DT.ANLST_ACTIVE_FROM AS ""ACTIVEFROM"",DT.ANLST_ACTIVE_TO AS ""ACTIVETO"",DT.ANLST_BILL_CSR AS ""BILLCSRCODE"",(CP.CSR_SECFNAME || ' ' || CP.CSR_SECSNAME) AS ""FINALUSER"",DT.ANLST_REMARKS as ""REMARKS"" "
                        lcsql = lcsql & "FROM " & Textconstants.ConstMstAnalyst & " DT "
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP ON UPPER(TRIM(CP.CSR_SECOPER))=UPPER(TRIM(DT.ANLST_FINAL_OPER))"
                        If tccondition <> "" Then
                            lcsql = lcsql & " WHERE " & tccondition & ")"
                        End If
                    Else
                        lcsql = " SELECT DT.ANLST_CODE AS ""CODE"",DT.ANLST_DESC AS ""DESCRIPTION"",DT.ANLST_IR AS ""IR"", "
                        lcsql = lcsql & "DT.ANLST_ACTIVE_FROM AS ""ACTIVEFROM"",DT.ANLST_ACTIVE_TO AS ""ACTIVETO"",DT.ANLST_BILL_CSR AS ""BILLCSRCODE"",(CP.CSR_SECFNAME || ' ' || CP.CSR_SECSNAME) AS ""FINALUSER"",DT.ANLST_FINAL_DATE as ""FINALDATE"",DT.ANLST_FINAL_TIME as ""FINALTIME"",DT.ANLST_ENT_OPER as ""ENTRYOPERATOR"",DT.ANLST_ENT_DATE as ""ENTRYDATE"",DT.ANLST_ENT_TIME as ""ENTRYTIME"",CP1.CSR_SECFNAME as ""IRFIRSTNAME"",CP1.CSR_SECSNAME as ""IRSECONDNAME"",DT.ANLST_ENTER_FROM as ""ENTER FROM"",DT.ANLST_MOD_TYPE as ""MODIFICATIONTYPE"",DT.ANLST_IP as ""SYSTEMIP"",DT.ANLST_MAC as ""SYSTEMMAC"",DT.ANLST_REMARKS AS ""REMARKS"" "
                        lcsql = lcsql & "FROM " & Textconstants.ConstMstAnalyst & " DT "
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP ON UPPER(TRIM(CP.CSR_SECOPER))=UPPER(TRIM(DT.ANLST_FINAL_OPER)) "
                        lcsql = lcsql & "LEFT JOIN CSR_PRIMARY CP1 ON UPPER(TRIM(CP1.CSR_SECOPER))=UPPER(TRIM(DT.ANLST_IR_ENT_OPER))"
                        If tccondition <> "" Then
                            lcsql = lcsql & " WHERE " & tccondition & ")"
                        End If
                    End If

                ' Cases 4 to 6 ignore tccondition and tcqueryseq. They return only CODE and
                ' DESCRIPTION sorted by code, for use as pick lists.
                Case 4
                    lcsql = "SELECT ANRYCNE_CODE AS ""CODE"",ANRYCNE_DESC AS ""DESCRIPTION"" FROM " & Textconstants.ConstMstAnry & " ORDER BY ANRYCNE_CODE "
                Case 5
                    lcsql = "SELECT CRT_INSTRUCTION_CODE AS ""CODE"",CRT_INSTRUCTION_DESCRIP AS ""DESCRIPTION"" FROM " & Textconstants.ConstMstCrtInst & " ORDER BY CRT_INSTRUCTION_CODE "
                Case 6
                    lcsql = "SELECT ANLST_CODE AS ""CODE"",ANLST_DESC AS ""DESCRIPTION"" FROM " & Textconstants.ConstMstAnalyst & " ORDER BY ANLST_CODE "
                Case 7

            End Select

            ' Encryption happens only when gcksinsql equals Textconstants.cstron. The default "0"
            ' returns plain SQL.
            If gcksinsql = Textconstants.cstron Then
                RandomNum = GetSecureRandomNum()
                ' The random suffix is appended before encryption, so the text passed to
                ' EncryptSql differs on each call even for the same query. The plain query,
                ' including the suffix, is logged first, then the encrypted form.
                lcsql = lcsql + Textconstants.LineConstkey + RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.mandatoryLogs, Textconstants.ModuleforLogs & Textconstants.OrgQueryLogMessage & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, Textconstants.LDCRM)
                CCMService.Common.Logger.WriteLog(LogCategory.mandatoryLogs, Textconstants.ModuleforLogs & Textconstants.EncryLogMessage & lcsql)
            End If

            ' Assigned only after building and the optional encryption both succeed. An exception
            ' skips this line, and the Nothing set at the top is returned.
            getLDCourtOrintroOrAnalystMaster = lcsql
        Catch ex As Exception
            ' The exception is handed to the connection object and not rethrown, so callers must
            ' check for a Nothing result.
            loclsconnect.catchoperation(ex)
        End Try


    End Function
    ''' <summary>
    ''' Builds broker-master lookup SQL. Only selection 1 produces text; any other value returns an
    ''' empty string. The parameters tcqueryseq, tccondition and gcksinsql are accepted, but none of
    ''' them affects the result.
    ''' </summary>
    Public Function getLDBulkBrokUpdate(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcqueryseq As String, _
                                   ByVal tccondition As String, Optional ByVal gcksinsql As String = "0") As String

        'Parameter : Connection class object
        'Return : SQL query text

        getLDBulkBrokUpdate = Nothing
        Try

            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog(Textconstants.strConstMsgStartMethodwithAngle + System.Reflection.MethodBase.GetCurrentMethod().Name + Textconstants.strConstMsgWithAngle & tnAngleselection)
            Select Case tnAngleselection

                Case 1

                    ' In SQL, DISTINCT applies to the whole selected row. A code therefore appears
                    ' more than once if it has several different descriptions.
                    lcsql = "SELECT DISTINCT(MBRM_CODE) AS ""CODE"",MBRM_DESC AS ""DESCRIPTION"""
                    lcsql = lcsql & " FROM " & Textconstants.ConstMstbrok

            End Select

            ' No encryption step exists here, so the result is always plain SQL text, an empty
            ' string, or Nothing after an exception.
            getLDBulkBrokUpdate = lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try


    End Function
    ''' <summary>
    ''' Builds product and scheme SQL. Selections 1 and 2 vary by Repositoryname, selection 3 can
    ''' filter on a product id, and 4 and 5 return code lists. lcProductcode is used only by
    ''' selections 2 and 3. Any selection or repository name without a branch leaves the query
    ''' empty, and encryption then applies only if requested.
    ''' </summary>
    Public Function getLDProductSchemeMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal Repositoryname As String, ByVal lcProductcode As String, Optional ByVal gcksinsql As String = "0") As String

        'Parameter : Connection class object
        'Return : SQL query text

        getLDProductSchemeMaster = Nothing
        Try

            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog(Textconstants.strConstMsgStartMethodwithAngle + System.Reflection.MethodBase.GetCurrentMethod().Name + Textconstants.strConstMsgWithAngle & tnAngleselection)
            Select Case tnAngleselection

                Case 1
                    ' The five listed repository names produce the same column set: ID, Unit,
                    ' ProductCode, ProductName, SchemeCode, SchemeName and Active Status. Every
                    ' product appears because PRODUCT_DEFINITION_MASTER is the driving table. A
                    ' product with no scheme gets null scheme columns, and a product with several
                    ' schemes appears once per scheme.
                    Select Case Repositoryname
                        Case "QIP"
                            lcsql = lcsql & " SELECT  PSM.PSM_ID ID,UT.US_UNITDESCRIP as ""Unit"",PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"",PSM.PSM_SCHEME_CODE ""SchemeCode"",PSM.PSM_SCHEME_DESC ""SchemeName"",PSM.PSM_ACTIVE_STATUS ""Active Status"" FROM PRODUCT_DEFINITION_MASTER PDM "
                            ' Only units flagged 'E' are joined. A product whose billing unit is
                            ' not flagged still appears, with an empty Unit.
                            lcsql = lcsql & "LEFT JOIN UNITS UT ON  UT.US_ENABLES='E' AND  UT.US_UNITNO=PDM.PRC_BILLUN "
                            lcsql = lcsql & "LEFT JOIN PRODUCT_SCHEME_MASTER PSM ON PSM.PSM_PRODUCT_CODE=PDM.PRC_PROD_CODE "
                        Case "QRT"
                            lcsql = lcsql & "SELECT  PSM.PSM_ID ID,UT.US_UNITDESCRIP as ""Unit"",PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"",PSM.PSM_SCHEME_CODE ""SchemeCode"",PSM.PSM_SCHEME_DESC ""SchemeName"",PSM.PSM_ACTIVE_STATUS ""Active Status"" FROM PRODUCT_DEFINITION_MASTER PDM "
                            lcsql = lcsql & "LEFT JOIN UNITS UT ON  UT.US_ENABLES='E' AND  UT.US_UNITNO=PDM.PRC_BILLUN "
                            lcsql = lcsql & "LEFT JOIN PRODUCT_SCHEME_MASTER PSM ON PSM.PSM_PRODUCT_CODE=PDM.PRC_PROD_CODE "
                        Case "QSA"
                            lcsql = lcsql & "SELECT  PSM.PSM_ID ID,UT.US_UNITDESCRIP as ""Unit"",PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"",PSM.PSM_SCHEME_CODE ""SchemeCode"",PSM.PSM_SCHEME_DESC ""SchemeName"",PSM.PSM_ACTIVE_STATUS ""Active Status"" FROM PRODUCT_DEFINITION_MASTER PDM "
                            lcsql = lcsql & "LEFT JOIN UNITS UT ON  UT.US_ENABLES='E' AND  UT.US_UNITNO=PDM.PRC_BILLUN "
                            lcsql = lcsql & "LEFT JOIN PRODUCT_SCHEME_MASTER PSM ON PSM.PSM_PRODUCT_CODE=PDM.PRC_PROD_CODE "
                        ' The joins here are written in the reverse order. Because each LEFT JOIN
                        ' depends only on PDM, the rows returned are the same as in the other
                        ' branches.
                        Case "QTC"
                            lcsql = lcsql & "SELECT  PSM.PSM_ID ID,UT.US_UNITDESCRIP as ""Unit"",PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"",PSM.PSM_SCHEME_CODE ""SchemeCode"",PSM.PSM_SCHEME_DESC ""SchemeName"",PSM.PSM_ACTIVE_STATUS ""Active Status"" FROM PRODUCT_DEFINITION_MASTER PDM "
                            lcsql = lcsql & "LEFT JOIN PRODUCT_SCHEME_MASTER PSM ON PSM.PSM_PRODUCT_CODE=PDM.PRC_PROD_CODE "
                            lcsql = lcsql & "LEFT JOIN UNITS UT ON  UT.US_ENABLES='E' AND  UT.US_UNITNO=PDM.PRC_BILLUN "
                        Case "QRO"
                            lcsql = lcsql & "SELECT  PSM.PSM_ID ID,UT.US_UNITDESCRIP as ""Unit"",PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"",PSM.PSM_SCHEME_CODE ""SchemeCode"",PSM.PSM_SCHEME_DESC ""SchemeName"",PSM.PSM_ACTIVE_STATUS ""Active Status"" FROM PRODUCT_DEFINITION_MASTER PDM "
                            lcsql = lcsql & "LEFT JOIN UNITS UT ON  UT.US_ENABLES='E' AND  UT.US_UNITNO=PDM.PRC_BILLUN "
                            lcsql = lcsql & "LEFT JOIN PRODUCT_SCHEME_MASTER PSM ON PSM.PSM_PRODUCT_CODE=PDM.PRC_PROD_CODE "
                    End Select


                ' Both the repository names compared and the query fragments are read from the
                ' string resources by number. For each matching name, four fragments are
                ' concatenated, with lcProductcode inserted as literal text between the last two
                ' resource strings.
                Case 2
                    Select Case Repositoryname
                        Case Global.Resources.StringResources.ReadString(2143)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2046419)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2046573)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2046678)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2046761) & lcProductcode & Global.Resources.StringResources.ReadString(13870)
                        Case Global.Resources.StringResources.ReadString(2046410)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2046834)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047020)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047160)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047267) & lcProductcode & Global.Resources.StringResources.ReadString(13870)
                        Case Global.Resources.StringResources.ReadString(2046413)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047352)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047594)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047842)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2047941) & lcProductcode & Global.Resources.StringResources.ReadString(13870)
                        Case Global.Resources.StringResources.ReadString(1294796)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048022)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048256)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048424)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048519) & lcProductcode & Global.Resources.StringResources.ReadString(13870)
                        Case Global.Resources.StringResources.ReadString(2046416)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048598)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048820)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2048980)
                            lcsql = lcsql & Global.Resources.StringResources.ReadString(2049067) & lcProductcode & Global.Resources.StringResources.ReadString(13870)
                    End Select

                ' Lists products without schemes. Active Status here comes from PRC_PROD_ENABLE on
                ' the product rather than from a scheme row.
                Case 3
                    lcsql = lcsql & " SELECT PDM.PRC_ID ID,UT.US_UNITDESCRIP as ""Unit"",PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"",PDM.PRC_PROD_ENABLE ""Active Status"" FROM PRODUCT_DEFINITION_MASTER PDM "
                    lcsql = lcsql & " LEFT JOIN UNITS UT ON  UT.US_ENABLES='E' AND  UT.US_UNITNO=PDM.PRC_BILLUN "
                    ' A blank or all-space lcProductcode means no filter. A Nothing value makes
                    ' Trim throw, which ends in the Catch and a Nothing result. The value is
                    ' inserted into the SQL unquoted, as a numeric id.
                    If lcProductcode.Trim() <> String.Empty Then
                        lcsql = lcsql & " WHERE PDM.PRC_ID=" & lcProductcode & ")"
                    End If
                ' Distinct scheme codes reached through products. Products with no scheme
                ' contribute a row whose code and name are both null.
                Case 4
                    lcsql = lcsql & " SELECT  Distinct (PSM.PSM_SCHEME_CODE) ""SchemeCode"",PSM.PSM_SCHEME_DESC ""SchemeName"" FROM PRODUCT_DEFINITION_MASTER PDM"
                    lcsql = lcsql & " LEFT JOIN PRODUCT_SCHEME_MASTER PSM ON PSM.PSM_PRODUCT_CODE=PDM.PRC_PROD_CODE "

                ' Every product code and name, with no ordering or filter.
                Case 5
                    lcsql = lcsql & " SELECT  PDM.PRC_PROD_CODE ""ProductCode"",PDM.PRC_PROD_DESC ""ProductName"" FROM PRODUCT_DEFINITION_MASTER PDM"
            End Select

            ' Same encryption step as in getLDCourtOrintroOrAnalystMaster. It runs only when
            ' gcksinsql matches Textconstants.cstron.
            If gcksinsql = Textconstants.cstron Then
                RandomNum = GetSecureRandomNum()
                lcsql = lcsql + Textconstants.LineConstkey + RandomNum
                CCMService.Common.Logger.WriteLog(LogCategory.mandatoryLogs, Textconstants.ModuleforLogs & Textconstants.OrgQueryLogMessage & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, Textconstants.LDCRM)
                CCMService.Common.Logger.WriteLog(LogCategory.mandatoryLogs, Textconstants.ModuleforLogs & Textconstants.EncryLogMessage & lcsql)
            End If

            getLDProductSchemeMaster = lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try


    End Function

    ''' <summary>
    ''' Returns, as text, a random number in the range 0 up to but not including 1. It is drawn from
    ''' the cryptographic generator, and a new generator is created and disposed on each call.
    ''' </summary>
    Private Shared Function GetSecureRandomNum() As String
        ' A Byte array declared with upper bound 3 holds four bytes, exactly what ToUInt32 reads
        ' from offset 0.
        Dim lobytes(3) As Byte
        Using lorng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            lorng.GetBytes(lobytes)
        End Using
        ' Shifting the 32-bit value right by 8 keeps its top 24 bits (0 to 16777215), and dividing
        ' by 16777216 (2^24) maps that into the range [0, 1). For example, 2147483648 shifted
        ' gives 8388608, and 8388608 / 16777216 = 0.5, returned as "0.5". Twenty-four bits fit a
        ' Single's precision exactly, so CSng does not round the top value up to 1.
        Return CStr(CSng((BitConverter.ToUInt32(lobytes, 0) >> 8) / 16777216.0))
    End Function
 End Class
