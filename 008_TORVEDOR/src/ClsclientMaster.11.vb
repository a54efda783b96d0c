' Builds SQL query text for nominee and additional-detail lookups, date-of-birth and
' identity-number checks, and certificate series reads, returning the statement as a string
' instead of executing it. Each method logs its name and selection value through the supplied
' connection, then assembles the statement by concatenation. When the optional flag is "1", it
' appends a marker and a random number, logs the plain text, and replaces the statement with the
' output of CommonCryptoEngine.EncryptSql. Text arguments placed in the SQL have their single
' quotes doubled, and exceptions go to the connection's catchoperation.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class clsClientMaster
    ''' <summary>
    ''' Returns one of two queries chosen by tnAngleselection; tcClientcode is not read, and rows
    ''' are matched only on the common client number (plus the nominee number for selection 1).
    ''' </summary>
    Public Function getcdslnomineedetails(ByVal loclsconnect As clsconnection _
                                          , ByVal tnAngleselection As Integer _
                                          , ByVal tcClientcode As String _
                                          , ByVal tncommonclientnumber As String _
                                          , ByVal tnNomineeno As Integer _
                                          , Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcSql As String = String.Empty
            ' Every method here writes this same log entry before building anything, so the log
            ' shows which selection was asked for even if building later fails.
            loclsconnect.WriteLog(SQLExecLog + System.Reflection.MethodBase.GetCurrentMethod().Name + " Angle Selection : " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' The first column joins Dpid and ClientId with the SQL || operator into a
                    ' single value, while the next columns also return them separately under their
                    ' own aliases.
                    lcSql += "Select Dpid || ClientId NomineeDpid,"
                    lcSql += "Nomineeid Id,"
                    lcSql += "Dpid nomineedpid,"
                    lcSql += "clientid nomineeclientid,"
                    lcSql += "Nominee_Name Nomineename,"
                    lcSql += "Holding_Nature  Holdingnature,"
                    lcSql += "percentage Sharespercentage,"
                    lcSql += "Application_No ApplicationNo,"
                    lcSql += "Application_Signed_Date ApplSignDate,"
                    lcSql += "Application_Received_Date ApplRecdDate,"
                    lcSql += " Remarks Remarks,"
                    lcSql += " RelationshipId RelationshipId ,"
                    lcSql += " RelationAdd1 ,"
                    lcSql += " RelationAdd2 ,"
                    lcSql += " RelationAdd3 ,"
                    lcSql += " RelationCity ,"
                    lcSql += " RelationState ,"
                    lcSql += " RelationCountry ,"
                    lcSql += " RelationPin ,"
                    lcSql += " RelationPan ,"
                    lcSql += " RelationResi ,"
                    lcSql += " RelationBusi ,"
                    lcSql += " RelationMobile ,"
                    lcSql += " RelationFax ,"
                    lcSql += " NomineeDetailsType ,"
                    lcSql += " AccountType ,"
                    lcSql += " BankName ,"
                    lcSql += " BranchName ,"
                    lcSql += " BranchAdd1 ,"
                    lcSql += " BranchAdd2 ,"
                    lcSql += " BranchAdd3 ,"
                    lcSql += " BranchCity ,"
                    lcSql += " BranchState ,"
                    lcSql += " BranchCountry ,"
                    lcSql += " AccountNo ,"
                    lcSql += " Branchpin ,"
                    lcSql += " Micrcode ,"
                    lcSql += " Ifsccode ,"
                    lcSql += " OpeningDate ,"
                    lcSql += " ClosingDate ,"
                    lcSql += " NeftCode ,"
                    lcSql += " MobileNo ,"
                    lcSql += " isddefault ,"
                    lcSql += " chequenameobd ,"
                    lcSql += " ClientAccStatus ,"
                    lcSql += " CreatedBy ,"
                    lcSql += " AddDate ,"
                    lcSql += " AddTime ,"
                    lcSql += " EditDate ,"
                    lcSql += " RelationMobileCountryCode ,"
                    lcSql += " RelationMobisdRuleId,"
                    lcSql += " EditTime ,"
                    lcSql += " EditBy "
                    lcSql += " from CDSL_Nominee "
                    ' The nominee number is an Integer and is concatenated unquoted, so a value of
                    ' 2 gives " Where NomineeId = 2".
                    lcSql += " Where NomineeId = " & tnNomineeno
                    ' Doubling quotes keeps the literal intact, for example O'Neil becomes
                    ' O''Neil. The column is upper-cased but the argument is not, so only an
                    ' already upper-case value can match.
                    lcSql += " and Upper(CommonClientNumber) = '" + Replace(tncommonclientnumber, "'", "''") + "'"
                Case 2
                    ' Clearing here keeps this case independent of anything built before it.
                    lcSql = ""
                    lcSql += "Select AdditionType,"
                    lcSql += "AdditionDescription,"
                    lcSql += "AdditionValue,"
                    lcSql += "AdditionRemarks"
                    lcSql += " FROM client_additional"
                    ' Returns one row per matching addition type from the nine listed, so the
                    ' caller gets name/value pairs rather than one wide row.
                    lcSql += " Where AdditionType in ('HOF_RELATIONSHIP_TYPE','HOF_CODE','MINOR_AG_NAME'"
                    lcSql += ",'MINOR_DOB','FATHER_NAME','GUARDIAN_PAN','ANNUALINCOME','OCCUPATION'"
                    lcSql += ",'NOMINEEPAN')"
                    lcSql += " and Upper(CommonClientNumber) = '" + Replace(tncommonclientnumber, "'", "''") + "'"
                Case 3
            End Select
            ' For login type 1 the branch filter text is appended after whichever case ran, so it
            ' lands after that case's WHERE clause. With a selection other than 1 or 2, the
            ' statement is empty and only this filter is added.
            If loclsconnect.gnlogintype = 1 Then
                lcSql += loclsconnect.Branchfilter("BRANCH_CD", "client_details")
            End If
            ' The random number makes two otherwise identical statements produce different text
            ' before encryption, and the plain text is logged at level 5 before it is replaced.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcSql += "==>" & randomnum
                Logger.WriteLog(5, "==>1  GCKSIN==>1  GCKSIN    getcdslnomineedetails SQL: " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "getcdslnomineedetails2")
                Logger.WriteLog(5, "==>2  GCKSIN==>2  GCKSIN    getcdslnomineedetails SQL: " & lcSql)
            End If
            ' The caller receives either plain SQL or the encrypted form, depending only on the
            ' flag.
            Return lcSql
        Catch ex As Exception
            ' After the exception is handed off, the function reaches its end without a Return, so
            ' VB gives back Nothing for the String result.
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Looks up the date-of-birth mandatory setting; tnAngleselection is logged but does not change
    ''' the query.
    ''' </summary>
    Public Function validatedob(ByVal loclsconnect As clsconnection _
                                    , ByVal tnAngleselection As Integer _
                                    , ByVal tcBirthdate As String _
                                          , Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcSql As String = String.Empty
            loclsconnect.WriteLog(SQLExecLog + System.Reflection.MethodBase.GetCurrentMethod().Name + " Angle Selection : " & tnAngleselection)

            lcSql = ""
            ' The argument is compared with field_type, not with any date column, and only rows
            ' whose dmMode is ENTRY are read.
            lcSql += "select validate_dob_mndr from DATAFIELD_MANADATORY_MASTER where field_type='" + Replace(tcBirthdate, "'", "''") + "' and dmMode='ENTRY'"

            ' Same optional marker, logging and encryption step as in getcdslnomineedetails, using
            ' the same label for the log and the encryption call.
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcSql += "==>" & randomnum
                Logger.WriteLog(5, "==>1  GCKSIN==>1  GCKSIN    getcdslnomineedetails SQL: " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "getcdslnomineedetails2")
                Logger.WriteLog(5, "==>2  GCKSIN==>2  GCKSIN    getcdslnomineedetails SQL: " & lcSql)

            End If
            Return lcSql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Builds a count query instead of returning rows, so the result is a single cnt value that is
    ''' zero when nothing matches.
    ''' </summary>
    Public Function validatePAN(ByVal loclsconnect As clsconnection _
                                    , ByVal tnAngleselection As Integer _
                                    , ByVal tcPANNo As String _
                                              , Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcSql As String = String.Empty
            loclsconnect.WriteLog(SQLExecLog + System.Reflection.MethodBase.GetCurrentMethod().Name + " Angle Selection : " & tnAngleselection)

            ' The quote-escaped PAN text is compared with nomuser exactly as given, with no
            ' upper-casing on either side.
            lcSql = "SELECT COUNT(*) AS cnt from nom_mast where nomuser='" + Replace(tcPANNo, "'", "''") + "'"
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcSql += "==>" & randomnum
                Logger.WriteLog(5, "==>1  GCKSIN==>1  GCKSIN    getcdslnomineedetails SQL: " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "getcdslnomineedetails2")
                Logger.WriteLog(5, "==>2  GCKSIN==>2  GCKSIN    getcdslnomineedetails SQL: " & lcSql)

            End If
            Return lcSql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Counts nom_mast rows for the given identity number; as with the other checks, the selection
    ''' value is only logged.
    ''' </summary>
    Public Function validateadhar(ByVal loclsconnect As clsconnection _
                                    , ByVal tnAngleselection As Integer _
                                    , ByVal tcadhar As String _
                                              , Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcSql As String = String.Empty
            loclsconnect.WriteLog(SQLExecLog + System.Reflection.MethodBase.GetCurrentMethod().Name + " Angle Selection : " & tnAngleselection)

            ' The value is escaped once and then reused in every comparison, so each occurrence in
            ' the query is quoted the same way.
            Dim lcAdhar As String = Replace(tcadhar, "'", "''")
            lcSql = "SELECT COUNT(*) AS cnt from nom_mast where nomuser='" + lcAdhar + "' and upper(nomsource)='" + lcAdhar + "' and upper(nomsource)<>'' and upper(NOMSOURCE) in " _
                  + " ('" + lcAdhar + "','" + lcAdhar + "')"
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcSql += "==>" & randomnum
                Logger.WriteLog(5, "==>1  GCKSIN==>1  GCKSIN    getcdslnomineedetails SQL: " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "getcdslnomineedetails2")
                Logger.WriteLog(5, "==>2  GCKSIN==>2  GCKSIN    getcdslnomineedetails SQL: " & lcSql)

            End If
            Return lcSql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)

        End Try
    End Function

    ''' <summary>
    ''' Reads either the PDF and certificate series from certpdf_transmit (selection 1) or a single
    ''' parameter value aliased as pdfseries (selection 2).
    ''' </summary>
    Public Function getreligerblockseries(ByVal loclsconnect As clsconnection _
                                          , ByVal tnAngleselection As Integer _
                                          , ByVal tnid As Integer _
                                          , Optional ByVal gcksinsql As String = Nothing) As String
        Try
            Dim lcSql As String = String.Empty
            loclsconnect.WriteLog(SQLExecLog + System.Reflection.MethodBase.GetCurrentMethod().Name + " Angle Selection : " & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    lcSql = "Select "
                    lcSql += "pdfseries pdfseries"
                    lcSql += ",pdfno pdfno"
                    lcSql += ",certseries certseries"
                    lcSql += ",certno certno"
                    lcSql += " from certpdf_transmit"
                    ' An id of 0 means no filter, so every certpdf_transmit row is returned; an id
                    ' of 5 appends " where id = 5".
                    If tnid <> 0 Then
                        lcSql += " where id = " & tnid
                    End If
                    ' The jump lands on the label right after End Select, which is where control
                    ' would arrive anyway, so both cases reach the same encryption step.
                    GoTo SQLEnds
                Case 2
                    lcSql = "Select "
                    lcSql += "paramvalue pdfseries"
                    ' The parameter name is fixed in the query, so this case ignores tnid.
                    lcSql += " from ldc_parameters Where paramname='finalnumblockcertificate'"
            End Select
' Any selection other than 1 or 2 leaves the statement empty, and this step then works on that
' empty text.
SQLEnds:
            If gcksinsql = "1" Then
                randomnum = Rnd()
                lcSql += "==>" & randomnum
                Logger.WriteLog(5, "==>1  GCKSIN==>1  GCKSIN    getcdslnomineedetails SQL: " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "getcdslnomineedetails2")
                Logger.WriteLog(5, "==>2  GCKSIN==>2  GCKSIN    getcdslnomineedetails SQL: " & lcSql)

            End If
            Return lcSql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)

        End Try
    End Function


End Class
