' Builds the data table for three report variants. SQL text comes from the oDataObj report object
' and runs through clsDBUll.GetData using the caller's user id, password and connection string.
' Each method first runs one query and checks whether it returned rows; if it returned Nothing or
' zero rows and the output option is PDF, it runs a second "rerun" query and returns that table
' instead. Option Compare Text makes every = comparison on strings here case-insensitive, so "pdf"
' and "PDF" both match constOutputpdf. The class-level p_bRecordfound flag is set from the first
' query only, and oDataObj must hold an instance before any of these methods runs, because each
' one dereferences it.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports Renci.SshNet
Imports ChilkatDotNet4
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMClientLevel
Imports CCMService.Common

Partial Public Class clsReport

    ''' <summary>
    ''' Holds the latest table loaded by ComRptUti8 or ComRptUti9, which overwrite it on every call;
    ''' ComRptUti10 works on a local table and leaves this field as it was.
    ''' </summary>
    Dim m_DtReportData As DataTable
    ''' <summary>
    ''' Handed to every GetData call in this file as the error-text argument; none of the methods
    ''' here read it back after the call.
    ''' </summary>
    Dim m_SqlErrString As String
    ''' <summary>
    ''' Supplies the SQL text for each report; it is never assigned in this file, so calling any
    ''' method below while it is Nothing throws.
    ''' </summary>
    Private oDataObj As TORVEDOR.clsClientReports

    ''' <summary>
    ''' Returns the first-pass table, or the rerun table when the first pass found nothing and PDF
    ''' output was asked for; the return value can be Nothing if GetData returns Nothing.
    ''' </summary>
    Public Function ComRptUti8(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, _
                                    ByVal p_cFilename As String, _
                                    ByVal p_cOutputoption As String, _
                                    ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                                    ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                    ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                    ByVal p_cReportcond As String, _
                                    ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                    ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable


        Dim cSql As String = ""
        Dim cClientCondition As String = ""
        ' This local shares its name with the class member; inside the method the bare name means
        ' the local, which is why the member is reached through Me further down.
        Dim p_bRecordfound As Boolean = False

        ' The second argument is 1 here and 2 in the rerun below, and it is the only argument that
        ' differs between the two calls; the machine name from gConstants comes first and the
        ' server type comes last.
        cSql = oDataObj.getComRptUti8(gConstants.cComputername, 1, p_cdpid, p_nMenuindex,
                                  p_cFilename,
                                  p_cOutputoption,
                                  p_cFromDate, p_cTodate,
                                  p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo,
                                  p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gConstants.gServerType)


        ''CR9443 - overall sum change
        m_DtReportData = New DataTable
        ' GetData can hand back Nothing, which is why the check below tests for Nothing before it
        ' reads Rows.Count.
        m_DtReportData = clsDBUll.GetData(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, m_SqlErrString, gConstants.gServerType)

        ' The flag starts True and is cleared when the table is Nothing or empty; for example
        ' Nothing gives False, 0 rows gives False and 3 rows gives True.
        p_bRecordfound = True
        If (m_DtReportData Is Nothing) Then
            p_bRecordfound = False
        ElseIf (m_DtReportData.Rows.Count <= 0) Then
            p_bRecordfound = False
        End If
        If (p_bRecordfound = False) Then
            ' Only PDF output gets a rerun; for any other output option the empty table, or
            ' Nothing, is returned as it is.
            If (p_cOutputoption = constOutputpdf) Then
                'This is rerun
                cSql = oDataObj.getComRptUti8(gConstants.cComputername, 2, p_cdpid, p_nMenuindex,
                                  p_cFilename,
                                  p_cOutputoption,
                                  p_cFromDate, p_cTodate,
                                  p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo,
                                  p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, gConstants.gServerType)


                m_DtReportData = New DataTable
                ' The rerun table replaces the field, but the flag is not worked out again, so it
                ' stays False even when the rerun returns rows.
                m_DtReportData = clsDBUll.GetData(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, m_SqlErrString, gConstants.gServerType)
            End If
        End If

        ' Publishes the first-pass result to the class member so callers can tell whether the
        ' original query matched anything.
        Me.p_bRecordfound = p_bRecordfound
        ComRptUti8 = m_DtReportData
    End Function
    ''' <summary>
    ''' Same flow as ComRptUti8, but it calls getComRptUti9 and passes Nothing where ComRptUti8
    ''' passes gConstants.gServerType, both to the SQL builder and to GetData.
    ''' </summary>
    Public Function ComRptUti9(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, _
                                        ByVal p_cFilename As String, _
                                        ByVal p_cOutputoption As String, _
                                        ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                                        ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                        ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                        ByVal p_cReportcond As String, _
                                        ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                        ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable


        Dim cSql As String = ""
        Dim cClientCondition As String = ""
        Dim p_bRecordfound As Boolean = False

        cSql = oDataObj.getComRptUti9(gConstants.cComputername, 1, p_cdpid, p_nMenuindex,
                                  p_cFilename,
                                  p_cOutputoption,
                                  p_cFromDate, p_cTodate,
                                  p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo,
                                  p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, Nothing) ''CR9443 - overall sum change


        m_DtReportData = New DataTable
        ' Nothing is passed for the server-type argument here, so GetData gets no server type for
        ' this report.
        m_DtReportData = clsDBUll.GetData(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, m_SqlErrString, Nothing) ''CR9443 - overall sum change

        ' Same rule as in ComRptUti8: a Nothing table or a table with zero rows counts as no
        ' records.
        p_bRecordfound = True
        If (m_DtReportData Is Nothing) Then
            p_bRecordfound = False
        ElseIf (m_DtReportData.Rows.Count <= 0) Then
            p_bRecordfound = False
        End If
        If (p_bRecordfound = False) Then
            ' The rerun with pass value 2 happens only for PDF output; the comparison ignores case
            ' because of Option Compare Text.
            If (p_cOutputoption = constOutputpdf) Then
                'This is rerun
                cSql = oDataObj.getComRptUti9(gConstants.cComputername, 2, p_cdpid, p_nMenuindex,
                                      p_cFilename,
                                      p_cOutputoption,
                                      p_cFromDate, p_cTodate,
                                      p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo,
                                      p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, Nothing) ''CR9443 - overall sum change


                m_DtReportData = New DataTable
                ' The rerun result overwrites m_DtReportData and becomes the return value, while
                ' the flag keeps the first-pass result.
                m_DtReportData = clsDBUll.GetData(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, m_SqlErrString, Nothing) ''CR9443 - overall sum change
            End If
        End If

        Me.p_bRecordfound = p_bRecordfound
        ComRptUti9 = m_DtReportData
    End Function

    ''' <summary>
    ''' Unlike the other two methods, this one builds the client filter itself and passes the
    ''' combined condition, the date range and the date selection type to getComRptUti10. On an
    ''' Oracle database it adds a where suffix, and its PDF rerun builds a large union query inline.
    ''' </summary>
    Public Function ComRptUti10(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, _
                                 ByVal p_cFilename As String, _
                                 ByVal p_cOutputoption As String, _
                                 ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                                 ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                                  ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                                 ByVal p_cReportcond As String, _
                                 ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, _
                                 ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, _
                                 ByVal p_cDateSelectiontype As String) As DataTable

        Dim cSql As String = ""
        Dim cClientCondition As String = ""
        Dim p_bRecordfound As Boolean = False

        ' An empty report condition becomes constAnd, so there is still joining text when it is
        ' appended to the client condition later.
        If p_cReportcond = "" Then
            p_cReportcond = constAnd
        End If

        ' Every occurrence of constOrderby is removed, so an ordering clause in the caller's
        ' condition cannot end up in the middle of the generated filter.
        p_cReportcond = p_cReportcond.Replace(constOrderby, "")
        'Define the client condition first
        If (p_nEntireClient = 0) Then
            ' Both bounds must be non-blank. And (not AndAlso) evaluates both sides, so a Nothing
            ' bound throws here instead of skipping the filter.
            If p_cClientSelection = constRange Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    ' With From "A100" and To "A200" the text becomes constClientID & constBeteen
                    ' & "A100" & constAnd & constClientID & constBetweenAnd & "A200" & constAnd,
                    ' so every clause ends with constAnd.
                    cClientCondition = cClientCondition & constClientID & constBeteen & p_cClientFrom & constAnd
                    cClientCondition = cClientCondition & constClientID & constBetweenAnd & p_cClientTo & constAnd
                End If
            ElseIf p_cClientSelection = constAll Then
                ' The constAll branch adds the same pair of clauses as the range branch, but it
                ' uses constBetween for the first one.
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    cClientCondition = cClientCondition & constClientID & constBetween & p_cClientFrom & constAnd
                    cClientCondition = cClientCondition & constClientID & constBetweenAnd & p_cClientTo & constAnd
                End If
            ElseIf (p_cClientSelection = constList) Then
                'And Clientmaster.Clientcode in ("   "   "   ")
                If (p_cUdsstr.Trim <> "") Then
                    ' Chooses the operator: a blank condition gives constIn, a condition equal to
                    ' constNotintxt (ignoring case) gives constNotIn, and any other value falls
                    ' back to constIn.
                    cClientCondition = cClientCondition & IIf(p_cUdscond.Trim = "", constIn, IIf(p_cUdscond.Trim = constNotintxt, constNotIn, constIn))
                    ' The trimmed list text goes right after the opening bracket, exactly as the
                    ' caller supplied it.
                    cClientCondition = cClientCondition & constOpenedbracket & p_cUdsstr.Trim
                End If
            End If
        End If

        ' The report condition goes after any client clauses; because the client clauses end with
        ' constAnd, this order joins them to the report condition.
        cClientCondition &= p_cReportcond.Replace(constOrderby, constNull1)

        'Now get the  appended reportcondition
        Dim dtReportData As DataTable = New DataTable

        ' The first-pass query is built from the combined condition, the dates, the date selection
        ' type, the server type and the payroll system setting.
        cSql = oDataObj.getComRptUti10(gConstants.cComputername, 1, p_cFromDate, p_cTodate, cClientCondition, p_cDateSelectiontype, gConstants.gServerType, gConstants.PayrollSystem)

        ' The where suffix is added only for an Oracle database type; for other database types the
        ' SQL goes to GetData unchanged.
        If gConstants.gDatabaseType = gConstants.DatabaseType.Oracle Then
            If gConstants.gServerType = constOracleDatabase Then
                ' For the Oracle server type the SQL arrives encrypted, so it is decrypted here
                ' and everything from the first "@" onward is cut off; if there is no "@", Split
                ' returns the whole string as element 0.
                cSql = CommonCryptoEngine.DecryptSql(cSql, "<SQL_DECRYPTION_KEY>")
                Dim arrsplit0 As String()
                arrsplit0 = Split(cSql, "@")
                cSql = arrsplit0(0)
            End If

            ' The query must not already end in its own where clause, since the text from NVL1 for
            ' pdp.computername, with an empty-string default, is appended as the whole condition.
            cSql &= " where "
            cSql &= gConstants.NVL1("pdp.computername", "''")

            If gConstants.gServerType = constOracleDatabase Then
                ' Rnd returns a Single in [0, 1). Its text, for example "0.7055475", is stored in
                ' gConstants.Rnd1 and appended after "@", and the whole string is then encrypted
                ' with key3456. Step 175 strips exactly this kind of suffix.
                gConstants.Rnd1 = CStr(Rnd())
                cSql &= "@" & gConstants.Rnd1
                Logger.WriteLog(LogCategory.All, "A Charector added to pluggable database String" + cSql)
                ' GetData receives the encrypted text for this server type, so these steps must
                ' stay in order: add the suffix first, then encrypt.
                cSql = CommonCryptoEngine.EncryptSql(cSql, key3456)
                Logger.WriteLog(LogCategory.All, "Encrypted pluggable database String" + cSql)
            End If

        End If

        dtReportData = New DataTable
        ' Runs the first-pass query with the current server type; the result may be Nothing.
        dtReportData = clsDBUll.GetData(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, m_SqlErrString, gConstants.gServerType)

        p_bRecordfound = True
        ' The member is set to True before the checks below run; the end of the method assigns it
        ' again with the final value.
        Me.p_bRecordfound = p_bRecordfound
        If (dtReportData Is Nothing) Then
            p_bRecordfound = False
        ElseIf (dtReportData.Rows.Count <= 0) Then
            p_bRecordfound = False
        End If

        ' The inline rerun replaces the first result only when that result was empty and the
        ' output is PDF.
        If Not p_bRecordfound Then
            If (p_cOutputoption = constOutputpdf) Then
                'This is rerun

                cSql = constOrarowcountselect
                ' The rerun query is nested: a row-count prefix, then a select that adds rownum,
                ' then an inner select over a union of several branches. Step 307 closes both
                ' brackets.
                cSql += "Select commutationtable.*,rownum from " & constOpenedbracket
                cSql += "Select commutationtable.* from " & constOpenedbracket
                ' In the first branch, benorempr is 'Ben' when compintype is 0; otherwise it is
                ' 'Empr' when retddate is null, and the formatted retddate when it is not.
                cSql += "Select clientmaster.*,commutationsummary.*,(case when computerinformation.compintype=0 then "
                cSql += Chr(39) & "Ben" & Chr(39) & " else decode(commutationsummary.retddate,null,"
                cSql += Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate,"
                cSql += Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end) as benorempr,0.00 as percentage,computerinformation.compintype,departments.description as Deptname,to_char(commutationsummary.retddate,"
                cSql += Chr(39) & "dd/mm/yyyy" & Chr(39) & ") as retirementdate,"
                ' Empty strings and zeros fill the beneficiary and total columns so that every
                ' branch of the union has the same number and order of columns.
                cSql += Chr(39) & Chr(39) & " as relation," & Chr(39) & Chr(39) & " As BeneficiaryName , 0 as shares,0 as Transid,0 as line,"
                cSql += Chr(39) & Chr(39) & " as prevClientcode,"
                cSql += Chr(39) & Chr(39) & " as cltotal,.00 as cltotalamount,0.00 as claimedamounT,0.00 as PaidamounT from commutationsummary "
                cSql += " inner join clientmaster on clientmaster.clientname=commutationsummary.employeename " & _
                         " and clientmaster.seqstatus <3 and clientmaster.seqmembertype = 10 "
                cSql += " inner join employmentTerminationInformation e on clientmaster.clientcode=e.clientcode "
                cSql += " left join departments on commutationsummary.deptcode=departments.deptcode "
                cSql += " inner join computerinformation on commutationsummary.computername=computerinformation.computername"
                '' BASE CASES: 2 NO SHARES BE AND ER , 2 ONLY ER SHARE AND 2 MORE BE AND ER RECORDS
                cSql += " where (substr(case when computerinformation.compintype=0 then "
                cSql += Chr(39) & "Ben" & Chr(39) & " else decode(commutationsummary.retddate,null,"
                cSql += Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate,"
                cSql += Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end,1,2) in (" & Chr(39) & "E" & Chr(39) & "," & Chr(39) & "B" & Chr(39) & ")"
                cSql += ") or (commutationsummary.compintype in (0,1) and (commutationsummary.retddate between trunc(e.dateterminated) and trunc(" + "e.dateterminated" + ") and substr(e.reasonterminated,1,2) in (" & Chr(39) & "16" & Chr(39) & "," & Chr(39) & "17" & Chr(39) & "))" +
                ") or  substr(nvl(e.reasonterminated,' '),1,2) in (" & Chr(39) & "16" & Chr(39) & "," & Chr(39) & "17" & Chr(39) & ") and commutationsummary.compintype=1 and commutationsummary.retddate is null"
                ' This join is written as literal text, while the later branches are joined with
                ' constUnion.
                cSql += " union all"
                '' BASE CASES: 2 NO SHARES BE AND ER , 2 ONLY ER SHARE AND 2 MORE BE AND ER RECORDS
                cSql += "  Select clientmaster.*,commutationsummary.*,(case when computerinformation.compintype=0 then"
                cSql += "  " & Chr(39) & "Ben" & Chr(39) & " else decode(commutationsummary.retddate,null," & Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate,"
                cSql += Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end) as benorempr,0.00 as percentage,computerinformation.compintype,departments.description as Deptname,decode(commutationsummary.retddate,NULL,to_char(e.DATERETIRED,'dd/mm/yyyy')," & Chr(39) & "NULL" & Chr(39) & ") as retirementdate,"
                cSql += Chr(39) & Chr(39) & " as relation," & Chr(39) & Chr(39) & " As BeneficiaryName , 0 as shares,0 as Transid,0 as line," & Chr(39) & Chr(39) & " as prevClientcode,"
                cSql += Chr(39) & Chr(39) & "as cltotal,.00 as cltotalamount,0.00 as claimedamount,0.00 as paidamount from commutationsummary "
                cSql += " inner join clientmaster on clientmaster.clientname=commutationsummary.employeename and clientmaster.seqstatus <3 and clientmaster.seqmembertype = 10 "
                cSql += " inner join employmentTerminationInformation e on clientmaster.clientcode=e.clientcode "
                cSql += " left join departments on commutationsummary.deptcode=departments.deptcode "
                cSql += " inner join computerinformation on commutationsummary.computername=computerinformation.computername "
                cSql += " where substr(case when computerinformation.compintype=0 then " & Chr(39) & "Ben" & Chr(39) & " else "
                cSql += " decode(commutationsummary.retddate,null," & Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate," & Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end,1,2) in (" & Chr(39) & "E" & Chr(39) & "," & Chr(39) & "B" & Chr(39) & ")"
                ' These conditions compare substrings of the termination and retirement fields and
                ' the reason code prefix with fixed literals; the or on the next lines adds rows
                ' where both dates are null and contributionperiod is null.
                cSql += " and ((substr(e.dateterminated,1,3)=12 and substr(E.DATERETIRED,1,3)=1 and substr(e.reasonterminated,1,2)='12')) "
                cSql += " or  (substr(case when computerinformation.compintype=0 then " & Chr(39) & "Ben" & Chr(39) & " else "
                cSql += " decode(commutationsummary.retddate,null," & Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate," & Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end,1,2) in (" & Chr(39) & "E" & Chr(39) & "," & Chr(39) & "B" & Chr(39) & ")"
                cSql += " and substr(nvl(e.reasonterminated,' '),1,2)='12' and e.dateterminated is null and e.dateretired is null "
                cSql += " and commutationsummary.contributionperiod is null"

                ' The third branch adds beneficiary rows for compintype 0 or 1 that have a
                ' contribution period, and it shows the beneficiary as "code - name".
                cSql += constUnion & " Select clientmaster.*,commutationsummary.*,("
                cSql += "case when computerinformation.compintype=2 then" & Chr(39) & "Ben" & Chr(39) & " else decode(commutationsummary.retddate,null," & Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate," & Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end ) as benorempr,beneficiaries.percentage,computerinformation.compintype,"
                cSql += "departments.description as Deptname,to_char(commutationsummary.retddate,"
                cSql += Chr(39) & "dd/mm/yyyy" & Chr(39) & ") as retirementdate ,Customlookups.description "
                cSql += "as relation,"
                cSql += " clientmaster2.clientcode || " & Chr(39) & " - " & Chr(39) & " || clientmaster2.clientname as  BeneficiaryName "
                cSql += " ,beneficiaries.shares,Transid as  Transid ,beneficiaries.line as line ,"
                cSql += Chr(39) & Chr(39) & " as prevClientcode," & Chr(39) & Chr(39) & " as cltotal,.00 as cltotalamount,0.00 as claimedamounT,0.00 as paidamount from commutationsummary "
                ' Left joins keep summary rows that have no matching client, beneficiary or
                ' lookup; the columns from those tables then come back null.
                cSql += " left join clientmaster on clientmaster.clientname=commutationsummary.employeename and clientmaster.seqstatus <3  and clientmaster.seqmembertype = 10 "
                cSql += " left join beneficiaries on beneficiaries.clientcode=clientmaster.clientcode and "
                cSql += " commutationsummary.schemecode=beneficiaries.schemecode"
                cSql += " left join clientmaster clientmaster2 on clientmaster2.clientcode= beneficiaries.clientcode and clientmaster2.seqstatus <3"
                cSql += " left join Customlookups on Customlookups.keyfield= Beneficiaries.seqrelationship "
                cSql += " left join departments on commutationsummary.deptcode=departments.deptcode "
                cSql += " inner join computerinformation on commutationsummary.computername=computerinformation.computername "
                cSql += " where (commutationsummary.contributionperiod is not null) and     computerinformation.compintype in (0,1)"
                ' The fourth branch covers the same beneficiary rows for compintype values other
                ' than 0 and 1, and benorempr is 'Ben' in both arms of the case.
                cSql += constUnion & " Select clientmaster.*,commutationsummary.*,(case when computerinformation.compintype=0 then" & Chr(39) & "Ben" & Chr(39) & " else " & Chr(39) & "Ben" & Chr(39) & " end ) as benorempr ,"
                cSql += "beneficiaries.percentage,computerinformation.compintype,departments.description as Deptname,to_char(commutationsummary.retddate," & Chr(39) & "dd/mm/yyyy" & Chr(39) & ") as retirementdate ,Customlookups.description as relation, "
                cSql += " clientmaster2.clientcode || " & Chr(39) & " - " & Chr(39) & " || clientmaster2.clientname as  BeneficiaryName ,beneficiaries.shares,Transid as  Transid ,beneficiaries.line as line ,"
                cSql += Chr(39) & Chr(39) & " as prevClientcode," & Chr(39) & Chr(39) & " as cltotal,.00 as cltotalamount,0.00 as claimedamounT,0.00 as paidamount from commutationsummary "
                cSql += " left join clientmaster on clientmaster.clientname=commutationsummary.employeename and clientmaster.seqstatus <3 and clientmaster.seqmembertype = 10 "
                cSql += " left join beneficiaries on beneficiaries.clientcode=clientmaster.clientcode and commutationsummary.schemecode=beneficiaries.schemecode"
                cSql += " left join clientmaster clientmaster2 on clientmaster2.clientcode= beneficiaries.clientcode and clientmaster2.seqstatus <3"
                cSql += " left join Customlookups on Customlookups.keyfield= Beneficiaries.seqrelationship "
                cSql += " left join departments on commutationsummary.deptcode=departments.deptcode "
                cSql += " inner join computerinformation on commutationsummary.computername=computerinformation.computername "
                cSql += " where (commutationsummary.contributionperiod is not null) and     computerinformation.compintype not in (0,1)"

                ' The fifth branch handles compintype 2. Its inner join to the subquery d gives
                ' one output row for each matching row in d, so one employee can appear more than
                ' once.
                cSql += constUnion & " Select clientmaster.*,commutationsummary.*,"
                cSql += "(case when computerinformation.compintype=0 then" & Chr(39) & "Ben" & Chr(39) & " else decode(commutationsummary.retddate,null," & Chr(39) & "Empr" & Chr(39) & ",to_char(commutationsummary.retddate," & Chr(39) & "dd/mm/yyyy" & Chr(39) & ")) end ) as benorempr,beneficiaries.percentage,computerinformation.compintype,departments.description as Deptname,to_char(commutationsummary.retddate," & Chr(39) & "dd/mm/yyyy" & Chr(39) & ") as retirementdate ,Customlookups.description as relation,clientmaster2.clientcode || "
                cSql += Chr(39) & " - " & Chr(39) & " || clientmaster2.clientname as    BeneficiaryName ,beneficiaries.shares,Transid as  Transid ,beneficiaries.line as line ,"
                cSql += Chr(39) & Chr(39) & " as prevClientcode," & Chr(39) & Chr(39) & " as cltotal,.00 as cltotalamount,0.00 as  claimedamounT,0.00 as paidamount from commutationsummary "
                cSql += " left join clientmaster on clientmaster.clientname=commutationsummary.employeename"
                cSql += " and clientmaster.seqstatus <3 and clientmaster.seqmembertype = 10 left join beneficiaries on beneficiaries.clientcode=clientmaster.clientcode and   commutationsummary.schemecode=beneficiaries.schemecode left join clientmaster clientmaster2 on clientmaster2.clientcode= beneficiaries.clientcode "
                cSql += " and clientmaster2.seqstatus <3 left join Customlookups on Customlookups.keyfield= Beneficiaries.seqrelationship "
                cSql += " left join departments on commutationsummary.deptcode=departments.deptcode  inner join computerinformation on  commutationsummary.computername=computerinformation.computername "
                cSql += " inner join (select commutationsummary.* from commutationsummary inner join clientmaster on clientmaster.clientname=commutationsummary.employeename"
                cSql += " inner join  Employmentinformation on clientmaster.clientcode= Employmentinformation.clientcode) d  on d.employeename=commutationsummary.employeename  where computerinformation.compintype=2"

                ' The sixth branch, for compintype 6, uses eleven unnamed empty literals to fill
                ' the same column positions that the other branches name.
                cSql += constUnion & "Select clientmaster.*,commutationsummary.*,'','','','','','','','','','','' as prevClientcode,"
                cSql += "'' as cltotal,.00 as cltotalamount,0.00 as claimedamounT,0.00 as PaidamounT from commutationsummary  inner join clientmaster on clientmaster.clientname=commutationsummary.employeename and clientmaster.seqstatus <3 and clientmaster.seqmembertype = 10 left join   departments on commutationsummary.deptcode=departments.deptcode  inner join computerinformation on commutationsummary.computername=computerinformation.computername  where computerinformation.compintype=6"

                ''Rollover Cases

                cSql += constUnion & "Select clientmaster.*,commutationsummary.*,"
                ' The rollover branch for compintype 20 inner-joins beneficiaries, so only clients
                ' with beneficiary rows appear; BeneficiaryName is the first 10 characters of the
                ' common master short name, a hyphen and the client name.
                cSql += "case when computerinformation.compintype=2 then 'Ben' else 'Ben' end as benorempr ,"
                cSql += "beneficiaries.percentage as percentage,computerinformation.compintype,"
                cSql += "departments.description as Deptname,"
                cSql += "to_char(commutationsummary.retddate,"
                cSql += "'dd/mm/yyyy') as retirementdate ,"
                cSql += "Customlookups.description as relation, "
                cSql += " substr(commonmasters.shortname,1, 10)|| '-' || clientmaster2.clientname"
                cSql += " as  BeneficiaryName ,beneficiaries.shares,"
                cSql += "Transid as  Transid ,beneficiaries.line as line ,"
                cSql += "'' as prevClientcode, '' as cltotal,.00 as cltotalamount,0.00 as claimedamounT,0.00 as paidamount from commutationsummary  inner join clientmaster on clientmaster.clientname=commutationsummary.employeename and clientmaster.seqstatus <3 and clientmaster.seqmembertype = 10 "
                cSql += " inner join beneficiaries on beneficiaries.clientcode=clientmaster.clientcode and commutationsummary.schemecode=beneficiaries.schemecode left join clientmaster clientmaster2 on clientmaster2.clientcode= beneficiaries.clientcode and clientmaster2.seqstatus <3 left join Customlookups on Customlookups.keyfield= Beneficiaries.seqrelationship left join  commonmasters on Customlookups.CODE = commonmasters.shortname  left join  departments on commutationsummary.deptcode=departments.deptcode  inner join computerinformation on commutationsummary.computername=computerinformation.computername  where computerinformation.compintype=20"
                ' Closes the inner select, which is ordered by EmployeeFullName and Line, and then
                ' the rownum wrapper, so rownum follows that order.
                cSql += constClosedbracket & " commutationtable order by EmployeeFullName, Line" & constClosedbracket & " commutationtable"
                dtReportData = New DataTable
                ' The rerun gets the same random suffix and encryption as the first pass when the
                ' server type is Oracle; for other server types the plain text is sent.
                If gConstants.gServerType = constOracleDatabase Then
                    gConstants.Rnd1 = CStr(Rnd())
                    cSql &= "@" & gConstants.Rnd1
                    Logger.WriteLog(LogCategory.All, "A Charector added to pluggable database String" + cSql)
                    cSql = CommonCryptoEngine.EncryptSql(cSql, key3456)
                    Logger.WriteLog(LogCategory.All, "Encrypted pluggable database String" + cSql)
                End If
                ' The rerun table replaces the empty first-pass result and becomes the return
                ' value.
                dtReportData = clsDBUll.GetData(cSql, p_cUserId, p_cUserPassword, p_cDatabaseString, m_SqlErrString, gConstants.gServerType)

            End If
        End If


        ' The flag still reflects the first pass, so a successful rerun still reports no records
        ' found.
        Me.p_bRecordfound = p_bRecordfound
        ' Returns the rerun table when a rerun happened, otherwise the first-pass table, which may
        ' be Nothing.
        ComRptUti10 = dtReportData

    End Function


End Class
