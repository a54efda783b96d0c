' Builds Oracle SELECT text for several comm_info export feeds, one function per feed, and returns
' the query as a string for a caller to run. Every function logs its entry through the passed
' clsconnection, fills the query only when tnAngleselection is 1, and branches on an option
' argument where it has one. Caller-supplied text is placed inside SQL literals after its single
' quotes are doubled. When gcksinsql is "YES", each function appends a ROWNUM bound taken from
' Rnd() and logs the plain query. It then encrypts the query with CommonCryptoEngine.EncryptSql
' and cSecureKey and returns the encrypted form instead of the plain text.
Imports CCMService.Common
Imports Resources

Partial Public Class clsImportExport
    ''' <summary>
    ''' Returns the e-stamping export query for one employee code and date range, joining comm_info
    ''' to cusmanager for the party name. Only selection 1 produces SQL; any other value leaves the
    ''' query empty before the shared tail step. If anything throws, catchoperation handles it and
    ''' the function reaches its end without a Return, so the caller receives Nothing.
    ''' </summary>
    Public Function getExportEStamping(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcekycempcode As String, ByVal tcfromdate As String, ByVal tctodate As String, ByVal gcksinsql As String) As String
        Try
            Dim tcfinsql As String = String.Empty
            ' The method name comes from reflection, so the log entry names whichever function is
            ' running, followed by the selection value.
            loclsconnect.WriteLog(cStrStartUpKey & System.Reflection.MethodBase.GetCurrentMethod().Name & cStrGetDetail & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    tcfinsql = "SELECT cpstampno,"
                    ' Each CASE normalises one text column: nvl turns null into a space, then the
                    ' value is trimmed and upper-cased, so ' ab12 ' comes out as 'AB12'. In Oracle
                    ' a value that trims to nothing becomes NULL, the comparison is not true, and
                    ' the ELSE branch yields a single space. Blank and null values therefore
                    ' export the same way.
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldoc_no,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldoc_no))) else ' ' END as cexpldoc_no," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldoc_type,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldoc_type))) else ' ' END as cexpldoc_type," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldocname,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldocname))) else ' ' END as cexpldocname,"
                    ' Missing dates fall back to 01-JAN-1900 and are then formatted as
                    ' DD-MON-YYYY, so these columns are never null; a stored 5 March 2021 prints
                    ' as 05-MAR-2021. The fallback literal is read through Oracle's implicit
                    ' string-to-date conversion.
                    tcfinsql = tcfinsql & "TO_CHAR(NVL(A.expldoc_dt,'01-JAN-1900'),'DD-MON-YYYY') as expldoc_dt," &
                        "TO_CHAR(NVL(A.exp_dt,'01-JAN-1900'),'DD-MON-YYYY') as exp_dt ,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cstatus,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cstatus))) else ' ' END as cstatus,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.ckycno,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycno))) else ' ' END as ckycno," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.ckycnod,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycnod))) else ' ' END as ckycnod,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cupldby,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cupldby))) else ' ' END as cupldby,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cPACCnt,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPACCnt))) else ' ' END as cPACCnt,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.ccurrency,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccurrency))) else ' ' END as ccurrency," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.ccurrCnt,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccurrCnt))) else ' ' END as ccurrCnt," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.ccurrValue,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccurrValue))) else ' ' END as ccurrValue,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cstampType,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cstampType))) else ' ' END as cstampType,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyID1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyID1))) else ' ' END as cPartyID1," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyName1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyName1))) else ' ' END as cPartyName1," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.ccoregssno1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccoregssno1))) else ' ' END as ccoregssno1,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyID2,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyID2))) else ' ' END as cPartyID2," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyName2,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyName2))) else ' ' END as cPartyName2," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.CCoRegSSNo2,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.CCoRegSSNo2))) else ' ' END as CCoRegSSNo2,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyID3,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyID3))) else ' ' END as cPartyID3," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyName3,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyName3))) else ' ' END as cPartyName3," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cCoRegSSNo3,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cCoRegSSNo3))) else ' ' END as cCoRegSSNo3,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyID4,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyID4))) else ' ' END as cPartyID4," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyName4,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyName4))) else ' ' END as cPartyName4," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cCoReg4SSNo,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cCoReg4SSNo))) else ' ' END as cCoReg4SSNo,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cPartyID5,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyID5))) else ' ' END as cPartyID5," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(A.cPartyName5,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cPartyName5))) else ' ' END as cPartyName5," &
                        "CASE WHEN upper(rtrim(ltrim(nvl(a.cCoReg5SSNo,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cCoReg5SSNo))) else ' ' END as cCoReg5SSNo,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cDLuplBy,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cDLuplBy))) else ' ' END as cDLuplBy,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cDLexecBy,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cDLexecBy))) else ' ' END as cDLexecBy,"
                    tcfinsql = tcfinsql & "TO_CHAR(NVL(A.dlsgnexecdt,'01-JAN-1900'),'DD-MON-YYYY') as dlsgnexecdt,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.creclByName,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.creclByName))) else ' ' END as creclByName,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.creclSSNo,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.creclSSNo))) else ' ' END as creclSSNo,"
                    ' drecdOn goes through TO_DATE with DD-MON-YYYY rather than the NVL and
                    ' TO_CHAR pattern used above, so a null received date stays null in the
                    ' output.
                    tcfinsql = tcfinsql & "TO_DATE(a.drecdOn,'DD-MON-YYYY') as drecdOn,"
                    tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cSubmitAdd,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cSubmitAdd))) else ' ' END as cSubmitAdd,"
                    ' partyname comes from cusmanager; because of the outer join below, comm_info
                    ' rows with no matching company still appear, with a null partyname.
                    tcfinsql = tcfinsql & "B.compname as partyname"
                    ' export_format picks Expdoc_frmt_3 only when ckycnod is longer than one
                    ' character and ckycno is exactly one; ckycno 'Y' with ckycnod '12' picks
                    ' Expdoc_frmt_3. A null in either column gives a null length, fails the test
                    ' and picks Expdoc_frmt. The unqualified names read the raw columns, not the
                    ' trimmed aliases above, because select-list aliases are not visible to
                    ' sibling expressions.
                    tcfinsql = tcfinsql & ",case when length(ckycnod)>1 and length(ckycno)=1 then '" & Expdoc_frmt_3 & "'"
                    tcfinsql = tcfinsql & " else '" & Expdoc_frmt & "'end as export_format "
                    ' The (+) marks cusmanager as the optional side of an Oracle outer join.
                    tcfinsql = tcfinsql & "FROM  comm_info A, cusmanager B WHERE A.bkclta=B.oparty_clcom(+) "
                    ' Doubling single quotes keeps the employee code inside the literal. A period
                    ' is appended before the closing quote, so code 1204 matches only bkclta
                    ' '1204.'.
                    tcfinsql = tcfinsql & "AND A.bkclta='" & Replace(tcekycempcode, "'", "''") & ".' "
                    ' A null approval flag counts as 0, so rows never marked are included together
                    ' with rows explicitly unapproved.
                    tcfinsql = tcfinsql & "and nvl(a.Lapprovebyop,0) = 0 "
                    ' The effective date is Lefftdate, falling back to dupddate and then to
                    ' 01-jan-1900 when both are null; rows with neither date compare as 1900 and
                    ' drop out of any later range. This filter and the drecdOn filter below must
                    ' both hold for a row to be exported.
                    tcfinsql = tcfinsql & "and TO_DATE(nvl(cast(nvl(a.Lefftdate,a.dupddate) as date),to_date('01-jan-1900')),'DD-MON-YYYY') "
                    tcfinsql = tcfinsql & "between '" & Replace(tcfromdate, "'", "''") & "' "
                    tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' "
                    ' Both range checks reuse the same from and to strings, which Oracle compares
                    ' against dates by implicit conversion; BETWEEN includes both end dates.
                    tcfinsql = tcfinsql & "AND TO_DATE(drecdOn,'DD-MON-YYYY') between '" & Replace(tcfromdate, "'", "''") & "' "
                    ' Rows with a null cPACCnt are excluded. The trailing space lets the optional
                    ' ROWNUM clause follow directly.
                    tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' AND A.CPACCNT IS NOT NULL "
            End Select
            ' The comparison is case-sensitive, so only the exact text "YES" triggers this step.
            ' Rnd() draws the next value of the VB random sequence into randomnum, which is then
            ' appended as the ROWNUM bound. The query is logged once before encryption and once
            ' after, and the encrypted text is what the function returns.
            If gcksinsql = "YES" Then
                randomnum = Rnd()
                tcfinsql = tcfinsql & "AND ROWNUM <= " & randomnum
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1 BEFORE=" & tcfinsql)
                tcfinsql = CommonCryptoEngine.EncryptSql(tcfinsql, cSecureKey)
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1=" & tcfinsql)
            End If
            Return tcfinsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds the SMS-file export query over comm_info alone, with tcckycoption selecting one of
    ''' five filter variants. Options are matched exactly and case-sensitively; an option that
    ''' matches none leaves the query empty. tcmergeclientcode is used only by the MERGE branch.
    ''' </summary>
    Public Function getExportESMSFILE(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcckycoption As String, ByVal tcfromdate As String, ByVal tctodate As String, ByVal tcmergeclientcode As String, gcksinsql As String) As String
        Try
            Dim tcfinsql As String = String.Empty
            loclsconnect.WriteLog(cStrStartUpKey & System.Reflection.MethodBase.GetCurrentMethod().Name & cStrGetDetail & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' MANUAL keeps rows not yet approved, with null counting as 0, whose effective
                    ' date lies within the range. The effective date is Lefftdate, else dupddate,
                    ' else 01-jan-1900.
                    If tcckycoption = "MANUAL" Then
                        tcfinsql = "SELECT cpartyid1,cpartyname1 as ClientName,cstatus as ClientStatus,"
                        tcfinsql = tcfinsql & "cpstampno,cexpldoc_no,expldoc_dt,exp_dt,"
                        tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldocname,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldocname))) else ' ' END as cexpldocname," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ccoregssno1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccoregssno1))) else ' ' END as ccoregssno1," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ckycno,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycno))) else ' ' END as ckycno," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(A.ckycnod,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycnod))) else ' ' END as ckycnod"
                        tcfinsql = tcfinsql & ",case when length(ckycnod)>1 and length(ckycno)=1 then '" & Expdoc_frmt_3 & "'"
                        tcfinsql = tcfinsql & " else '" & Expdoc_frmt & "'end as export_format "
                        tcfinsql = tcfinsql & " from comm_info where  to_date(nvl(cast(nvl(Lefftdate,dupddate) as date),to_date('01-jan-1900')),'DD-MON-YYYY') between '" & Replace(tcfromdate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and nvl(Lapprovebyop,0) = 0"
                    ElseIf tcckycoption = "AUTO" Then
                        tcfinsql = "SELECT cpartyid1,cpartyname1 as ClientName,cstatus as ClientStatus,"
                        tcfinsql = tcfinsql & "cpstampno,cexpldoc_no,expldoc_dt,exp_dt,"
                        tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldocname,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldocname))) else ' ' END as cexpldocname," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ccoregssno1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccoregssno1))) else ' ' END as ccoregssno1," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ckycno,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycno))) else ' ' END as ckycno," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(A.ckycnod,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycnod))) else ' ' END as ckycnod"
                        tcfinsql = tcfinsql & ",case when length(ckycnod)>1 and length(ckycno)=1 then '" & Expdoc_frmt_3 & "'"
                        tcfinsql = tcfinsql & " else '" & Expdoc_frmt & "'end as export_format "
                        tcfinsql = tcfinsql & " from comm_info where nvl(Lapprovebyop,0) = 1 and "
                        tcfinsql = tcfinsql & "to_date(nvl(cast(nvl(Lefftdate,dupddate) as date),to_date('01-jan-1900')),'DD-MON-YYYY') between '" & Replace(tcfromdate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' "
                    ElseIf tcckycoption = "MERGE" Then
                        tcfinsql = "SELECT cpartyid1,cpartyname1 as ClientName,cstatus as ClientStatus,"
                        tcfinsql = tcfinsql & StringResources.ReadString(1671548) & Replace(tcmergeclientcode, "'", "''") & StringResources.ReadString(1671866)
                        tcfinsql = tcfinsql & "cpstampno,cexpldoc_no,expldoc_dt,exp_dt," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldocname,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldocname))) else ' ' END as cexpldocname," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ccoregssno1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccoregssno1))) else ' ' END as ccoregssno1," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ckycno,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycno))) else ' ' END as ckycno," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(A.ckycnod,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycnod))) else ' ' END as ckycnod"
                        tcfinsql = tcfinsql & ",case when length(ckycnod)>1 and length(ckycno)=1 then '" & Expdoc_frmt_3 & "'"
                        tcfinsql = tcfinsql & " else '" & Expdoc_frmt & "'end as export_format "
                        tcfinsql = tcfinsql & " from comm_info where loption=1 "
                        tcfinsql = tcfinsql & "and nvl(Lapprovebyop,0) = 0 "
                        tcfinsql = tcfinsql & "AND TO_DATE(drecdOn,'DD-MON-YYYY') between '" & Replace(tcfromdate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' "
                    ElseIf tcckycoption = "SMS WISE" Then
                        tcfinsql = "SELECT cpartyid1,cpartyname1 as ClientName,cstatus as ClientStatus,"
                        tcfinsql = tcfinsql & "cpstampno,cexpldoc_no,expldoc_dt,exp_dt,"
                        tcfinsql = tcfinsql & "CASE WHEN upper(rtrim(ltrim(nvl(a.cexpldocname,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.cexpldocname))) else ' ' END as cexpldocname," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ccoregssno1,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ccoregssno1))) else ' ' END as ccoregssno1," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(a.ckycno,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycno))) else ' ' END as ckycno," &
                            "CASE WHEN upper(rtrim(ltrim(nvl(A.ckycnod,' ')))) <> ' ' THEN upper(rtrim(ltrim(A.ckycnod))) else ' ' END as ckycnod"
                        tcfinsql = tcfinsql & ",case when length(ckycnod)>1 and length(ckycno)=1 then '" & Expdoc_frmt_3 & "'"
                        tcfinsql = tcfinsql & " else '" & Expdoc_frmt & "'end as export_format "
                        tcfinsql = tcfinsql & " from comm_info where"
                        tcfinsql = tcfinsql & " loption=1 and "
                        tcfinsql = tcfinsql & "to_date(nvl(cast(nvl(Lefftdate,dupddate) as date),to_date('01-jan-1900')),'DD-MON-YYYY') "
                        tcfinsql = tcfinsql & "between '" & Replace(tcfromdate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and nvl(Lapprovebyop,0) = 0 "
                        tcfinsql = tcfinsql & StringResources.ReadString(1674282)
                    ElseIf tcckycoption = StringResources.ReadString(1674578) Then
                        tcfinsql = "SELECT cpartyid1,cpartyname1 as ClientName,cstatus as ClientStatus,"
                        tcfinsql = tcfinsql & StringResources.ReadString(1674601)
                        tcfinsql = tcfinsql & StringResources.ReadString(1674875)
                        tcfinsql = tcfinsql & StringResources.ReadString(1675187)
                        tcfinsql = tcfinsql & ",case when length(ckycnod)>1 and length(ckycno)=1 then '" & Expdoc_frmt_3 & "'"
                        tcfinsql = tcfinsql & " else '" & Expdoc_frmt & "'end as export_format "
                        tcfinsql = tcfinsql & StringResources.ReadString(1675337)
                        tcfinsql = tcfinsql & StringResources.ReadString(1675503) & Replace(tcfromdate, "'", "''") & "' "
                        tcfinsql = tcfinsql & StringResources.ReadString(1675703) & Replace(tctodate, "'", "''") & "' "
                    End If
            End Select
            ' This step works the same way as in getExportEStamping and applies to whichever
            ' option variant was built above.
            If gcksinsql = "YES" Then
                randomnum = Rnd()
                tcfinsql = tcfinsql & "AND ROWNUM <= " & randomnum
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1 BEFORE=" & tcfinsql)
                tcfinsql = CommonCryptoEngine.EncryptSql(tcfinsql, cSecureKey)
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1=" & tcfinsql)
            End If
            Return tcfinsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns a fixed column list from comm_info for rows whose document date falls within the
    ''' range; there are no option branches in this function.
    ''' </summary>
    Public Function getExportssl(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcfromdate As String, ByVal tctodate As String, gcksinsql As String) As String
        Try
            Dim tcfinsql As String = String.Empty
            loclsconnect.WriteLog(cStrStartUpKey & System.Reflection.MethodBase.GetCurrentMethod().Name & cStrGetDetail & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    tcfinsql = "SELECT cpartyid1,ccoregssno1,cpstampno,"
                    tcfinsql = tcfinsql & "cexpldoc_no,cexpldocname,expldoc_dt,exp_dt "
                    tcfinsql = tcfinsql & "FROM COMM_INFO "
                    ' trunc drops the time of day from expldoc_dt, so a document stamped at 31-MAR
                    ' 18:40 becomes 31-MAR and still lies within a range that ends on 31-MAR.
                    tcfinsql = tcfinsql & "where trunc(expldoc_dt) between '" & Replace(tcfromdate, "'", "''") & "' "
                    tcfinsql = tcfinsql & "and '" & Replace(tctodate, "'", "''") & "' "
            End Select
            If gcksinsql = "YES" Then
                randomnum = Rnd()
                tcfinsql = tcfinsql & "AND ROWNUM <= " & randomnum
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1 BEFORE=" & tcfinsql)
                tcfinsql = CommonCryptoEngine.EncryptSql(tcfinsql, cSecureKey)
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1=" & tcfinsql)
            End If
            Return tcfinsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' Builds the ECS export query for one DP ID, limited to rows with lstatus=1. tcoption decides
    ''' which authorisation states count, and the date range is applied only when both dates are
    ''' supplied.
    ''' </summary>
    Public Function getExportECS(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcDPID As String, ByVal tcFromdate As String, ByVal tcTodate As String, ByVal tcoption As String, gcksinsql As String) As String
        Try
            Dim tcfinsql As String = String.Empty
            loclsconnect.WriteLog(cStrStartUpKey & System.Reflection.MethodBase.GetCurrentMethod().Name & cStrGetDetail & tnAngleselection)
            Select Case tnAngleselection
                Case 1
                    ' "AUTHORIZED" keeps only rows with cauthstatus D or A. Any other option,
                    ' including an empty one, also keeps rows whose status is null or blank, and
                    ' adds DISTINCT so repeated rows are collapsed.
                    If tcoption = "AUTHORIZED" Then
                        tcfinsql = "SELECT cpartyid1,"
                        tcfinsql = tcfinsql & "ccoregssno1,"
                        tcfinsql = tcfinsql & "cpartyid2,"
                        tcfinsql = tcfinsql & "ccoregssno2,"
                        tcfinsql = tcfinsql & "cpstampno,"
                        tcfinsql = tcfinsql & "cexpldoc_no,"
                        tcfinsql = tcfinsql & "cexpldocname,"
                        tcfinsql = tcfinsql & "expldoc_dt,"
                        tcfinsql = tcfinsql & "exp_dt FROM COMM_INFO "
                        ' As in the e-stamping query, a period follows the ID inside the literal,
                        ' so ID 'IN30' matches bkclta 'IN30.'.
                        tcfinsql = tcfinsql & "where bkclta='" & Replace(tcDPID, "'", "''") & "." & "' "
                        tcfinsql = tcfinsql & "and lstatus=1 "
                        tcfinsql = tcfinsql & "AND (cauthstatus in ('D','A'))"
                    Else
                        tcfinsql = "SELECT distinct cpartyid1,"
                        tcfinsql = tcfinsql & "ccoregssno1,"
                        tcfinsql = tcfinsql & "cpartyid2,"
                        tcfinsql = tcfinsql & "ccoregssno2,"
                        tcfinsql = tcfinsql & "cpstampno,"
                        tcfinsql = tcfinsql & "cexpldoc_no,"
                        tcfinsql = tcfinsql & "cexpldocname,"
                        tcfinsql = tcfinsql & "expldoc_dt,"
                        tcfinsql = tcfinsql & "exp_dt FROM COMM_INFO "
                        tcfinsql = tcfinsql & "where bkclta='" & Replace(tcDPID, "'", "''") & "." & "' "
                        tcfinsql = tcfinsql & "and lstatus=1 "
                        tcfinsql = tcfinsql & "AND (cauthstatus in ('D','A') or nvl(cauthstatus,' ')=' ')"
                    End If

                    ' The date filter is added only when both dates are non-empty; if the from
                    ' date is given and the to date is empty, rows of every date pass.
                    If tcFromdate <> "" And tcTodate <> "" Then
                        tcfinsql = tcfinsql & "and trunc(expldoc_dt) between '" & Replace(tcFromdate, "'", "''") & "' "
                        tcfinsql = tcfinsql & "and '" & Replace(tcTodate, "'", "''") & "' "
                    End If
            End Select
            ' An exact "YES" adds the Rnd-based ROWNUM bound and returns the encrypted query
            ' instead of the plain one, as in the other functions.
            If gcksinsql = "YES" Then
                randomnum = Rnd()
                tcfinsql = tcfinsql & "AND ROWNUM <= " & randomnum
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1 BEFORE=" & tcfinsql)
                tcfinsql = CommonCryptoEngine.EncryptSql(tcfinsql, cSecureKey)
                Logger.WriteLog(LogCategory.Debug, "Executing  SQL Query1=" & tcfinsql)
            End If
            Return tcfinsql
        Catch ex As Exception
            ' catchoperation handles the error, and no value is returned afterwards, so the caller
            ' gets Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function
End Class
