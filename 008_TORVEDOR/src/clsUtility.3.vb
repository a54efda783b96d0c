' Builds Oracle SQL text for settings lookups, log inserts and user lookups, and returns it as a
' string for the caller to run; none of these functions runs a query itself. Each function reads
' only lcInsHead from the connection object and places it before its table names; dual has no
' prefix. The tnAngleselection number picks the statement. Values reach the SQL in three ways:
' escaped into quoted literals, concatenated raw as conditions, or left as '?'-prefixed
' placeholder names. Every function ends with the same step: when gcKSINSQL is exactly "1", it
' tags, logs and encrypts the text. In that case the caller receives encrypted text instead of
' SQL.
Imports CCMService.Common

Partial Public Class clsUtility
    Function getldwebconfig(loclsconnect As clsconnection, tnAngleselection As Integer, tcsoftwaretype As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcsql = ""
                ' Single quotes in tcsoftwaretype are doubled so the value stays inside its
                ' literal: LD'X becomes 'LD''X'.
                lcsql = lcsql & "Select Settings from " & loclsconnect.lcInsHead & _
                "ldwebconfig Where SoftwareType='" & Replace(tcsoftwaretype, "'", "''") & "'"

            Case 2 'Check software type available
                ' Selection 2 ignores tcsoftwaretype and always checks softwaretype LD. A count
                ' above zero means there is an N_shariah row that has settings but no
                ' SoftwareVersion. Each fragment ends in a space so the joined keywords stay
                ' apart.
                lcsql = lcsql & "Select count(*) from " & loclsconnect.lcInsHead & "ldwebconfig "
                lcsql = lcsql & "where SoftwareVersion is null and configname ='N_shariah' "
                lcsql = lcsql & "and softwaretype='LD' "
                lcsql = lcsql & "and settings is not null "

        End Select
        '----Modification : LD Encryption (08 Dec 2021) Start-----
        If gcKSINSQL = "1" Then
            ' Rnd returns a Single from 0 up to but not including 1. After "--" on a new line, the
            ' database reads it as a comment, but the statement text and its encrypted form change
            ' whenever the drawn value changes.
            RandomNum = Rnd()
            lcsql += vbNewLine & "--" & RandomNum
            ' The plain statement is logged before encryption and the encrypted text after it, so
            ' both forms sit next to each other in the log.
            Logger.WriteLog(LogCategory.Infor, "Raw SQL " & lcsql)
            ' From here the return value is EncryptSql output, not runnable SQL, so whatever
            ' executes it has to accept that form.
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Infor, "Encrypted SQL " & lcsql)

        End If
        '----Modification : LD Encryption (08 Dec 2021) End-----
        Return lcsql

    End Function
    'Enhancement : Portal (03 Jun 2020)
    Function getErrorlog(loclsconnect As clsconnection, tnAngleselection As Integer, tcrecepient As String, tcmsg As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcsql As String = String.Empty
        ' tcrecepient and tcmsg are used as values only in selection 3. Selections 1, 2 and 4 keep
        ' their names as '?' placeholders in the text.
        Select Case tnAngleselection
            Case 1 'Insert into ldapierrorlog
                lcsql = ""
                lcsql = lcsql & "INSERT INTO " & loclsconnect.lcInsHead & "LDApierrorlog (ErrorDate,Sender,recepient,message, "
                lcsql = lcsql & "result,responseid,statuscode,statusdescription) VALUES (SYSDATE, "
                ' The placeholders, including the apiresults fields, stay as literal text for
                ' whatever runs the statement to bind. ErrorDate comes from the database clock
                ' through SYSDATE.
                lcsql = lcsql & "?loclsconnect.CompCode,?tcrecepient,?tcmsg,?apiresults.result,?apiresults.responseid,?apiresults.statuscode,?apiresults.statusdescription)"
            Case 2 'COM portal - Create portal' prepare
                lcsql = ""
                lcsql = lcsql & "INSERT INTO " & loclsconnect.lcInsHead & "ldComportalError "
                ' Applicationcode and ProfileID are fixed at -1, and only the company code and
                ' message come from placeholders.
                lcsql = lcsql & "(Companycode,Applicationcode,ProfileID,DateSent,message) VALUES (?loclsconnect.CompCode,-1,-1,SYSDATE,?tcmsg)"
            Case 3
                ' This selection is fully literal, with no placeholders. tcrecepient fills
                ' companycode, applicationcode and profileid are empty literals, and datesent is
                ' today's local date as eight digits in yyyyMMdd form. A message such as can't
                ' send becomes 'can''t send'.
                lcsql = "INSERT INTO " & loclsconnect.lcInsHead & "ldcomportalerror (companycode,applicationcode,profileid,message,datesent)	" & _
                "VALUES('" & Replace(tcrecepient, "'", "''") & "'" & "," & "''" & "," & "''" & "," & "'" & Replace(tcmsg, "'", "''") & "'" & "," & "'" & Now.Date.ToString("yyyyMMdd") & "')"
            Case 4 'COM portal - Send SMS)
                lcsql = "Insert into " & loclsconnect.lcInsHead & "Ldsmslog (ErrorDate,recepient,message,result) Values(SYSDATE, ?tcrecepient,?tcmsg,?respcode)"

            Case 5 'COM portal - Create com portal
                ' Companycode is the fixed literal 'Portal' here, and the message placeholder is
                ' ?tcportalerrmsg rather than ?tcmsg.
                lcsql = "Insert into " & loclsconnect.lcInsHead & "ldcomportalerror (companycode,applicationcode,profileid,datesent,message)	" & _
                "Values('Portal',-1,-1,SYSDATE,?tcportalerrmsg)"

        End Select
        '----Modification : LD Encryption (10 Apr 2022) Start-----
        If gcKSINSQL = "1" Then
            RandomNum = Rnd()
            lcsql += vbNewLine & "--" & RandomNum
            Logger.WriteLog(LogCategory.Infor, "Raw SQL " & lcsql)
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Infor, "Encrypted SQL " & lcsql)

        End If
        '----Modification : LD Encryption (10 Apr 2022) End-----
        Return lcsql
    End Function
    Function getLettersetting(loclsconnect As clsconnection, tnAngleselection As Integer, tccondition As String, tnrequestno As Integer, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1 'Get Letter Setting from program LD
                lcsql = ""
                lcsql = lcsql & "Select recipient1,recipient2,recipient3 from " & loclsconnect.lcInsHead & "letterdefault"
                lcsql = lcsql & " where accountcode='/*' and defaultcode='SETTLE-EMAIL'"
            Case 2 'Get CAA Letter Default
                lcsql = ""
                lcsql = lcsql & "Select recipient1,recipient2,recipient3, "
                lcsql = lcsql & "recipient4,recipient5,recipient6,recipient7, "
                lcsql = lcsql & "recipient8,recipient9,recipient10,recipient11, "
                lcsql = lcsql & "recipient12,recipient13,recipient14,recipient15, "
                lcsql = lcsql & "recipient16,recipient17,recipient18,recipient19 "
                lcsql = lcsql & "from " & loclsconnect.lcInsHead & "letterdefault"
                lcsql = lcsql & " where accountcode='/*' and defaultcode='CAA-EMAIL'"
            Case 3 'Get Bond Letter Default
                lcsql = ""
                lcsql = lcsql & "Select recipient1,recipient2,recipient3,recipient4, "
                lcsql = lcsql & "recipient5,recipient6,recipient7,recipient8,recipient9, "
                lcsql = lcsql & "recipient10,recipient11,recipient12,recipient13,recipient14, "
                lcsql = lcsql & "recipient15,recipient16,recipient17,recipient18,recipient19 "
                lcsql = lcsql & "from " & loclsconnect.lcInsHead & "letterdefault  "
                ' rownum = 1 keeps only the first matching Bond row. The other letterdefault
                ' selections return every matching row.
                lcsql = lcsql & "where accountcode='/*' and defaultcode='BOND-EMAIL' and rownum = 1"
            Case 4 'Get Bond Letter Default 2
                lcsql = ""
                lcsql = lcsql & "Select recipient1,recipient2,recipient3 from " & loclsconnect.lcInsHead & "letterdefault  "
                lcsql = lcsql & "where accountcode='/*' and defaultcode='BOND-ALEM'"
            Case 5  'Get Bond Letter Default 3
                lcsql = ""
                lcsql = lcsql & "Select recipient1,recipient2,recipient3 from " & loclsconnect.lcInsHead & "letterdefault  "
                lcsql = lcsql & "where accountcode='/*' and defaultcode='BOND-SWITCH-EMAILTO'"
            Case 6 'Get OfficerCode
                lcsql = ""
                ' With % on both sides, LIKE matches any user whose authorization text contains
                ' BRARITIX anywhere, so several officer codes can come back.
                lcsql = lcsql & "Select OfficerCode from " & loclsconnect.lcInsHead & "lduser where authorization like '%BRARITIX%'"
            Case 7 'Select tcvariables9 from sydpara with tccondition
                lcsql = ""
                ' tccondition is placed as written after WHERE, so it must be a complete, already
                ' quoted predicate, for example bo_no = 5 and vartype = 'LD'.
                lcsql = lcsql & "Select tcvariables9 from " & loclsconnect.lcInsHead & "sydpara where " & tccondition
            Case 8 'Select tcrecord1 with tccondition and tnrequestno
                lcsql = ""
                lcsql = lcsql & "Select tcrecord1 from " & loclsconnect.lcInsHead & "sydadtl where " & tccondition
                ' tnrequestno is an Integer, so concatenation writes its digits unquoted: 42 gives
                ' " and tnrequestno = 42 ".
                lcsql = lcsql & " and tnrequestno = " & tnrequestno & " "
            Case 9 'Select tcrecord2 with tccondition and tnrequestno
                lcsql = ""
                lcsql = lcsql & "Select tcrecord2 from " & loclsconnect.lcInsHead & "sydadtl where " & tccondition
                lcsql = lcsql & " and tnrequestno = " & tnrequestno & " "
            Case 10 'Select Email_add1 from sydbowner base on bo_no
                lcsql = "Select Email_add1 from " & loclsconnect.lcInsHead & "sydbowner"
                ' Selections 10 and 11 match bo_no against tnrequestno and ignore tccondition.
                lcsql = lcsql & " where bo_no = " & tnrequestno & " "
            Case 11 'Select Email_add2 from sydbowner base on bo_no
                lcsql = "Select Email_add2 from " & loclsconnect.lcInsHead & "sydbowner"
                lcsql = lcsql & " where bo_no = " & tnrequestno & " "
            Case 12 'select from sydheader for bank form setting
                lcsql = ""
                lcsql = lcsql & "Select tcvariables19 from "
                lcsql = lcsql & loclsconnect.lcInsHead & "sydheader where accountcode = '/*' and vartype = 'BF'"
            Case 13 'GET Bank Form email from syslog
                lcsql = ""
                lcsql = lcsql & "select tcuserip from " & loclsconnect.lcInsHead & "syslog"
                lcsql = lcsql & " where tcstatus = 'BANKFORM'  "
            Case 14 'Insert Syslog
                lcsql += ""
            Case 15 'Update syslog table set tctime,tcdate,tcstatus
                lcsql += ""
            Case 16 'Letter 2
                lcsql += ""
            Case 17 'IXML SEQ
                ' dual is Oracle's one-row table, so this returns a single row holding 0.
                lcsql = "Select 0 from dual "
            Case 18 'Delete into syslog
                lcsql = ""
                ' Here tccondition is a user id value, escaped into a literal, not a predicate as
                ' in selections 7 to 9. Only rows with tckey '0', nkeyno 0 and class TF are
                ' removed.
                lcsql = lcsql & "DELETE FROM " & loclsconnect.lcInsHead & "SYSLOG "
                lcsql = lcsql & "WHERE "
                lcsql = lcsql & "tckey = '0' "
                lcsql = lcsql & "And nkeyno = 0 "
                lcsql = lcsql & "And tcclass = 'TF' "
                lcsql = lcsql & "And tcuserid = '" & Replace(tccondition, "'", "''") & "'"
            Case 19 'Select from tfdfile to check if the temp file already created
                lcsql = ""
                ' A count above zero means TFDFILE already holds rows for that user id.
                lcsql = lcsql & "SELECT COUNT(*) FROM " & loclsconnect.lcInsHead & "TFDFILE "
                lcsql = lcsql & "WHERE TCUSERID = '" & Replace(tccondition, "'", "''") & "'"
        End Select
        '----Modification : LD Encryption (08 Dec 2021) Start-----
        If gcKSINSQL = "1" Then
            RandomNum = Rnd()
            lcsql += vbNewLine & "--" & RandomNum
            Logger.WriteLog(LogCategory.Infor, "Raw SQL " & lcsql)
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Infor, "Encrypted SQL " & lcsql)

        End If
        '----Modification : LD Encryption (08 Dec 2021) End-----
        Return lcsql
    End Function
    'Exemption : CommonDLL Encryption (04 Apr 2023)
    Function getMasterlabel(loclsconnect As clsconnection, tnAngleselection As Integer, tcfirm As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcsql As String = String.Empty

        Select Case tnAngleselection
            Case 1 'Select tcvariables9 from sydpara with condition
                lcsql = ""
                ' The row is fixed by bo_no -2, key_para 1 and vartype LD, and tcfirm, escaped,
                ' picks it by tcvariables1.
                lcsql = lcsql & "Select tcvariables9 from " & loclsconnect.lcInsHead & "sydpara"
                lcsql = lcsql & " where bo_no = -2 and key_para = 1 and vartype='LD'"
                lcsql = lcsql & " And tcvariables1 = '" & Replace(tcfirm, "'", "''") & "'"
            Case 2
        End Select
        '----Modification : LD Encryption (08 Dec 2021) Start-----
        If gcKSINSQL = "1" Then
            RandomNum = Rnd()
            lcsql += vbNewLine & "--" & RandomNum
            Logger.WriteLog(LogCategory.Infor, "Raw SQL " & lcsql)
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Infor, "Encrypted SQL " & lcsql)

        End If
        '----Modification : LD Encryption (08 Dec 2021) End-----
        Return lcsql
    End Function
    ''' <summary>
    ''' Selection 1 uses tccondition as a raw predicate. Selection 2 takes the login name from
    ''' tccondition when tcusr is empty and from tcusr otherwise.
    ''' </summary>
    Function getMenusec(loclsconnect As clsconnection, tnAngleselection As Integer, tccondition As String, tcusr As String, tccompanyinfo As String, Optional ByVal gcKSINSQL As String = "0") As String
        Dim lcsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                lcsql = "select tcvariables9 from " & loclsconnect.lcInsHead & "sydpara where " & tccondition & ""
            Case 2
                If tcusr = "" Then
                    lcsql = ""
                    lcsql = lcsql & "Select Length(NUSER_fname) As lenght From " & loclsconnect.lcInsHead & "SYDUSER WHERE "
                    lcsql = lcsql & "NUSER_LOGNAME = '" & Replace(tccondition, "'", "''") & "'"
                    ' tccompanyinfo is wrapped in parentheses so an OR inside it still binds as
                    ' one term: a = 1 OR b = 2 becomes AND (a = 1 OR b = 2).
                    lcsql = lcsql & " AND (" & tccompanyinfo & ")"
                    ' Two statements are returned in one string, split by a semicolon and blank
                    ' lines. The first gets the length of NUSER_fname, and the second reads its
                    ' text with dbms_lob.substr over dbms_lob.getlength, so whatever runs the text
                    ' must handle both parts.
                    lcsql = lcsql & ";" & vbCrLf & vbCrLf
                    lcsql = lcsql & "Select dbms_lob.substr(NUSER_fname, dbms_lob.getlength(NUSER_fname)) AS USERNAME "
                    lcsql = lcsql & "From " & loclsconnect.lcInsHead & "SYDUSER WHERE "
                    lcsql = lcsql & "NUSER_LOGNAME = '" & Replace(tccondition, "'", "''") & "'"
                Else
                    lcsql = ""
                    lcsql = lcsql & "Select Length(NUSER_fname) As lenght From " & loclsconnect.lcInsHead & "SYDUSER WHERE "
                    ' With tcusr given, only the length query is built; it ends in two line breaks
                    ' with no semicolon, and tccondition is unused.
                    lcsql = lcsql & "NUSER_LOGNAME = '" & Replace(tcusr, "'", "''") & "'"
                    lcsql = lcsql & " AND (" & tccompanyinfo & ")"
                    lcsql = lcsql & vbCrLf & vbCrLf
                End If
            Case 3
        End Select
        '----Modification : LD Encryption (08 Dec 2021) Start-----
        If gcKSINSQL = "1" Then
            RandomNum = Rnd()
            lcsql += vbNewLine & "--" & RandomNum
            Logger.WriteLog(LogCategory.Infor, "Raw SQL " & lcsql)
            lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Infor, "Encrypted SQL " & lcsql)

        End If
        '----Modification : LD Encryption (08 Dec 2021) End-----
        Return lcsql

    End Function
End Class
