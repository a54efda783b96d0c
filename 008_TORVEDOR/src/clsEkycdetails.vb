Imports System.Globalization
Imports CCMService.Common

Public Class clsEkycdetails
    ''' <summary>
    ''' Holds the Rnd text last appended by any builder. Every call with gcKSINSQL "No" overwrites
    ''' it, so all callers of one instance share it.
    ''' </summary>
    Public RandomNum As String = ""

    ''' <summary>
    ''' Counts detail rows whose proposal has all three commencement flags 'NO', no merged report
    ''' yet and a null approval flag.
    ''' </summary>
    Public Function getpendingcount(ByVal gcKSINSQL As String) As String

        getpendingcount = ""

        ' The INNER JOIN leaves out detail rows with no matching proposal, and COUNT of a column
        ' skips rows where it is NULL.
        getpendingcount += "SELECT COUNT(PSP.LCPROPOSALNO) FROM EKYC.PSPLDOCDETAIL PSP INNER JOIN EKYC.PSPROPOSAL P ON P.LCPROPOSALNO = PSP.LCPROPOSALNO "
        getpendingcount += "WHERE (P.LSCOMMENCEMENTADMISSION = 'NO' AND P.LSCOMMENCEMENTFORMSIGN = 'NO' AND P.LSCOMMENCEMENTFORMCOMPLETED='NO') " & _
                           "AND PSP.LSMERGEDREPORTREADY='NO' AND PSP.lcmergedreportid IS NULL AND P.LCAPPROVEFLAG IS NULL "

        ' Any other value, including Nothing, returns the plain SQL unchanged and leaves RandomNum
        ' as it was.
        If gcKSINSQL = "No" Then
            ' Rnd returns a Single in [0,1), which is stored as text, for example "0.7055475".
            RandomNum = Rnd()
            getpendingcount += " /*" & RandomNum
            ' The plain text is logged first because the next line replaces the variable with its
            ' encrypted form.
            Logger.WriteLog(LogCategory.Usercomment, "Actual sql for getpendingcount " & getpendingcount)
            getpendingcount = CommonCryptoEngine.EncryptSql(getpendingcount, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Usercomment, "Encrypt sql for getpendingcount " & getpendingcount)
        End If
        Return getpendingcount

    End Function

    Public Function getmsgheader(ByVal tnangleselection As Integer, ByVal lcformcode As String, ByVal lnsmstype As String, ByVal gcKSINSQL As String) As String
        getmsgheader = ""
        Select Case tnangleselection

            Case 1
                ' Trim runs before SqlText, so a Nothing form code throws here. For example, "
                ' AB'C " becomes 'AB''C'.
                getmsgheader = "select LCPROPERTIES,LNLINENO,LCMESSAGE from agency.agentproperty " & _
                               "where lcformcode='" & SqlText(lcformcode.Trim) & "' and lslocked='NO' "
            Case 2
                getmsgheader = ""
                ' SqlNumber turns "3" into lsmessagetype = 3 and "x" into lsmessagetype = 'x'.
                getmsgheader = getmsgheader & "select LCPROPERTIES,LNLINENO,LCMESSAGE,lcformcategory  from agency.agentproperty where lslocked='NO' and lsmessagetype = " & SqlNumber(lnsmstype)

        End Select
        If gcKSINSQL = "No" Then
            RandomNum = Rnd()
            getmsgheader += " /*" & RandomNum
            Logger.WriteLog(LogCategory.Usercomment, "Actual sql for getmsgheader " & getmsgheader)
            getmsgheader = CommonCryptoEngine.EncryptSql(getmsgheader, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Usercomment, "Encrypt sql for getmsgheader " & getmsgheader)
        End If
        Return getmsgheader
    End Function

    ''' <summary>
    ''' Every case selects the same 15 columns in the same order, so callers can read the columns by
    ''' position. The PDF column is aliased base64pdf and comes from LCTYPEOFFORM in cases 1 and 5
    ''' and from LCFILENAME in the others. A selector outside 1 to 7 yields an empty string. Case 6
    ''' is the only case that reads lcdocid, tceSigndocumentid and tcesignmethod, and case 3 is the
    ''' only one that reads lcpdftype.
    ''' </summary>
    Public Function getesignfinalpdf(ByVal tnangleselection As Integer, ByVal lcformcode As String, lcsublettername As String, lcdocid As String, tceSigndocumentid As String, tcesignmethod As String, lcpdftype As String, ByVal gcKSINSQL As String) As String
        getesignfinalpdf = ""
        Select Case tnangleselection
            Case 1
                getesignfinalpdf += "select A.LCPROPERTIES,P.lcsearchstring,P.lclabel,P.lnstartpage,P.LNABSCISSA, P.LNENDPAGE,"
                getesignfinalpdf += "P.LNORDINATE,P.lczoomrandomno,P.LNWIDTH,P.LNHEIGHT,P.LCAPPLYRELATIONALLDOC,P.LNLINENO,A.LSRELATIONAPPLICABLE,A.LCMESSAGE,F.LCTYPEOFFORM base64pdf "
                getesignfinalpdf += "from agency.formmessagemapping m, agency.formreportpdf f,agency.agentproperty  a ,agency.proposalproperty p "
                getesignfinalpdf += "where f.lcreportid= m.lcreportid and f.lsstandard='YES' and a.lcproperties = m.lcproperties and a.lcproperties = p.lcproperties "
                ' Cases 1, 2, 3 and 5 share the same filters: standard forms that are not
                ' document-ready and have no merged report id.
                getesignfinalpdf = getesignfinalpdf & "and f.lcdocumentreadyflag='NO' and f.lcmergedreportid is null and f.lcformcode= '" & SqlText(lcformcode) & "' "
            Case 2
                getesignfinalpdf = ""
                getesignfinalpdf += "select A.LCPROPERTIES,P.lcsearchstring,P.lclabel,P.lnstartpage,P.LNABSCISSA, P.LNENDPAGE," & _
                                    "P.LNORDINATE,P.lczoomrandomno,P.LNWIDTH,P.LNHEIGHT,P.LCAPPLYRELATIONALLDOC,P.LNLINENO,A.LSRELATIONAPPLICABLE,A.LCMESSAGE, " & _
                                    "f.LCFILENAME base64pdf "
                getesignfinalpdf += "from agency.formmessagemapping m, agency.formreportpdf f,agency.agentproperty  a ,agency.proposalproperty p "
                getesignfinalpdf = getesignfinalpdf & "where f.lsstandard='YES' and a.lcproperties = m.lcproperties and a.lcproperties = p.lcproperties " & _
                                   "and f.lcreportid = m.lcreportid and f.lcdocumentreadyflag='NO'  and f.lcmergedreportid is null and f.lcTITLEOFFORM= '" & SqlText(lcsublettername.ToUpper.Trim) & "' "
            Case 3
                getesignfinalpdf = ""
                getesignfinalpdf += "select A.LCPROPERTIES,P.lcsearchstring,P.lclabel,P.lnstartpage,P.LNABSCISSA, P.LNENDPAGE," & _
                                    "P.LNORDINATE,P.lczoomrandomno,P.LNWIDTH,P.LNHEIGHT,P.LCAPPLYRELATIONALLDOC,P.LNLINENO,A.LSRELATIONAPPLICABLE,A.LCMESSAGE ,F.LCFILENAME base64pdf "
                getesignfinalpdf += "from agency.formmessagemapping m, agency.formreportpdf f,agency.agentproperty  a ,agency.proposalproperty p "
                getesignfinalpdf += "where f.lsstandard='YES' and a.lcproperties = m.lcproperties and a.lcproperties = p.lcproperties "
                getesignfinalpdf = getesignfinalpdf & "and f.lcdocumentreadyflag='NO' and f.lcmergedreportid is null and f.lcformcode= '" & SqlText(lcformcode) & "' "
                getesignfinalpdf += "and f.lcformcategory <> 'BORINCAPACITYHEALTHCONDITION' and f.lcreportid = m.lcreportid"
                ' The comparison is exact, so any value other than "MODIFIED" adds no sign-method
                ' filter.
                If lcpdftype = "MODIFIED" Then
                    getesignfinalpdf += " and lcsignmethod='GOOGLED365'"
                End If
            Case 4
                ' Uses no caller input. It selects only the BORINCAPACITYHEALTHCONDITION category
                ' of the fixed form code, which is the category case 3 excludes.
                getesignfinalpdf = "select A.LCPROPERTIES,P.lcsearchstring,P.lclabel,P.lnstartpage,P.LNABSCISSA, P.LNENDPAGE," & _
                                   "P.LNORDINATE,P.lczoomrandomno,P.LNWIDTH,P.LNHEIGHT,P.LCAPPLYRELATIONALLDOC,P.LNLINENO,A.LSRELATIONAPPLICABLE,A.LCMESSAGE,F.LCFILENAME base64pdf  " & _
                                   "from agency.formmessagemapping m, agency.formreportpdf f,agency.agentproperty  a ,agency.proposalproperty p " & _
                                   "where f.lcformcode= 'CHOICEOFMEDOP' and f.lcformcategory = 'BORINCAPACITYHEALTHCONDITION' and f.lsstandard='YES' and a.lcproperties = m.lcproperties and a.lcproperties = p.lcproperties " & _
                                   "and f.lcdocumentreadyflag = 'NO' and f.lcmergedreportid is null and f.lcreportid = m.lcreportid"
            Case 5
                getesignfinalpdf = "select A.LCPROPERTIES,P.lcsearchstring,P.lclabel,P.lnstartpage,P.LNABSCISSA, P.LNENDPAGE," & _
                                   "P.LNORDINATE,P.lczoomrandomno,P.LNWIDTH,P.LNHEIGHT,P.LCAPPLYRELATIONALLDOC,P.LNLINENO,A.LSRELATIONAPPLICABLE,A.LCMESSAGE,F.LCTYPEOFFORM base64pdf "
                getesignfinalpdf += "from agency.formmessagemapping m, "
                ' Reads the formreportpdfbackup table instead of formreportpdf, with otherwise the
                ' same filters as case 1.
                getesignfinalpdf += "agency.formreportpdfbackup f,agency.agentproperty  a ,agency.proposalproperty p " & _
                                    "where f.lsstandard='YES' and a.lcproperties = m.lcproperties and a.lcproperties = p.lcproperties " & _
                                    "and f.lcdocumentreadyflag='NO' and f.lcmergedreportid is null  and f.lcreportid = m.lcreportid "
                getesignfinalpdf = getesignfinalpdf & "and f.lcformcode= '" & SqlText(lcformcode) & "' "

            Case 6
                ' Takes the position columns from formmessagemapping and does not join
                ' proposalproperty.
                getesignfinalpdf = "select m.lcproperties,m.lcsearchstring,m.lclabel,m.lnstartpage,m.LNABSCISSA,m.lnendpage, " & _
                                   "m.lnordinate,m.lczoomrandomno,m.LNWIDTH,m.LNHEIGHT,m.LCAPPLYRELATIONALLDOC,M.LNLINENO,a.LSRELATIONAPPLICABLE,a.LCMESSAGE,f.LCFILENAME base64pdf "
                ' lcdocid and tceSigndocumentid are both compared with m.lcreportid, so rows match
                ' only when the two ids are equal.
                getesignfinalpdf = getesignfinalpdf & "from agency.formmessagemapping m, agency.formreportpdf f, agency.agentproperty  a where m.lcformcode='" & SqlText(lcformcode) & "' and m.lcreportid='" & SqlText(lcdocid) & "' and m.lcreportid='" & SqlText(tceSigndocumentid) & "' "
                getesignfinalpdf += " and m.lcproperties = a.lcproperties"
                getesignfinalpdf += " and a.lcproperties='WAPPLICANT1PEP'"
                getesignfinalpdf += " and m.lcreportid=f.lcreportid"
                getesignfinalpdf += " and f.lsstandard='YES'"
                getesignfinalpdf += " and lssignedflag='NO'"
                ' Removing the spaces lets the message match however it is spaced.
                getesignfinalpdf += " and replace(lcmessage, ' ', '')='ISTHEAPPLICANTAFOREIGNPOLITICALLYEXPOSEDPERSON?'"
                getesignfinalpdf += " and nvl(f.lsdocumentgenerated,'NO')='NO'"
                getesignfinalpdf += " and f.lssigninginitiated='NO'"
                ' Rows come back in descending line-number order.
                getesignfinalpdf = getesignfinalpdf & " and f.lcformcode='" & SqlText(lcformcode) & "' and f.lcsignmethod='" & SqlText(tcesignmethod) & "' order by m.lnlineno desc"
            Case 7
                getesignfinalpdf = "select a.lcproperties,m.lcsearchstring,m.lclabel,m.lnstartpage,m.LNABSCISSA,m.lnendpage, " & _
                                   "m.lnordinate,m.lczoomrandomno,m.LNWIDTH,m.LNHEIGHT,m.LCAPPLYRELATIONALLDOC,M.LNLINENO,a.LSRELATIONAPPLICABLE,a.LCMESSAGE,f.LCFILENAME base64pdf  "
                getesignfinalpdf += "from agency.formmessagemapping m, "
                ' Requires lssigninginitiated 'YES', where case 6 requires 'NO'.
                getesignfinalpdf += "agency.formreportpdf f, agency.agentproperty  a  " & _
                                    "where m.lcproperties = a.lcproperties and a.lcproperties='INSTRUCTION' and m.lcreportid=f.lcreportid" & _
                                    " and f.lsstandard='YES' and lssignedflag='NO' and replace(lcmessage, ' ', '')='SIGNATUREOFAPPLICANT'" & _
                                    " and nvl(f.lsdocumentgenerated,'NO')='NO' and f.lssigninginitiated='YES' "
                getesignfinalpdf = getesignfinalpdf & "and f.lcformcode= '" & SqlText(lcformcode) & "' "
        End Select
        If gcKSINSQL = "No" Then
            RandomNum = Rnd()
            getesignfinalpdf += " /*" & RandomNum
            Logger.WriteLog(LogCategory.Usercomment, "Actual sql for getesignfinalpdf " & getesignfinalpdf)
            getesignfinalpdf = CommonCryptoEngine.EncryptSql(getesignfinalpdf, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Usercomment, "Encrypt sql for getesignfinalpdf " & getesignfinalpdf)
        End If
        Return getesignfinalpdf
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its SQL literal, for example O'Neil
    ''' becomes O''Neil. Nothing is returned as Nothing.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Trims the value and parses it with the float style in the invariant culture, so " 1e3 "
    ''' becomes 1000. Text that does not parse is quoted, and Nothing becomes '' because
    ''' concatenating Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Dim number As Decimal
        If value IsNot Nothing AndAlso Decimal.TryParse(value.Trim, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
            Return number.ToString(CultureInfo.InvariantCulture)
        End If
        Return "'" & SqlText(value) & "'"
    End Function
End Class
