' Builds the SQL text or query keys that the import screens need, and returns them as a string for
' the caller to run. Each method picks its text with a Select Case on a label or a numeric
' selector, and puts any caller value inside SQL quotes with each single quote doubled. Only when
' the flag argument equals "Y" does a method append "|" and a Rnd value, log the text, encrypt it
' with CommonCryptoEngine.EncryptSql and log the encrypted result. All three methods write the
' class member randomnum and pass exceptions to the supplied clsconnection.
Partial Public Class clsImportExport
    ''' <summary>
    ''' Maps a report-option label to one key, or to two keys joined by ";", rather than to full
    ''' SQL.
    ''' </summary>
    Public Function setcbokraoption(ByVal loclsconnect As clsconnection, ByVal tcCondition As String, ByVal gcksinsql As String) As String
        Try
            Dim p_queryStr As String = String.Empty
            ' A label matching no Case leaves the empty string. With the flag "Y", that empty
            ' string still gets the "|" suffix and is encrypted.
            Select Case tcCondition
                Case "SHARE GENERAL"
                    p_queryStr = "SHARE GENERAL"
                Case "SHARE DETAILED"
                    p_queryStr = "SHARE DETAILED"
                    p_queryStr = p_queryStr + ";SHARE DETAILED CUSTODIAN DETAILS"
                ' For example, "SHARE DETAILED (WITH NOMINEE DETAILS)" yields "SHARE
                ' DETAILED;SHARE DETAILED NOMINEE DETAILS". The first key is the same one the
                ' plain detailed option uses, and only the second key differs.
                Case "SHARE DETAILED (WITH NOMINEE DETAILS)"
                    p_queryStr = "SHARE DETAILED"
                    p_queryStr = p_queryStr + ";SHARE DETAILED NOMINEE DETAILS"
                Case "CDSL MF AND BENPOS DETAILS"
                    p_queryStr = "CDSL MF AND BENPOS DETAILS"
                ' The labels "CDSL MF AND BENPOS DETAILS", "BENPOS DETAILS", "MF DETAILS" and both
                ' demat inline options all resolve to the same key. Likewise, both insurance
                ' labels share "INSURANCE DETAILS".
                Case "BENPOS DETAILS"
                    p_queryStr = "CDSL MF AND BENPOS DETAILS"
                Case "MF DETAILS"
                    p_queryStr = "CDSL MF AND BENPOS DETAILS"
                Case "DEMAT MULTI ROW INLINE"
                    p_queryStr = "CDSL MF AND BENPOS DETAILS"
                Case "DEMAT SINGLE ROW INLINE"
                    p_queryStr = "CDSL MF AND BENPOS DETAILS"
                Case "NRI DETAILS"
                    p_queryStr = "NRI DETAILS"
                Case "CHARGE DETAILS"
                    p_queryStr = "CHARGE DETAILS"
                Case "INSURANCE DETAILS"
                    p_queryStr = "INSURANCE DETAILS"
                Case "INSURANCE DETAILS CDSL"
                    p_queryStr = "INSURANCE DETAILS"
            End Select
            ' The comparison matches only an exact "Y". The plain text is logged before
            ' encryption, so the DAO log holds the unencrypted query text as well as the encrypted
            ' form.
            If gcksinsql = "Y" Then
                ' randomnum is a class member, not a local, so each of the three methods
                ' overwrites it whenever the flag is "Y".
                randomnum = Rnd()
                p_queryStr = p_queryStr + "|" + randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DAO, "----Import Query Details which going to be executed----- - Query - " & p_queryStr)
                p_queryStr = CCMService.Common.CommonCryptoEngine.EncryptSql(p_queryStr, "1")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DAO, "---------- After Encryption-------- - Query - " & p_queryStr)
            End If
            Return p_queryStr
        Catch ex As Exception
            ' After catchoperation the function leaves the Try with no Return, so callers receive
            ' Nothing rather than a string.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the column-layout query for the import grid. tnAngleselection chooses the layout,
    ''' and tcCondition fills the COLUMN_TYPE filter in the first four layouts.
    ''' </summary>
    Public Function getImportgriddata(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCondition As String, ByVal gcksinsql As String) As String
        Try
            Dim p_Querystr As String = String.Empty
            loclsconnect.WriteLog("Inside Function " & System.Reflection.MethodBase.GetCurrentMethod().Name & ": " & tnAngleselection)
            ' A selector outside 1 to 7 leaves p_Querystr empty. That empty string is what gets
            ' returned or encrypted.
            Select Case tnAngleselection
                ' Fixed rows for the clgen tables are placed ahead of the parameterised SELECT.
                ' Because SQL UNION drops duplicate rows, rows that appear in more than one branch
                ' come back once.
                Case 1
                    p_Querystr = "SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen2'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen3'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen4'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen5'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen6'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen7'"
                    p_Querystr = p_Querystr + " Union SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Share General' AND TABLE_NAME = 'clgen8'"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT TABLE_NAME AS ""Table Name"""
                    p_Querystr = p_Querystr + " ,TEMPLATE_CODE AS ""TC"""
                    p_Querystr = p_Querystr + " ,COLUMN_NAME AS ""Column Name"""
                    p_Querystr = p_Querystr + " ,MIN_LEN AS ""Min Length"""
                    p_Querystr = p_Querystr + " ,MAX_LEN AS ""Max Length"""
                    p_Querystr = p_Querystr + " ,REQD AS ""Reqd"""
                    p_Querystr = p_Querystr + " ,COLUMN_DESCRIPTION AS ""Allowed Values"""
                    ' Doubling quotes keeps the value inside the SQL literal. For example,
                    ' tcCondition "O'Brien" becomes 'O''Brien'.
                    p_Querystr = p_Querystr + " FROM CDSL_IR_IMPORT_SHR_GENERAL_REPORT WHERE COLUMN_TYPE = '" + Replace(tcCondition, "'", "''") + "'"
                Case 2
                    p_Querystr = "SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Demat...Single Row - Inline' AND TABLE_NAME = 'deantmnt'"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT TABLE_NAME AS ""Table Name"", TEMPLATE_CODE AS ""TC"", UPPER(COLUMN_NAME) AS ""Column Name"", MIN_LEN AS ""Min Length"", MAX_LEN AS ""Max Length"", REQD AS ""Reqd"", COLUMN_DESCRIPTION AS ""Allowed Values"""
                    p_Querystr = p_Querystr + " FROM CDSL_IR_IMPORT_SHR_GENERAL_REPORT WHERE COLUMN_TYPE = '" + Replace(tcCondition, "'", "''") + "'"
                Case 3
                    p_Querystr = "SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'MF and BenPos Details' AND TABLE_NAME = 'demntapp'"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT TABLE_NAME AS ""Table Name"", TEMPLATE_CODE AS ""TC"""
                    p_Querystr = p_Querystr + ", UPPER(COLUMN_NAME) AS ""Column Name"""
                    p_Querystr = p_Querystr + ", MIN_LEN AS ""Min Length"", MAX_LEN AS ""Max Length"""
                    p_Querystr = p_Querystr + ", REQD AS ""Reqd"""
                    p_Querystr = p_Querystr + ", COLUMN_DESCRIPTION AS ""Allowed Values"""
                    p_Querystr = p_Querystr + " FROM CDSL_IR_IMPORT_SHR_GENERAL_REPORT WHERE COLUMN_TYPE = '" + Replace(tcCondition, "'", "''") + "'"
                ' Case 4 builds only the parameterised SELECT. It is the one layout that adds an
                ' ORDER BY, sorting by table, template code and upper-cased column name.
                Case 4
                    p_Querystr = p_Querystr + " SELECT TABLE_NAME AS ""Table Name"", TEMPLATE_CODE AS ""TC"", UPPER(COLUMN_NAME) AS ""Column Name"", MIN_LEN AS ""Min Length"", MAX_LEN AS ""Max Length"", REQD AS ""Reqd"", COLUMN_DESCRIPTION AS ""Allowed Values"" FROM CDSL_IR_IMPORT_SHR_GENERAL_REPORT WHERE COLUMN_TYPE = '" + Replace(tcCondition, "'", "''") + "'"
                    p_Querystr = p_Querystr + " ORDER BY TABLE_NAME"
                    p_Querystr = p_Querystr + ", TEMPLATE_CODE"
                    p_Querystr = p_Querystr + ", UPPER(COLUMN_NAME)"
                ' Case 5 ignores tcCondition. Its text is a chain of SELECT ... FROM DUAL pieces
                ' joined by Union, including the final " Union".
                Case 5
                    p_Querystr = p_Querystr + " SELECT CDSL_IR_Query_Value AS column_value FROM DUAL Union"
                    p_Querystr = p_Querystr + " SELECT CDSL IR REPORTS AS TABLE_NAME,"
                    p_Querystr = p_Querystr + " CDSL IR REPORTS AS TEMPLATE_CODE FROM DUAL"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT CDSL IR REPORTS AS COLUMN_NAME,"
                    p_Querystr = p_Querystr + " CDSL IR REPORTS AS MIN_LEN FROM DUAL"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT CDSL IR REPORTS AS TABLE_NAME,"
                    p_Querystr = p_Querystr + " CDSL IR REPORTS AS MAX_LEN FROM DUAL"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT CDSL IR REPORTS AS REQD,"
                    p_Querystr = p_Querystr + " CDSL_IR_Query_value AS COLUMN_DESCRIPTION FROM DUAL"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT CDSL_IR_Query_Value AS column_value,"
                    p_Querystr = p_Querystr + " CDSL IR REPORTS AS TABLE_NAME FROM DUAL"
                    p_Querystr = p_Querystr + " Union"
                    p_Querystr = p_Querystr + " SELECT CDSL_IR_Query_Value AS column_value,"
                    p_Querystr = p_Querystr + " CDSL IR REPORTS AS TEMPLATE_CODE, CDSL IR REPORTS AS COLUMN_NAME FROM DUAL"
                    p_Querystr = p_Querystr + " Union"
                ' Cases 6 and 7 return a single fixed SELECT, and tcCondition has no effect on
                ' them.
                Case 6
                    p_Querystr = "SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'Demat...Multi Row - Inline'"
                Case 7
                    p_Querystr = "SELECT CDSL IR REPORTS WHERE COLUMN_TYPE = 'NRI Details'"
            End Select
            ' This block is repeated in all three methods. Keep the suffix, logging and EncryptSql
            ' arguments the same in each so every query text is handled alike.
            If gcksinsql = "Y" Then
                randomnum = Rnd()
                p_Querystr = p_Querystr + "|" + randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DAO, "----Import Query Details which going to be executed----- - Query - " & p_Querystr)
                p_Querystr = CCMService.Common.CommonCryptoEngine.EncryptSql(p_Querystr, "1")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DAO, "---------- After Encryption-------- - Query - " & p_Querystr)
            End If

            Return p_Querystr
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the query that reads import response or error rows. tcDPID is used by selector 1 and
    ''' tcFilename by selector 2.
    ''' </summary>
    Public Function getImportcdslResponse(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcFilename As String, ByVal gcksinsql As String) As String
        Try
            Dim p_Querystr As String = String.Empty
            loclsconnect.WriteLog("Inside Function " & System.Reflection.MethodBase.GetCurrentMethod().Name & ": " & tnAngleselection)
            Select Case tnAngleselection
                ' Case 1 lists the response codes for one DP id. It keeps rows whose improw is set
                ' and whose header_id is 0, ordered by clrear, and the text ends with ";".
                Case 1
                    p_Querystr = "Select clrear As ""Id"", p5violation As ""Response Code"""
                    p_Querystr = p_Querystr + ", p5msghd As ""Response Type"""
                    p_Querystr = p_Querystr + " from cdsimp_errh2p5 where clgen5 ='" + Replace(tcDPID, "'", "''") + "'"
                    p_Querystr = p_Querystr + " and improw is not null"
                    p_Querystr = p_Querystr + "  and header_id =0"
                    p_Querystr = p_Querystr + " order by clrear;"
                ' Case 2 is a contains-match on improw. For example, tcFilename "abc.txt" gives
                ' LIKE '%abc.txt%'. Only quotes are doubled, so a % or _ in the file name still
                ' acts as a LIKE wildcard.
                Case 2
                    p_Querystr = " Select imrec190 As ""Id"","
                    p_Querystr = p_Querystr + " imrec188 As ""Error Code"""
                    p_Querystr = p_Querystr + " from cdsimp_errd8p4_b c where improw like '%" + Replace(tcFilename, "'", "''") + "%';"
                ' Case 3 produces only the text " Union", and neither tcDPID nor tcFilename is
                ' used.
                Case 3
                    p_Querystr = p_Querystr + " Union"
            End Select
            If gcksinsql = "Y" Then
                randomnum = Rnd()
                p_Querystr = p_Querystr + "|" + randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DAO, "----Import Query Details which going to be executed----- - Query - " & p_Querystr)
                p_Querystr = CCMService.Common.CommonCryptoEngine.EncryptSql(p_Querystr, "1")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DAO, "---------- After Encryption-------- - Query - " & p_Querystr)
            End If
            Return p_Querystr
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
