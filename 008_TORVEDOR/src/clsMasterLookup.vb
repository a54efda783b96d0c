' Builds the text of SQL SELECT statements for lookup lists without running them. Every public
' method takes a connection object, used only for its WriteLog and catchoperation calls, a
' selector integer and an optional flag, and returns a string. Most methods pick one query variant
' through Select Case on the selector; table names keep a {0} token that nothing here replaces.
' When the flag equals "Yes", a Rnd value is stored in the shared RandomNum field, appended as an
' SQL line comment, logged, and the text is passed through CommonCryptoEngine.EncryptSql before
' being returned. Caller text reaches the SQL only through SqlText, which doubles apostrophes, or
' SqlFieldName, which rejects characters outside an identifier set.
Imports CCMService.Common

Public Class clsMasterLookup

    ''' <summary>
    ''' Holds the Rnd value most recently appended by any method of this instance whose flag was
    ''' "Yes". Each such call overwrites it, and calls without the flag leave it unchanged, so after
    ''' a call it describes only the latest encrypted query built through this instance. Rnd returns
    ''' a Single from 0 up to but not including 1, and assigning it here converts that number to its
    ''' string form.
    ''' </summary>
    Public RandomNum As String = ""

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling every apostrophe, so
    ''' AB'C becomes AB''C and the literal cannot close early. Nothing comes back as Nothing, and
    ''' when that is joined with &amp; it acts as an empty string, producing the literal ''. Other
    ''' characters, including % and _, pass through unchanged, so where the result follows LIKE they
    ''' keep their pattern meaning.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Checks text that is placed into the query as a column name rather than inside quotes, where
    ''' doubling apostrophes would not help. Each character must be a letter or digit as
    ''' Char.IsLetterOrDigit defines it, which includes non-Latin letters, or one of _ $ # and the
    ''' dot, so a qualified name such as T.COL passes. The first other character, for example the
    ''' space in "A B" or an apostrophe, stops the loop with an ArgumentException. Nothing is
    ''' returned without any check.
    ''' </summary>
    Private Shared Function SqlFieldName(ByVal value As String) As String
        If value Is Nothing Then Return value
        For Each lcchar As Char In value
            If Not (Char.IsLetterOrDigit(lcchar) OrElse lcchar = "_"c OrElse lcchar = "$"c OrElse lcchar = "#"c OrElse lcchar = "."c) Then
                ' The parameter name given to the exception is lcfieldname, the name getComboYesNo
                ' uses for the argument that reaches this check, so the error points at the
                ' caller's argument rather than at value.
                Throw New ArgumentException("Invalid field name.", "lcfieldname")
            End If
        Next
        Return value
    End Function

    ''' <summary>
    ''' Returns one of nine country-list queries chosen by tnAngleselection; cases 1 to 8 read
    ''' LDCOUNCOMPMST and case 9 reads GEOMAST. Cases 1, 2 and 9 return a name and an initials
    ''' column, cases 4 and 5 return the name with CNTRYCODE, and cases 3, 6, 7 and 8 return every
    ''' column. A selector outside 1 to 9 matches no case, so lcsql stays String.Empty and the
    ''' caller gets an empty string, or, with the flag set, the encryption of nothing but the random
    ''' comment.
    ''' </summary>
    Public Function getCountryLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            ' The log line records the method name and the raw selector before any case is chosen,
            ' so a selector that matches no case still shows up in the log.
            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCountryLookup: T-side RG24: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' The query is built from fragments that each begin with a space, which keeps
                    ' the keywords apart when joined, e.g. "...LDCOMPMASTERINITIALS FROM
                    ' {0}LDCOUNCOMPMST". Case 1 has no ORDER BY, so the row order is whatever the
                    ' database returns.
                    lcsql = ""
                    lcsql = lcsql & " SELECT LDCOMPMASTERNAME, LDCOMPMASTERINITIALS"
                    lcsql = lcsql & " FROM {0}LDCOUNCOMPMST"

                Case 2
                    lcsql = lcsql & " SELECT LDCOMPMASTERNAME, LDCOMPMASTERINITIALS"
                    lcsql = lcsql & " FROM {0}LDCOUNCOMPMST"
                    ' Case 2 drops the row whose initials are IND and the row named INDIA, keeps
                    ' only rows with ACTIVE=1, and sorts by name. It appends to lcsql without
                    ' first setting it to "", which gives the same text because lcsql is
                    ' String.Empty when the Select Case starts.
                    lcsql = lcsql & " WHERE LDCOMPMASTERINITIALS<>'IND'" 'NSDL code
                    lcsql = lcsql & " AND LDCOMPMASTERNAME<>'INDIA'"
                    lcsql = lcsql & " AND ACTIVE=1"
                    lcsql = lcsql & " ORDER BY LDCOMPMASTERNAME"

                Case 3
                    lcsql = "Select *  from {0}LDCOUNCOMPMST Order by LDCOMPMASTERNAME"

                Case 4
                    lcsql = "Select LDCOMPMASTERNAME,CNTRYCODE From {0}LDCOUNCOMPMST Order by LDCOMPMASTERNAME"

                Case 5
                    ' LIKE '%' is true for every non-null name, so the OR of the three tests keeps
                    ' every row whose name is not null. The 'ZZZ' test cannot add a row the first
                    ' test has not already kept. The + between string literals joins them exactly
                    ' as & would.
                    lcsql = "Select LDCOMPMASTERNAME,CNTRYCODE From {0}LDCOUNCOMPMST " +
                      "Where ( (UPPER(LDCOMPMASTERNAME) Like '%') Or (LDCOMPMASTERNAME Like '%' ) Or " +
                      "(Upper(LDCOMPMASTERNAME) Like 'ZZZ') ) " +
                      "Order by LDCOMPMASTERNAME"

                Case 6
                    ' Case 6 uses the same always-true name tests as case 5 without the 'ZZZ'
                    ' branch, but returns all columns instead of name and CNTRYCODE.
                    lcsql = "Select * From {0}LDCOUNCOMPMST Where ( (UPPER(LDCOMPMASTERNAME) Like '%') Or (LDCOMPMASTERNAME Like '%')) Order by LDCOMPMASTERNAME "

                Case 7
                    ' The leading blanks and the split concatenation do not change the statement;
                    ' case 7 is a plain SELECT * ordered by name, like case 3.
                    lcsql = " " +
                   " Select * From " & "{0}LDCOUNCOMPMST" & "  Order by LDCOMPMASTERNAME "

                Case 8
                    ' Case 8 repeats the filter of case 5 but selects every column; only rows with
                    ' a null LDCOMPMASTERNAME are left out.
                    lcsql = "Select * From {0}LDCOUNCOMPMST " +
                            " Where ( (UPPER(LDCOMPMASTERNAME) Like '%') Or (LDCOMPMASTERNAME Like '%') Or " +
                            "(Upper(LDCOMPMASTERNAME) Like 'ZZZ') ) " +
                            " Order by LDCOMPMASTERNAME "

                Case 9
                    ' Both output columns are aliases of GEOCOUNTRYNAME, so a caller that reads
                    ' LDCOMPMASTERNAME and LDCOMPMASTERINITIALS gets the same column names as case
                    ' 1, with the country name in both. The WHERE clause keeps only the 'UNITED
                    ' STATES' rows.
                    lcsql = lcsql & " Select GEOCOUNTRYNAME as LDCOMPMASTERNAME,GEOCOUNTRYNAME as LDCOMPMASTERINITIALS From {0}GEOMAST"
                    lcsql = lcsql & " Where GEOCOUNTRYNAME = 'UNITED STATES' Order by GEOCOUNTRYNAME"

            End Select

            ' Only a flag equal to "Yes" enters this block; Nothing, the default, returns the
            ' plain text. The order matters: the number is appended first, the plaintext is
            ' logged, then the text is encrypted and the ciphertext is logged as well, both under
            ' LogCategory.Notification.
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                ' " -- " starts an SQL line comment, and this text contains no line breaks, so
                ' everything after it, here only the number, is ignored by the database. The
                ' query's result is unchanged while the text differs from call to call, for
                ' example "... ORDER BY LDCOMPMASTERNAME -- 0.25". Anything appended after this
                ' point would also be treated as comment.
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                ' Encryption is the final step, so the {0} token and the random comment both end
                ' up inside the returned ciphertext rather than in visible text.
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            ' Returns the plain query when the flag was not "Yes", or the encrypted text when it
            ' was; this class never runs the query.
            Return lcsql

        Catch ex As Exception
            ' Every exception raised in the Try, including one from a helper, is handed to
            ' catchoperation on the connection object. The Finally block is empty. If
            ' catchoperation returns normally, execution leaves the function without a Return
            ' statement, so the caller receives Nothing rather than an empty string.
            loclsconnect.catchoperation(ex)
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Builds a status list that joins one fixed row to the rows of LDCOMPREMSUPPORTENTITYMST. Only
    ''' selector 1 produces SQL; any other selector leaves lcsql empty, so the returned string is
    ''' empty or, with the flag set, the encrypted random comment alone.
    ''' </summary>
    Public Function getoptupi(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getoptupi: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' The outer SELECT reads from a derived table containing both UNION branches,
                    ' so the ORDER BY on AppCode sorts the combined rows rather than a single
                    ' branch.
                    lcsql = lcsql & " select StatusDesc, StatusCode, AppCode  From ( "
                    ' DUAL is the one-row table used to select constants, so this branch adds
                    ' exactly one row: 'NOT PROCEED' with StatusCode '-4' and AppCode '-5'. Both
                    ' branches list StatusDesc, StatusCode and AppCode in the same order, which
                    ' UNION needs to line the columns up.
                    lcsql = lcsql & " select 'NOT PROCEED' StatusDesc, '-4' StatusCode, '-5' AppCode  From DUAL "
                    lcsql = lcsql & " UNION "
                    ' The table rows use UPSER_CODE for both StatusCode and AppCode, so the two
                    ' columns hold equal values in every row except the fixed one. UNION, unlike
                    ' UNION ALL, also removes any duplicate rows across the two branches.
                    lcsql = lcsql & " SELECT UPSER_DESC StatusDesc, UPSER_CODE StatusCode, UPSER_CODE AppCode  FROM {0}LDCOMPREMSUPPORTENTITYMST  ) "
                    lcsql = lcsql & " Order by AppCode Desc  "


            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns a fixed name and code query over NSDLPREFERENCEMAST. There is no Select Case, so the
    ''' selector is only written to the log and every selector value yields the same text.
    ''' </summary>
    Public Function getnsdlforeignpreference(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getnsdlforeignpreference: " & tnAngleselection)

            lcsql = ""
            ' The double space before {0} is harmless; the statement has no WHERE or ORDER BY, so
            ' all preference rows come back in database order.
            lcsql = lcsql & " Select LDPREFERENCENAME,NSDLPREFERENCECODE from  {0}NSDLPREFERENCEMAST"

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns the description and priority columns of EMAILMOBILEFAMILY. As in
    ''' getnsdlforeignpreference, no Select Case exists, so the selector only appears in the log
    ''' line.
    ''' </summary>
    Public Function getEmailMobileFamily(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getEmailMobileFamily: " & tnAngleselection)
            lcsql = ""
            lcsql = lcsql & " Select LDEM_PRIORITY_DESC,LDEM_PRIORITY From  {0}EMAILMOBILEFAMILY"

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Returns the annual-income description and code columns of LDCOMPANNUALINCOME sorted by code,
    ''' for selector 1 only. Any other selector leaves lcsql empty.
    ''' </summary>
    Public Function getAnnualincome(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAnnualincome: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' Sorting by ANNUAL_INCOME_CODE rather than by description keeps the list in
                    ' code order.
                    lcsql = lcsql & " Select ANNUAL_INCOME_DESC,ANNUAL_INCOME_CODE from  {0}LDCOMPANNUALINCOME Order by ANNUAL_INCOME_CODE"

            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns the category name and ID columns of LDCOMPSERVICECATEGORYMST. No Select Case exists,
    ''' so the selector only reaches the log line.
    ''' </summary>
    Public Function getServicebranch(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getServicebranch: " & tnAngleselection)
            lcsql = ""
            lcsql = lcsql & " select LDSERVICECATEGORY,LDSERVICECATEGORYID from {0}LDCOMPSERVICECATEGORYMST"

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns one of nine state-list queries. Cases 1, 2, 4, 5 and 9 read the state name and
    ''' initials columns of LDCOUNCOMPMST; cases 3, 6, 7 and 8 read every column of
    ''' LDCOMPSTATEMASTER sorted by STSTATENAME. Only cases 3 and 8 place tcCountry in the text.
    ''' Cases 1 and 2 produce identical SQL, and a selector outside 1 to 9 returns an empty string
    ''' or its encrypted comment.
    ''' </summary>
    Public Function getStateLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCountry As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getStateLookup: " & tnAngleselection)

            Select Case tnAngleselection

                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select LDSTATEMASTERNAME,LDSTATEMASTERINITIALS  From {0}LDCOUNCOMPMST"

                Case 2
                    lcsql = ""
                    lcsql = lcsql & " Select LDSTATEMASTERNAME,LDSTATEMASTERINITIALS  From {0}LDCOUNCOMPMST"

                Case 3
                    ' Case 3 appends to the empty lcsql; the WHERE clause is added only when a
                    ' country is given, and the ORDER BY always follows it.
                    lcsql = lcsql & " Select * From {0}LDCOMPSTATEMASTER "

                    ' tcCountry.ToString needs a non-Nothing value, so Nothing raises an exception
                    ' that the Catch hands to catchoperation. A blank or all-space country skips
                    ' the WHERE and lists every state. Otherwise the untrimmed value becomes a
                    ' prefix match against the upper-cased column: "UNI" gives Like 'UNI%', while
                    ' lower-case letters such as "uni" can never match because UPPER leaves no
                    ' lower-case letters on the column side.
                    If tcCountry.ToString.Trim <> "" Then
                        lcsql = lcsql & " Where UPPER(STCOUNTRYNAME) Like '" & SqlText(tcCountry) & "%'"
                    End If
                    lcsql = lcsql & " Order by STSTATENAME"

                Case 4
                    lcsql = ""
                    lcsql = lcsql & " Select LDSTATEMASTERNAME,LDSTATEMASTERINITIALS From {0}LDCOUNCOMPMST"
                    ' Case 4 is case 1 with an ORDER BY on the state name added.
                    lcsql = lcsql & " Order by LDSTATEMASTERNAME"

                Case 5
                    ' LIKE '%' on either form of the name keeps every row whose state name is not
                    ' null, so case 5 returns the same rows as case 4 apart from null names.
                    lcsql = lcsql & "Select LDSTATEMASTERNAME,LDSTATEMASTERINITIALS from  {0}LDCOUNCOMPMST " _
                    + "Where ( (UPPER(LDSTATEMASTERNAME) Like '%') Or (LDSTATEMASTERNAME Like '%')) " _
                    + "Order by LDSTATEMASTERNAME"

                Case 6
                    ' Case 6 applies the same always-true name tests to STSTATENAME and returns
                    ' every column of LDCOMPSTATEMASTER.
                    lcsql = lcsql & "Select * From {0}LDCOMPSTATEMASTER Where ( (UPPER(STSTATENAME) Like '%') Or (STSTATENAME Like '%')) Order by STSTATENAME"


                Case 7
                    ' Case 7 returns all rows of LDCOMPSTATEMASTER unfiltered; the leading blanks
                    ' do not affect the statement.
                    lcsql = " " +
                            " Select * From " & "{0}LDCOMPSTATEMASTER" & "   Order by STSTATENAME"

                Case 8
                    lcsql = lcsql & " Select * From {0}LDCOMPSTATEMASTER" _
                    + " Where ( (UPPER(STSTATENAME) Like '%') Or (STSTATENAME Like '%')) "
                    ' Case 8 adds the country condition in every case, with exact equality rather
                    ' than the prefix match of case 3, and without trimming. A Nothing country
                    ' joins as empty text, giving STCOUNTRYNAME = ''.
                    lcsql = lcsql & " AND STCOUNTRYNAME = '" & SqlText(tcCountry) & "'"

                    lcsql = lcsql + " Order by STSTATENAME"

                Case 9
                    lcsql = ""
                    ' Case 9 asks only for a state named 'ZZZ', so it returns just the rows stored
                    ' under that name and otherwise an empty result with the name and initials
                    ' columns.
                    lcsql = lcsql & " Select LDSTATEMASTERNAME,LDSTATEMASTERINITIALS From {0}LDCOUNCOMPMST Where LDSTATEMASTERNAME='ZZZ'"
            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Finds the state name and initials in LDCOUNCOMPMST that belong to a pin code by linking
    ''' three tables: LDCOUNCOMPMST to LDCOMPSTATEMASTER by upper-cased state name, and
    ''' LDCOMPSTATEMASTER to LDCOMPSTCITYMASTER by state code. Case 1 joins all three and adds the
    ''' pin only when one is given; case 2 resolves the pin through nested subqueries. Both skip
    ''' rows whose initials are 'NIL', and any other selector returns an empty string.
    ''' </summary>
    Public Function getCDSLStatepin(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcPincode As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLStatepin: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " SELECT a.LDSTATEMASTERNAME,a.LDSTATEMASTERINITIALS "
                    ' The comma-separated FROM with its conditions in WHERE works as an inner
                    ' join, so a row appears only when a state-master row matches by name and a
                    ' city row shares its state code.
                    lcsql = lcsql & " From {0}LDCOUNCOMPMST a,{0}LDCOMPSTATEMASTER b,{0}LDCOMPSTCITYMASTER c "
                    lcsql = lcsql & " Where a.LDSTATEMASTERINITIALS <> 'NIL' "
                    lcsql = lcsql & " and b.STSTATECODE = c.STSTATECODE "
                    lcsql = lcsql & " and upper(a.LDSTATEMASTERNAME) = upper(b.STSTATENAME) "
                    ' tcPincode.Trim throws on Nothing, and the Catch then handles it. With a
                    ' blank pin, no pin condition is added, and because the city table is still
                    ' joined, a state appears once for every city row under its state code. With a
                    ' pin given, only city rows carrying that pin contribute.
                    If tcPincode.Trim <> String.Empty Then lcsql = lcsql & " and c.STPINCODE = '" & SqlText(tcPincode) & "'"

                Case 2

                    lcsql = ""
                    lcsql = lcsql & " SELECT a.LDSTATEMASTERNAME,a.LDSTATEMASTERINITIALS "
                    lcsql = lcsql & " From {0}LDCOUNCOMPMST a,{0}LDCOMPSTATEMASTER b "
                    lcsql = lcsql & " Where a.LDSTATEMASTERINITIALS <> 'NIL' "
                    lcsql = lcsql & " and upper(a.LDSTATEMASTERNAME) = upper(b.STSTATENAME) "
                    ' Case 2 compares the state name with a scalar subquery, which turns the pin
                    ' into a state code and that code into a state name; the pin condition is
                    ' always present here, so a Nothing pin becomes ''.
                    lcsql = lcsql & " and b.STSTATENAME =   "
                    lcsql = lcsql & " (Select STSTATENAME "
                    lcsql = lcsql & " from {0}LDCOMPSTATEMASTER "
                    lcsql = lcsql & " where STSTATECODE = (Select STSTATECODE "
                    lcsql = lcsql & " from {0}LDCOMPSTCITYMASTER "
                    lcsql = lcsql & " Where STPINCODE = '" & SqlText(tcPincode) & "' "
                    ' rownum = 1 keeps only the first city row that has the pin, so a pin shared
                    ' by several city rows still gives a single STSTATECODE for the '='
                    ' comparison. The two closing parentheses end both nested subqueries.
                    lcsql = lcsql & " and rownum = 1))"

            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Returns the ID and description columns of LDCOMPCASCODEMODE, with the ID first. There is no
    ''' Select Case, so every selector yields the same query.
    ''' </summary>
    Public Function getcdslcasmode(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getcdslcasmode: " & tnAngleselection)

            lcsql = ""
            lcsql = lcsql & " select LDCASMODE_ID, LDCASMODE_DESC  from {0}LDCOMPCASCODEMODE"

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDCOMPANNUALREPRT for selector 1; other selectors leave lcsql empty.
    ''' </summary>
    Public Function getAnnualreportLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAnnualreportLookup: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " SELECT * from {0}LDCOMPANNUALREPRT"
            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns all annual-income rows except the one with code '02', sorted by code, for selector 1
    ''' only.
    ''' </summary>
    Public Function getAnnualIncomeCDSLLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAnnualIncomeCDSLLookup: " & tnAngleselection)
            Select Case tnAngleselection

                Case 1
                    lcsql = ""
                    ' The code is compared as the quoted text '02', so the leading zero is part of
                    ' the value being excluded.
                    lcsql = lcsql & " Select * from {0}LDCOMPANNUALINCOME where ANNUAL_INCOME_CODE <> '02'"
                    lcsql = lcsql & " Order By ANNUAL_INCOME_CODE"
            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns annual-income rows with a different exclusion list depending on gcEntityCode; only
    ''' selector 1 produces SQL.
    ''' </summary>
    Public Function getAnnualIncomeNSDLLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal gcEntityCode As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAnnualIncomeNSDLLookup: " & tnAngleselection)
            Select Case tnAngleselection

                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select *  from {0}LDCOMPANNUALINCOME "
                    ' gcEntityCode is compared with "Yes" and never placed in the SQL. "Yes"
                    ' excludes only code '01', so '00' and '02' stay in the list; any other value,
                    ' including Nothing, also excludes '00' and '02'.
                    If gcEntityCode = "Yes" Then
                        lcsql = lcsql & " Where ANNUAL_INCOME_CODE NOT IN ('01') "
                    Else
                        lcsql = lcsql & " Where ANNUAL_INCOME_CODE NOT IN ('00', '01','02') "
                    End If
                    ' Both branches end with the same ascending sort on the code.
                    lcsql = lcsql & " Order by Annual_income_code Asc"

            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns bank queries chosen by the selector. Cases 1 and 3 read LDBANKMASTER with an
    ''' optional firm filter, case 2 reads the detail table under the LDC schema, cases 4 and 5
    ''' count tables to test whether LDCOMPBANKDTL exists, and case 6 yields an empty string.
    ''' </summary>
    Public Function getLDbanklookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFirmcode As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getLDbanklookup: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select BankName, Bankcode From {0}LDBANKMASTER"
                    ' Case 1 tests for Nothing before calling Trim, so a missing or blank firm
                    ' code lists every bank instead of throwing. Case 3 makes the same two tests
                    ' in one If joined by AndAlso, which stops before Trim when the value is
                    ' Nothing.
                    If Not tcFirmcode Is Nothing Then
                        If tcFirmcode.Trim <> String.Empty Then
                            ' An asterisk acts as a wildcard. Apostrophes are doubled first, then
                            ' every * becomes %, so "AB*" yields FIRMCODE Like 'AB%' and "*" alone
                            ' matches every non-null code. Without *, the match is exact. The
                            ' value is not trimmed, so trailing spaces stay inside the literal.
                            If tcFirmcode.IndexOf("*") >= 0 Then
                                lcsql = lcsql & " Where FIRMCODE  Like '" & SqlText(tcFirmcode).Replace("*", "%") & "'"
                            Else
                                lcsql = lcsql & " Where FIRMCODE  = '" & SqlText(tcFirmcode) & "'"
                            End If
                        End If
                    End If
                    lcsql = lcsql & " Order by BankName"

                Case 2

                    lcsql = ""
                    lcsql = lcsql & " SELECT BANK_ID,BANK_ACNUM,BANK_CODE,BANK_NAME,"
                    lcsql = lcsql & " BANK_MICR,BANK_CURRENCY,BANK_BRNCH,"
                    lcsql = lcsql & " BANKDESC,FIRMCODE,BANK_IFSC"
                    ' Case 2 puts the fixed schema prefix LDC. in front of the {0} token, so
                    ' whatever replaces {0} lands between the schema name and the table's base
                    ' name.
                    lcsql = lcsql & " FROM LDC.{0}LDCOMPBANKDTL"

                Case 3

                    lcsql = ""
                    lcsql = lcsql & " SELECT *"
                    lcsql = lcsql & " FROM {0}LDBANKMASTER"
                    If Not tcFirmcode Is Nothing AndAlso tcFirmcode.Trim <> String.Empty Then
                        If tcFirmcode.IndexOf("*") >= 0 Then
                            ' Case 3 applies the same firm rule as case 1 but returns every column
                            ' of LDBANKMASTER instead of only name and code.
                            lcsql = lcsql & " Where FIRMCODE  Like '" & SqlText(tcFirmcode).Replace("*", "%") & "'"
                        Else
                            lcsql = lcsql & " Where FIRMCODE  = '" & SqlText(tcFirmcode) & "'"
                        End If
                    End If
                    lcsql = lcsql & " Order by BankName"

                Case 4
                    lcsql = ""
                    ' Cases 4 and 5 count tables whose name equals '{0}LDCOMPBANKDTL'. Because the
                    ' token sits inside the quoted literal, the caller's replacement becomes part
                    ' of the compared name, and a count of zero means no table has that name. Case
                    ' 4 searches information_schema.tables in schema 'ldc'.
                    lcsql = lcsql & " select count(*) from information_schema.tables"
                    lcsql = lcsql & " Where table_name = '{0}LDCOMPBANKDTL'"
                    lcsql = lcsql & " and table_Schema = 'ldc'"

                Case 5

                    lcsql = ""
                    ' Case 5 asks the user_tables dictionary view, which lists only tables of the
                    ' current schema, and has no schema condition.
                    lcsql = lcsql & " select count(*) from user_tables"
                    lcsql = lcsql & " Where table_name = '{0}LDCOMPBANKDTL'"

                Case 6

                    ' Case 6 leaves lcsql empty, so it returns the same result as a selector that
                    ' matches no case.
                    lcsql = ""
                    lcsql = lcsql & ""

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Returns one of five bank-by-MICR queries. Cases 1 to 3 list tables without a filter, and
    ''' cases 2 and 3 read the same table, with case 2 sorted by bank name. Cases 4 and 5 look up a
    ''' single MICR in two different tables.
    ''' </summary>
    Public Function getCDSLbanklookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBankmicr As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLbanklookup: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select * From {0}LDBANKMASTERCDSL"

                Case 2
                    lcsql = ""
                    lcsql = lcsql & " SELECT * FROM {0}LDCOMPCDSLBANKMICR  Order by BANKNAME"

                Case 3
                    lcsql = "Select * from {0}LDCOMPCDSLBANKMICR"

                Case 4
                    lcsql = ""
                    lcsql = lcsql & " select *"
                    lcsql = lcsql & " From {0}LDCOMP_BACKDT_BANK_MICR"

                    ' Trim here is the Visual Basic Strings function, which returns an empty
                    ' string for Nothing, so a missing MICR gives bank_micr = '' rather than an
                    ' exception. Spaces are trimmed before apostrophes are doubled.
                    lcsql = lcsql & " Where bank_micr = '" & SqlText(Trim(tcBankmicr)) & "'"


                Case 5
                    lcsql = ""
                    lcsql = lcsql & " Select *"
                    lcsql = lcsql & " From {0}BANKMASTER"

                    ' Case 5 uses the same trimmed, escaped MICR against BANKMASTER instead of the
                    ' back-dated MICR table of case 4.
                    lcsql = lcsql & " Where bank_micr = '" & SqlText(Trim(tcBankmicr)) & "'"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the NSDL bank rows of LDCOMP_NSDL_BANK_DTL that are not marked inactive, for
    ''' selector 1 only.
    ''' </summary>
    Public Function getNSDLbanklookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getNSDLbanklookup: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & "  Select * From {0}LDCOMP_NSDL_BANK_DTL"
                    ' nvl replaces a null NDB_INACTIVE with 'N', so rows with no flag at all count
                    ' as active and are kept; only rows holding some other value are left out.
                    lcsql = lcsql & " WHERE nvl(NDB_INACTIVE, 'N') = 'N'"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Builds a two-column yes/no list from a caller-named column of LDCOMPYESNO, for selector 1
    ''' only.
    ''' </summary>
    Public Function getComboYesNo(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal lcfieldname As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getComboYesNo: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    ' The same column is returned as both LOOKVALUE and LOOKID, so the stored
                    ' value and the shown text are equal. For "ACTIVE_YN" the text is " Select
                    ' ACTIVE_YN as LOOKVALUE, ACTIVE_YN as LOOKID From {0}LDCOMPYESNO ". A name
                    ' that fails SqlFieldName throws before anything is appended, and the Catch
                    ' then takes over.
                    lcsql = lcsql & " Select " & SqlFieldName(lcfieldname) & " as LOOKVALUE, " & SqlFieldName(lcfieldname) & " as LOOKID From {0}LDCOMPYESNO "
            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns account-type queries: case 1 from LDCOMPMISACC, cases 2 to 4 from LDCOMPACCTYPMST
    ''' with different filters and column aliases, and case 5 from ACCOUNTS.
    ''' </summary>
    Public Function getAccounttype(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAccounttype: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select LDAccounttype,LDAccounttypedesc From {0}LDCOMPMISACC"

                Case 2
                    lcsql = ""
                    ' Case 2 keeps only rows with INDDD_CODE 'B', includes the ACTIVE column
                    ' unfiltered, and sorts by description. The preceding lcsql = "" is
                    ' overwritten at once.
                    lcsql = "Select ACTYPE_ID,ACCTYPCODE1,ACCOUNTDESCRIPTION,INDDD_CODE,ACTIVE From {0}LDCOMPACCTYPMST Where INDDD_CODE = 'B' Order by ACCOUNTDESCRIPTION "

                Case 3
                    ' Case 3 widens the filter to codes 'B' and 'C' and renames the columns to id
                    ' and lookvalue, which is the pair of names case 4 also returns.
                    lcsql = " Select ACCTYPCODE1 id,ACCOUNTDESCRIPTION lookvalue From {0}LDCOMPACCTYPMST"
                    lcsql = lcsql & " where INDDD_CODE = 'B'  or INDDD_CODE = 'C' Order by ACCOUNTDESCRIPTION "

                Case 4
                    ' Case 4 returns the same id and lookvalue pair for every row with no filter
                    ' and no ORDER BY.
                    lcsql = lcsql & " Select ACCTYPCODE1 id,ACCOUNTDESCRIPTION lookvalue From {0}LDCOMPACCTYPMST"

                Case 5
                    ' Case 5 concatenates into "(Upper(AccountDescription) Like '%') Or
                    ' (AccountDescription Like '%')", which is true for every non-null
                    ' description, so only null descriptions drop out; rows are sorted by
                    ' description.
                    lcsql = "Select  accdesc,AccountDescription FROM {0}ACCOUNTS "
                    lcsql = lcsql & "Where (Upper(AccountDescription) Like '%')"
                    lcsql = lcsql & " Or "
                    lcsql = lcsql & "(AccountDescription Like '%')"
                    lcsql = lcsql & " Order by AccountDescription"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns depository-master queries from LDDPMASTER. Case 1 matches on depository code, CDSL
    ''' DP ID and firm; case 2 on DP ID with an optional firm; case 3 finds the firm code for a
    ''' client under a depository code and DP ID.
    ''' </summary>
    Public Function getLDDPmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcDPcode As String, ByVal tcFirmcode As String, Optional ByVal gcksinsql As String = Nothing, Optional ByVal lcclientcode As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getLDDPmaster: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " SELECT BANKDESC,DPNAME,PATHID,DEPOSITORYNAME,"
                    lcsql = lcsql & "CLIENTCODE,BANKCD,CDSL_DPID,"
                    lcsql = lcsql & "DEPOSITORY_CODE,NSDL_DPID "
                    lcsql = lcsql & " FROM {0}LDDPMASTER"
                    ' Case 1 always applies all three conditions, even when an argument is empty;
                    ' a Nothing argument joins as empty text and becomes '' in the condition.
                    lcsql = lcsql & " WHERE DEPOSITORY_CODE = '" & SqlText(tcDPcode) & "'"
                    lcsql = lcsql & " AND CDSL_DPID = '" & SqlText(tcDPID) & "'"
                    lcsql = lcsql & " AND FIRMCODE  = '" & SqlText(tcFirmcode) & "'"

                Case 2
                    lcsql = ""
                    lcsql = lcsql & " SELECT *"
                    lcsql = lcsql & " FROM {0}LDDPMASTER"
                    lcsql = lcsql & " WHERE CDSL_DPID = '" & SqlText(tcDPID) & "'"
                    ' In Visual Basic a Nothing string compares equal to String.Empty, so both
                    ' Nothing and "" skip the firm filter, while a string of spaces does not and
                    ' is compared as it stands.
                    If tcFirmcode <> String.Empty Then
                        lcsql = lcsql & " AND FIRMCODE  = '" & SqlText(tcFirmcode) & "'"
                    End If

                Case 3
                    lcsql = ""
                    lcsql = lcsql & " SELECT FIRMCODE FROM {0}LDDPMASTER"
                    ' lcclientcode is the last optional parameter, so a caller must pass it by
                    ' name or supply gcksinsql before it. When it is left out it is Nothing, and
                    ' the condition becomes CLIENTCODE = ''.
                    lcsql = lcsql & " WHERE CLIENTCODE = '" & SqlText(lcclientcode) & "'"
                    lcsql = lcsql & " AND DEPOSITORY_CODE = '" & SqlText(tcDPcode) & "'"
                    lcsql = lcsql & " AND CDSL_DPID = '" & SqlText(tcDPID) & "'"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns products of LDPRODUCTMAST for a firm, optionally narrowed by a product-code prefix;
    ''' only selector 1 produces SQL.
    ''' </summary>
    Public Function getLDProductmast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFirmcode As String, ByVal tcProductcode As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getLDProductmast: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " SELECT PRODUCTCODE,FIRMCODE,PRODUCTNAME,INITIALS,"
                    lcsql = lcsql & " CATEGORY  FROM {0}LDPRODUCTMAST"
                    ' The firm condition is added in every case; an empty firm code gives FIRMCODE
                    ' = ''.
                    lcsql = lcsql & " WHERE FIRMCODE = '" & SqlText(tcFirmcode) & "'"
                    ' Trim is used only for the emptiness test and throws on Nothing. The
                    ' untrimmed code goes into the LIKE, so "AB" gives PRODUCTCODE LIKE 'AB%',
                    ' while "AB " searches for codes that begin with AB followed by a space.
                    If tcProductcode.Trim <> String.Empty Then
                        lcsql = lcsql & " AND PRODUCTCODE LIKE '" & SqlText(tcProductcode) & "%'"
                    End If


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDEXCHMASTER, limited to one firm when a firm code is given, for
    ''' selector 1 only.
    ''' </summary>
    Public Function getLDExchmast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFirmcode As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try

            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getLDExchmast: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1

                    lcsql = lcsql & " SELECT * from {0}LDEXCHMASTER"
                    ' As in getLDDPmaster case 2, the <> test treats Nothing like "", so either
                    ' value lists exchanges for all firms.
                    If tcFirmcode <> String.Empty Then
                        lcsql = lcsql & " WHERE FIRMCODE  = '" & SqlText(tcFirmcode) & "'"
                    End If

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns LDDLSUBSTATUS rows, all of them or those of one status code, for selector 1 only.
    ''' </summary>
    Public Function getCDSLSubstatus(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcStatus As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLSubstatus: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = ""
                    lcsql = lcsql & " Select *"
                    lcsql = lcsql & " From {0}LDDLSUBSTATUS"

                    ' Trim throws on Nothing. A blank status returns every sub-status, and
                    ' otherwise the untrimmed status is compared exactly, so " A" does not match
                    ' "A".
                    If tcStatus.Trim <> String.Empty Then

                        lcsql = lcsql & " Where STATUSCODE = '" & SqlText(tcStatus) & "'"
                    End If
            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns either nominee relations from LDCOMPNOMINEERELATION (case 1) or nominee master rows
    ''' from LDCOMPNOMINEEMST (case 2), each with fixed column lists.
    ''' </summary>
    Public Function getCDSLNomineerelation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLNomineerelation: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = ""
                    lcsql = lcsql & " SELECT NOMINEEREL_ID, NOMINEEREL_DESC, NOMINEEREL_INTERNALSTRING  From {0}LDCOMPNOMINEERELATION "


                Case 2

                    lcsql = ""
                    ' Case 2 also returns FORMSTATUS and DL_YN unfiltered; filtering on them is
                    ' left to the code that receives the rows.
                    lcsql = lcsql & " SELECT NOMINEEMAS_ID, NOMINEEMAS_DESC, NOMINEEMAS_CODE,FORMSTATUS,DL_YN  FROM {0}LDCOMPNOMINEEMST"


            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If


            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDCOMPRESIDENCETAXMST for selector 1; other selectors give an empty
    ''' string.
    ''' </summary>
    Public Function getCDSLResiduallookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLResiduallookup: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select * from {0}LDCOMPRESIDENCETAXMST"


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns reason codes from LDCOMPREASONCDSL, all of them or one code, for selector 1 only.
    ''' </summary>
    Public Function getCDSLReasonlookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcReasoncode As String, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLReasonlookup: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = ""
                    lcsql = lcsql & " SELECT REASON_CODE,REASON_DESC,DEFAULT_YN"
                    lcsql = lcsql & " FROM {0}LDCOMPREASONCDSL"

                    ' Trim on the object throws when the code is Nothing. Unlike getCDSLSubstatus,
                    ' the value is also trimmed before going into the literal, so " X1 " gives
                    ' REASON_CODE = 'X1'.
                    If tcReasoncode.Trim <> String.Empty Then

                        lcsql = lcsql & " WHERE REASON_CODE = '" & SqlText(Trim(tcReasoncode)) & "'"
                    End If

            End Select

            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every row and column of LDCUSTOMMASTER for selector 1.
    ''' </summary>
    Public Function getCDSLCustomerStatus(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcProductcode As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLCustomerStatus: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select *"
                    lcsql = lcsql & " From {0}LDCUSTOMMASTER"

            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns six fixed columns of LDCUSSUBMASTER for selector 1, appending to the initially empty
    ''' lcsql.
    ''' </summary>
    Public Function getCDSLCustomerSubstatus(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcProductcode As String, ByVal tcCustomerstatus As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCDSLCustomerSubstatus: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & " SELECT CLSUBSTATCODE,"
                    lcsql = lcsql & "SLSUB_STAT,STATUSCODE,"
                    lcsql = lcsql & " STATDESC,CSTATUS,"
                    lcsql = lcsql & "PRODUCTCODE "
                    lcsql = lcsql & " FROM {0}LDCUSSUBMASTER"

            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Returns the ID, code, description, INACTIVE and four more columns of LDDESIG for selector 1;
    ''' the first fragment assigns rather than appends, so any earlier content would be replaced.
    ''' </summary>
    Public Function getLDDesignation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDesignation As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getLDDesignation: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "SELECT DESIG_ID,"
                    lcsql = lcsql & " DESIG_CODE,"
                    lcsql = lcsql & " DESIG_DESC,"
                    lcsql = lcsql & "INACTIVE,CR_BY,CR_DT,"
                    lcsql = lcsql & "MD_BY,MD_DT"
                    lcsql = lcsql & " FROM {0}LDDESIG"


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns gender codes as LOOKVALUE and descriptions as LOOKID, sorted by the first selected
    ''' column (the code).
    ''' </summary>
    Public Function getGender(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getGender: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = "SELECT GENDER_CODE AS LOOKVALUE,GENDER_DESC AS LOOKID FROM {0}LDCOMPGENDER"
                    ' Case 1 lists '0' and an empty literal in its NOT IN; case 2 lists the empty
                    ' literal with 'Z' and 'z', so the two cases differ in which codes they leave
                    ' out.
                    lcsql = lcsql & " WHERE GENDER_CODE NOT IN ('0','') ORDER BY 1"

                Case 2
                    lcsql = lcsql & "SELECT GENDER_CODE AS LOOKVALUE,GENDER_DESC AS LOOKID FROM {0}LDCOMPGENDER"
                    lcsql = lcsql & " WHERE GENDER_CODE NOT IN ('','Z','z') ORDER BY 1"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns marital statuses from LDCOMPMARITALSTATUS; case 2 leaves out code '0'. ORDER BY 1
    ''' sorts by whichever column comes first in the table, since SELECT * fixes the column order.
    ''' </summary>
    Public Function getMaritalstatus(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getMaritalstatus: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "SELECT * FROM {0}LDCOMPMARITALSTATUS "
                    lcsql = lcsql & "ORDER BY 1"

                Case 2
                    lcsql = "SELECT * FROM {0}LDCOMPMARITALSTATUS WHERE MARITAL_CODE<>'0' ORDER BY 1"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns nationality rows. Cases 1 and 2 build the same query over LDCOMPNATIONALITY sorted
    ''' by LOOKVALUE, differing only in spacing and letter case; case 3 reads NATIONALITY without a
    ''' sort.
    ''' </summary>
    Public Function getNationality(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcNationality As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getNationality: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = lcsql & " SELECT * FROM {0}LDCOMPNATIONALITY"
                    lcsql = lcsql & " ORDER BY LOOKVALUE"

                Case 2

                    lcsql = "SELECT * FROM {0}LDCOMPNATIONALITY"
                    lcsql = lcsql & " order by LOOKVALUE"

                Case 3

                    lcsql = "SELECT * FROM {0}NATIONALITY"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns residential-status rows: case 1 from RESIDENTIALSTATUS without the 'NR' value,
    ''' sorted by LOOKVALUE, and case 2 every row of LDCOMPCDSLRESIDENT.
    ''' </summary>
    Public Function getResidentialstatus(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getNationality: " & tnAngleselection)
            Select Case tnAngleselection

                Case 1

                    lcsql = lcsql & " SELECT *   from {0}RESIDENTIALSTATUS"
                    lcsql = lcsql & " WHERE LOOKVALUE NOT IN ('NR')"
                    lcsql = lcsql & " Order by LOOKVALUE"

                Case 2

                    lcsql = "SELECT * FROM {0}LDCOMPCDSLRESIDENT "


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns address-proof rows from LDCOMPADDRPROOF (case 1) or LDADDRESSPROOF (case 2).
    ''' </summary>
    Public Function getAddressproof(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcAddressProofcode As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAddressproof: " & tnAngleselection)


            Select Case tnAngleselection
                Case 1

                    lcsql = lcsql & "SELECT * from {0}LDCOMPADDRPROOF"


                Case 2

                    lcsql = lcsql & " SELECT *   from {0}LDADDRESSPROOF"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns four occupation columns of LDCOMPOCCUPATION, including OCCSEGMENT, for selector 1.
    ''' </summary>
    Public Function getOccupation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcOccupationcode As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getOccupation: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1

                    lcsql = "SELECT OCCUP_CODE,OCCUP_DESC,OCCUP_ID,OCCSEGMENT from {0}LDCOMPOCCUPATION "

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the address-type ID, code, description and INACTIVE columns with four more columns
    ''' from LDADDRESSTYPE for selector 1.
    ''' </summary>
    Public Function getAddresstype(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAddresstype: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "select Type_ID,"
                    lcsql = lcsql & " Type_CODE,"
                    lcsql = lcsql & " Type_DESC,INACTIVE,CR_BY,CR_DT,"
                    lcsql = lcsql & "MD_BY,MD_DT"
                    lcsql = lcsql & " from {0}LDADDRESSTYPE"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns every column of LDCOMPREASONPAYMENT sorted by its first column. The last two
    ''' fragments join into " ORDER BY 1".
    ''' </summary>
    Public Function getTaxPayreason(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcTaxcode As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getTaxPayreason: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = "SELECT *"
                    lcsql = lcsql & " FROM {0}LDCOMPREASONPAYMENT"
                    lcsql = lcsql & " ORDER BY"
                    lcsql = lcsql & " 1"

            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDUBOREL for selector 1.
    ''' </summary>
    Public Function getUBOcode(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcUBOcode As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getUBOcode: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "select * FROM {0}LDUBOREL"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Builds the father/spouse choice list. Case 1 returns a single constant row, and case 2
    ''' derives the distinct flags stored in LDRelation.
    ''' </summary>
    Public Function getFatherspouseflag(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getFatherspouseflag: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' The doubled apostrophe inside the literal stands for one apostrophe, so the
                    ' single row reads LookValue 'S' and LookID FATHER'SSPOUSE; DUAL supplies the
                    ' one row.
                    lcsql = "SELECT 'S' AS LookValue,'FATHER''SSPOUSE' AS LookID"
                    lcsql = lcsql & " FROM DUAL"

                Case 2
                    lcsql = "SELECT DISTINCT SpouseFatherFlag AS Lookvalue,"
                    ' DISTINCT gives one row for each stored flag. The CASE maps 'S' to SPOUSE and
                    ' every other value, a null included, to FATHER.
                    lcsql = lcsql & "case SpouseFatherFlag when 'S' then 'SPOUSE' else 'FATHER' end AS Lookid from {0}LDRelation"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDIDProof for selector 1.
    ''' </summary>
    Public Function getFatcaIDtype(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcIDProofcode As String, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getFatcaIDtype: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "Select * from {0}LDIDProof"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns designations: case 1 builds the same column list of LDDESIG as getLDDesignation case
    ''' 1, and case 2 reads every column of LDDesignation.
    ''' </summary>
    Public Function getDesignation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getDesignation: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & "SELECT DESIG_ID,"
                    lcsql = lcsql & " DESIG_CODE,"
                    lcsql = lcsql & " DESIG_DESC,"
                    lcsql = lcsql & "INACTIVE,CR_BY,CR_DT,"
                    lcsql = lcsql & "MD_BY,MD_DT"
                    lcsql = lcsql & " FROM {0}LDDESIG"

                Case 2
                    lcsql = "SELECT * FROM {0}LDDesignation"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns the city name and initials columns, which come from LDCOUNCOMPMST, the table the
    ''' country and state lookups also read.
    ''' </summary>
    Public Function getCityLookup(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCityLookup: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select LDCITYMASTERNAME,LDCITYMASTERINITIALS"
                    lcsql = lcsql & " From {0}LDCOUNCOMPMST"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns market code, name and two market columns from HOLIDAYMARKET for selector 1. Visual
    ''' Basic names are not case-sensitive, so callers that pass the flag by the name gcksinsql
    ''' still reach gcKSINSQL.
    ''' </summary>
    Public Function getHolidayMarket(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcKSINSQL As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getHolidayMarket: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " SELECT Marketcode,Marketname,Marketopen,Marketclose"
                    lcsql = lcsql & " FROM {0}HOLIDAYMARKET"

            End Select

            If gcKSINSQL = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDCOMPUCCCATEGORY for selector 1.
    ''' </summary>
    Public Function getUcccategory(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getUcccategory: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = "SELECT * FROM {0}LDCOMPUCCCATEGORY"


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns every courier row of LDCOMPSTPCOURIER sorted by courier_name, for selector 1.
    ''' </summary>
    Public Function getcourier(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getcourier: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " select *"
                    lcsql = lcsql & " from {0}LDCOMPSTPCOURIER"
                    lcsql = lcsql & " Order by courier_name"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the reference rows whose Reference is 'Stp Provider' from the reference table under
    ''' the ldc schema. The schema prefix comes before the {0} token, and the comparison uses that
    ''' literal exactly.
    ''' </summary>
    Public Function getldstpprovider(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getldstpprovider: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & " select Reference_Description,Client_Type,Reference_Name,Reference_ID,Reference_Symbol,Reference_Code from ldc.{0}ldcompreference_machmast where Reference='Stp Provider'"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns client YPT codes with their group and category descriptions.
    ''' </summary>
    Public Function getlduccclientcategory(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getlduccclientcategory: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' CL.CLIENT_YPT_CODE is selected both as the first and the last column, so the
                    ' result holds the code twice.
                    lcsql = lcsql & " select CL.CLIENT_YPT_CODE,CL.CLIENT_YPT_GROUP_CODE,YPTGRP.CLIENT_YPT_GROUP_DESC,CL.CLIENT_YPT_CATEGORY_CODE,CAT.CLIENT_YPT_CATEGORY_DESC,CL.CLIENT_YPT_CODE"
                    lcsql = lcsql & " from {0}LDCOMPCLIENT_YPT_CODE CL"
                    ' Both joins are inner joins, so a code whose group or category has no
                    ' matching row in the lookup tables is left out of the list.
                    lcsql = lcsql & " inner join {0}LDCOMPCLIENT_YPT_GROUP_CODE YPTGRP on YPTGRP.CLIENT_YPT_GROUP_CODE=CL.CLIENT_YPT_GROUP_CODE"
                    lcsql = lcsql & " inner join {0}LDCOMPCLIENT_YPT_CATEGORY_CODE CAT on CAT.CLIENT_YPT_CATEGORY_CODE=CL.CLIENT_YPT_CATEGORY_CODE"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the family code row for one family code, branch and firm from
    ''' LDCOMPSUB_BROKER_FAMILY_MASTER; all three conditions are always present, so a Nothing
    ''' argument is compared as ''.
    ''' </summary>
    Public Function getldfamilycode(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcFamilyCodeFrom As String, ByVal tcbranchcode As String, ByVal firm As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getldfamilycode: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " Select BRANCH_CODE,SUB_BROKER_FAMILY_CODE,SUB_BROKER_FAMILY_DESCRIPTION  From {0}LDCOMPSUB_BROKER_FAMILY_MASTER"
                    lcsql = lcsql & " Where SUB_BROKER_FAMILY_CODE = '" & SqlText(tcFamilyCodeFrom) & "' AND branch_code = '" & SqlText(tcbranchcode) & "'"
                    lcsql = lcsql & " AND firmcode = '" & SqlText(firm) & "' "

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the sub-broker group code and description for one group, branch and firm; like
    ''' getldfamilycode it always applies all three equalities, with escaped values.
    ''' </summary>
    Public Function getldsubgroupcode(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcsubgroupcode As String, ByVal tcbranchcode As String, ByVal firm As String, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getldsubgroupcode: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " select SUB_BROKER_GROUP_CODE,SUB_BROKER_GROUP_DESCRIPTION From {0}LDCOMPSUB_BROKER_GROUP_CODE"
                    lcsql = lcsql & " Where branch_code = '" & SqlText(tcbranchcode) & "'"
                    lcsql = lcsql & " and SUB_BROKER_GROUP_CODE  = '" & SqlText(tcsubgroupcode) & "'"
                    lcsql = lcsql & " AND FIRMCODE = '" & SqlText(firm) & "' "

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns nine columns of LDDEFAULTOPTIONTABLES with no filter, so the caller receives the
    ''' rows for every form and control together.
    ''' </summary>
    Public Function getDoccumentClossed(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getDoccumentClossed: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = ""
                    lcsql = lcsql & " SELECT DEFAULTVALUE,Code_Description,CODE_NAME,"
                    lcsql = lcsql & "Code_Value,CODE_NUMBER,CLIENTCODE,FORM_NAME,"
                    lcsql = lcsql & "CONTROL_NAME,SATTLEMENT_REGULAR FROM {0}LDDEFAULTOPTIONTABLES"


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If

            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of ADDTIONAL_INFO_UPDATE_TYPE for selector 1.
    ''' </summary>
    Public Function getAddnlUpdateType(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getAddnlUpdateType: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = " SELECT * from {0}ADDTIONAL_INFO_UPDATE_TYPE"


            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns every column of RES_PROOF_LKUP for selector 1.
    ''' </summary>
    Public Function getresproof(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getresproof: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = " Select * From {0}RES_PROOF_LKUP"
            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns every column of ADOC_SUBM_PROOF_LKUP for selector 1.
    ''' </summary>
    Public Function getadocsubmproof(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getadocsubmproof: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "Select * From {0}ADOC_SUBM_PROOF_LKUP"
            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Each of the four selectors returns every column of a different table: ExemptionCategory,
    ''' PANEXEMPLOOKUP, PanExemption and TFN_LOV. Any other value gives an empty string.
    ''' </summary>
    Public Function getPanexempted(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getPanexempted: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "Select * From {0}ExemptionCategory "
                Case 2
                    lcsql = "Select * From {0}PANEXEMPLOOKUP"
                Case 3
                    lcsql = "Select * From {0}PanExemption"
                Case 4
                    lcsql = "Select * From {0}TFN_LOV"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDPOLITICALCONN (case 1) or Political_Connection (case 2).
    ''' </summary>
    Public Function getpoliticalconn(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getpoliticalconn: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = "Select * From {0}LDPOLITICALCONN"

                Case 2

                    lcsql = "Select * From  {0}Political_Connection"

            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of LDCOMPCOMPNAYSTATUS for selector 1.
    ''' </summary>
    Public Function getcompanystatus(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getcompanystatus: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = lcsql & " Select * From {0}LDCOMPCOMPNAYSTATUS"
            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql

        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns every column of LDCOMPYESNO, the table getComboYesNo reads a single named column
    ''' from, for selector 1.
    ''' </summary>
    Public Function getipvflag(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getipvflag: " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcsql = "Select * from {0}LDCOMPYESNO"
            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns identification types from LDCOMPIdentification_type_master, keeping only rows with
    ''' Inactive=0.
    ''' </summary>
    Public Function getIdentificationType(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String

        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getIdentificationType: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    lcsql = " Select IDENTYPE_ID,IDENTYPE_CODE,IDENTYPE_DESC,"
                    lcsql = lcsql & " Source_schemeid,Openended_closeended"
                    lcsql = lcsql & " From {0}LDCOMPIdentification_type_master"
                    lcsql = lcsql & " Where Inactive=0"

            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns the risk-category ID, code, description and audit columns of LDCOMPRISKCATMST for
    ''' selector 1. The parameter is spelled tnangleselection here, which Visual Basic treats as the
    ''' same name as tnAngleselection, so named calls work.
    ''' </summary>
    Public Function getriskcatcode(ByVal loclsconnect As clsconnection, ByVal tnangleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getriskcatcode: " & tnangleselection)

            Select Case tnangleselection
                Case 1
                    lcsql = " SELECT ID, RISK_CAT_CODE, RISK_CAT_DESC,"
                    lcsql = lcsql & " INACTIVE,CR_BY,CR_DT,MD_BY,MD_DT"
                    lcsql = lcsql & " FROM {0}LDCOMPRISKCATMST"

            End Select


            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns CKYC application types from LDOMPCKYCAPPTYP for selector 1.
    ''' </summary>
    Public Function getCKYCAppType(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, Optional ByVal gcksinsql As String = Nothing) As String


        Try
            Dim lcsql As String = String.Empty

            loclsconnect.WriteLog("In Function -:" & System.Reflection.MethodBase.GetCurrentMethod().Name & ": Into function getCKYCAppType: " & tnAngleselection)

            Select Case tnAngleselection
                Case 1
                    ' The aliases swap names: the LOOKVALUE column comes back as LOOKID and the
                    ' LOOKID column as ID, next to the table's own ID column, so two result
                    ' columns are named ID.
                    lcsql = lcsql & "Select ID, LOOKVALUE AS LOOKID, LOOKID AS ID From {0}LDOMPCKYCAPPTYP"
                    lcsql = lcsql + " Order by LOOKID"

            End Select
            If gcksinsql = "Yes" Then
                RandomNum = Rnd()
                lcsql = lcsql & " -- " & RandomNum
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Notification, "callstackid: " & lcsql)
            End If
            Return lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        Finally
        End Try
    End Function

End Class
