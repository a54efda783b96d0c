' Builds Oracle SQL text for user, menu and role lookups and returns it as a string. The statement
' is chosen by an integer selector, and a condition value is embedded as a quoted literal. All
' three functions take the same path: start from an empty result, double single quotes in the
' condition, fill the result in a Select Case, then optionally tag, log and encrypt it. That
' optional step writes the class member RandomNum and uses the shared Logger. Callers run the
' returned text themselves; nothing here executes it.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports CCMService.Common
Partial Public Class clsUtility

#Region "Basic DB Access"


    ''' <summary>
    ''' Returns the SQL for one user query picked by tnAngleselection. A selector with no matching
    ''' case keeps the empty string set first. In most cases tccondition is compared with coauser,
    ''' and gcKSINSQL decides whether the result comes back encrypted.
    ''' </summary>
    Public Function getuser(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = "0") As String

        getuser = String.Empty
        ' Doubling quotes keeps the value inside its single-quoted literal: O'Brien becomes
        ' O''Brien, which Oracle reads back as O'Brien. A Nothing condition is left unchanged and
        ' concatenates as an empty string, giving coauser=''.
        If tccondition IsNot Nothing Then tccondition = tccondition.Replace("'", "''")

        Select Case tnAngleselection

            Case 1
                getuser = ""
                ' Starts a MERGE into tbuser000e whose source rows come from TBUSER00; tccondition
                ' is not placed in this text.
                getuser += "MERGE INTO tbuser000e u USING ("
                getuser += "SELECT coauser, cunitcode "
                getuser += "FROM TBUSER00 "

            Case 2
                'validate the user
                getuser = "select coauser,cunitcode,1 as Loginid,as_pwd as loginpwd from tbuser00 "
                ' Returns the user code, unit code, a constant Loginid of 1 and the stored
                ' password as loginpwd for the one user.
                getuser = getuser & " where coauser='" & tccondition & "'"
                getuser += ""

            Case 3
                ' Nothing ties b to a, so each matching user row repeats once per tbrole00 row and
                ' DISTINCT folds the repeats back into one. nvl returns the literal whenever
                ' as_pwd is null.
                getuser = "select distinct a.coauser AS userid,nvl(a.as_pwd,'<DEFAULT_PASSWORD>') as passwd,NULL AS rowguid,a.crole from tbuser00 a,tbrole00 b where  a.coauser='" & tccondition & "'"

            Case 4
                getuser = ""
                getuser += "MERGE INTO tbuser000e u USING (SELECT page_control.page_code id, "
                getuser += "UPPER(page_control.menu_display) name, "
                getuser += "page_control.menulevel, "
                getuser += "NULL rowguid, "
                getuser += "round(DBMS_RANDOM.VALUE (100000000, 1000000000),0) loginid  "
                ' A user reaches pages through their role's privilege rows. Only pages with status
                ' 'Y', privileges whose READ_WRITE is 'N' and roles other than 'SO' are kept. A
                ' null READ_WRITE counts as 'E' and is dropped. DBMS_RANDOM gives each row its own
                ' number between 100000000 and 1000000000.
                getuser += " from tbuser00 cb,ldccmui_privilege e,ldccmui_page_control page_control where cb.coauser='" & tccondition & "' " & _
                "and cb.crole=e.role_code and e.page_code=page_control.id and page_control.status='Y' and nvl(e.READ_WRITE,'E')='N' and e.role_code<>'SO'"
                getuser += ") mnu"

            Case 5
                getuser = ""
                getuser += "MERGE INTO tbuser000e u USING (SELECT page_control.page_code id, "
                getuser += "UPPER(page_control.menu_display) name, "
                getuser += "page_control.menulevel, "
                getuser += "NULL rowguid, "
                getuser += "round(DBMS_RANDOM.VALUE (100000000, 1000000000),0) loginid  "
                ' Same source query text as selector 4.
                getuser += " from tbuser00 cb,ldccmui_privilege e,ldccmui_page_control page_control where cb.coauser='" & tccondition & "' " & _
                "and cb.crole=e.role_code and e.page_code=page_control.id and page_control.status='Y' and nvl(e.READ_WRITE,'E')='N' and e.role_code<>'SO'"
                getuser += ") mnu"

            ' Selectors 6, 7, 10 and 12 build exactly the text of selector 3.
            Case 6
                getuser = ""
                getuser = getuser & "select distinct a.coauser AS userid,nvl(a.as_pwd,'<DEFAULT_PASSWORD>') as passwd,NULL AS rowguid,a.crole from tbuser00 a,tbrole00 b where  a.coauser='" & tccondition & "'"

            Case 7
                getuser = "select distinct a.coauser AS userid,nvl(a.as_pwd,'<DEFAULT_PASSWORD>') as passwd,NULL AS rowguid,a.crole from tbuser00 a,tbrole00 b where  a.coauser='" & tccondition & "'"

            Case 8
                getuser = ""
                getuser += "SELECT "
                getuser += "refuser.coauser, "
                getuser += "refuser.cfname cnuname as uname, "
                getuser += "refuser.ccontactmail as uemail, "
                getuser += "refuser.ccontactnumber as umobile_number, "
                getuser += "refuser.cmac_addr, "
                getuser += "(select ccodeno, ccodedesc from cmcodemst where CFLG = 'UROLE' "
                getuser += "and ccodeno = refuser.crole) as user_role, "
                getuser += "(select ccodeno, ccodedesc from cmcodemst where CFLG = 'CNLOC' "
                getuser += "and ccodeno = refuser.cunitcode) as location, "
                getuser += "(SELECT b.ccodedesc FROM cmcodemst b WHERE b.cflg='US' and refuser.CNTMGR= b.CCODENO) cntmgr_user_name, "
                getuser += "a.centryuser,a.CPWD_NEVEREXPIRES,a.cpasswordchanged,a.dpwd_chg,"
                getuser += "SELECT "
                getuser += "refuser.coauser, "
                getuser += "refuser.cfname cnuname as uname, "
                getuser += "decode(a.NUPD, '1', 'Deactive', 'Active') status, "
                getuser += "refuser.ccontactnumber as umobile_number, "
                getuser += "refuser.cmac_addr, "
                getuser += "(select ccodeno, ccodedesc from cmcodemst where CFLG = 'UROLE' "
                getuser += "and ccodeno = refuser.crole) as user_role, "
                getuser += "a.nupd, refuser.cunitcode,a.crole "
                getuser += "FROM tbuser00 refuser, tbuser00 a "
                getuser += "where refuser.coauser = a.coauser(+) "
                getuser += ""

            Case 9
                getuser = ""
                ' The (+) is Oracle's outer-join marker, so a refuser row is kept even when a has
                ' no matching coauser; a.crole is then null. Both sides read tbuser00, filtered to
                ' the one user.
                getuser += "SELECT refuser.coauser, refuser.cunitcode, a.crole FROM tbuser00 refuser, tbuser00 a where refuser.coauser = a.coauser(+) "
                getuser += "and refuser.coauser = '" & tccondition & "'"

            Case 10 'Billing

                getuser = ""
                getuser = getuser & "select distinct a.coauser AS userid,nvl(a.as_pwd,'<DEFAULT_PASSWORD>') as passwd,NULL AS rowguid,a.crole from tbuser00 a,tbrole00 b where  a.coauser='" & tccondition & "'"

            Case 11
                ' SYS_GUID yields a new identifier for every returned row; isactive is the
                ' constant '1'.
                getuser = "select '' AS userid,'1' as isactive,SYS_GUID() AS rowguid,a.crole from tbuser00 a,tbrole00 b where  a.coauser='" & tccondition & "'"
            Case 12
                getuser = ""
                getuser = getuser & "select distinct a.coauser AS userid,nvl(a.as_pwd,'<DEFAULT_PASSWORD>') as passwd,NULL AS rowguid,a.crole from tbuser00 a,tbrole00 b where  a.coauser='" & tccondition & "'"

            Case 13
                'validate the user
                getuser = ""
                ' Same opening text as selector 1.
                getuser += "MERGE INTO tbuser000e u USING ("
                getuser += "SELECT coauser, cunitcode "
                getuser += "FROM TBUSER00 "

        End Select

        ' Only one exact flag value, compared case-sensitively, turns on this step. The default
        ' "0" or any other value returns the plain SQL.
        If gcKSINSQL = "JDOE" Then

            RandomNum = CStr(Rnd())
            getuser += " /*" & RandomNum
            ' The readable statement is logged before encryption, and the encrypted form after it.
            Logger.WriteLog(LogCategory.Debug, "Actual getuserFunction" & getuser)
            getuser = CommonCryptoEngine.EncryptSql(getuser, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted getuserFunction" & getuser)
        End If

    End Function

    ''' <summary>
    ''' Returns menu-level SQL for a selector; any value without a filled case returns the empty
    ''' string.
    ''' </summary>
    Public Function getuserMenulevel(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = "0") As String
        getuserMenulevel = String.Empty
        If tccondition IsNot Nothing Then tccondition = tccondition.Replace("'", "''")
        Select Case tnAngleselection
            Case 1

                getuserMenulevel = ""
                getuserMenulevel += "SELECT UPPER(page_control.Menu_display) name, "
                getuserMenulevel += "page_control.page_code id, "
                getuserMenulevel += "page_control.menulevel menulevel"
                getuserMenulevel += " from tbuser00 cb,ldccmui_privilege e,ldccmui_page_control page_control where cb.coauser='" & tccondition & "' " & _
                                    "and cb.crole=e.role_code and e.page_code=page_control.id and page_control.status='Y' and nvl(e.READ_WRITE,'E')='N' and e.role_code<>'SO'"
                ' Grouping on every selected column collapses a page reached through several
                ' privilege rows into one row. Ordering by menulevel lists the levels in ascending
                ' order.
                getuserMenulevel += " group by Menu_display,page_control.page_code,page_control.menulevel order by page_control.menulevel"
            Case 2
                getuserMenulevel = ""
                getuserMenulevel += "SELECT  '' ref_id, "
                getuserMenulevel += " '' pagedesription,"
                getuserMenulevel += "SYS_GUID() rowguid "
            Case 3
                getuserMenulevel = ""
                ' Looks up one user's id, password (the literal when null) and role from tbuser00
                ' alone. With no second table, rows don't repeat and no DISTINCT is used.
                getuserMenulevel += " select c.coauser userid,nvl(c.as_pwd,'<DEFAULT_PASSWORD>') passwd,NULL rowguid,c.crole"
                getuserMenulevel += " from  tbuser00 c"
                getuserMenulevel += " where  c.coauser='" & tccondition & "'"
                getuserMenulevel += ""
            Case 4

        End Select
        ' Same tag, log and encrypt step as in getuser, including its log labels.
        If gcKSINSQL = "JDOE" Then

            RandomNum = CStr(Rnd())
            getuserMenulevel += " /*" & RandomNum
            Logger.WriteLog(LogCategory.Debug, "Actual getuserFunction" & getuserMenulevel)
            getuserMenulevel = CommonCryptoEngine.EncryptSql(getuserMenulevel, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted getuserFunction" & getuserMenulevel)
        End If

    End Function

    ''' <summary>
    ''' Returns role SQL for a selector. Selectors 3 and 6 never use tccondition and cover every
    ''' user or every role.
    ''' </summary>
    Public Function getuserrole(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tccondition As String, Optional ByVal gcKSINSQL As String = "0") As String
        getuserrole = String.Empty
        If tccondition IsNot Nothing Then tccondition = tccondition.Replace("'", "''")
        Select Case tnAngleselection
            Case 1
                getuserrole = ""
                getuserrole += "select a.crole, b.cdesc as RoleDescription, "
                getuserrole += "page_control.menulevel, "
                getuserrole += "NULL rowguid, "
                getuserrole += "round(DBMS_RANDOM.VALUE (100000000, 1000000000),0) loginid  "
                getuserrole += " from tbuser00 cb,ldccmui_privilege e,ldccmui_page_control page_control where cb.coauser='" & tccondition & "' " & _
                        "and cb.crole=e.role_code and e.page_code=page_control.id and page_control.status='Y' and nvl(e.READ_WRITE,'E')='N' and e.role_code<>'SO'"
                getuserrole += ") mnu"

            Case 2
                'validate the user
                getuserrole = ""
                ' Reads the user's role code from tbuser00ou and maps it to its description
                ' through cmcodemst rows flagged 'UROLE'.
                getuserrole = getuserrole & "select user_role.ccodeno roleid,user_role.ccodedesc as rolename from tbuser00ou role,cmcodemst user_role  where role.crole=user_role.ccodeno and  user_role.cflg='UROLE' and role.coauser='" & tccondition & "'"

            Case 3

                getuserrole = ""
                ' There is no join condition between a and b, so every user's role code pairs with
                ' every tbrole00 description.
                getuserrole += "select a.crole RoleUID, b.cdesc as RoleDescription, NULL AS rowguid from tbuser00 a,tbrole00 b"

            Case 4
                getuserrole = ""
                ' Lists the page codes and menu level ids held in LDCCMUI_USER_PRIVILEGE for the
                ' one user.
                getuserrole = getuserrole & " select page_code page_code, coauser, menu_levelid as menu_level_id From LDCCMUI_USER_PRIVILEGE where coauser='" & tccondition & "'"
            Case 5
                getuserrole = ""
                getuserrole += "select a.CROLE, b.cdesc as RoleDescription, "
                getuserrole += "page_control.menulevel, "
                getuserrole += "NULL rowguid, "
                getuserrole += "round(DBMS_RANDOM.VALUE (100000000, 1000000000),0) loginid  "
                getuserrole += " from tbuser00 cb,ldccmui_privilege e,ldccmui_page_control page_control where cb.coauser='" & tccondition & "' " & _
                        "and cb.crole=e.role_code and e.page_code=page_control.id and page_control.status='Y' and nvl(e.READ_WRITE,'E')='N' and e.role_code<>'SO'"
                getuserrole += ") mnu"


            Case 6 'Billing
                getuserrole = ""
                ' Lists every role code and name flagged 'UROLE', whatever the user.
                getuserrole += "select user_role.ccodeno as roleid, user_role.ccodedesc as rolename from  cmcodemst user_role where  user_role.cflg='UROLE'"

            Case 7


        End Select

        ' Same optional tag, log and encrypt step as the other two functions. It overwrites
        ' RandomNum on each call.
        If gcKSINSQL = "JDOE" Then

            RandomNum = CStr(Rnd())
            getuserrole += " /*" & RandomNum
            Logger.WriteLog(LogCategory.Debug, "Actual getuserFunction" & getuserrole)
            getuserrole = CommonCryptoEngine.EncryptSql(getuserrole, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "Encrypted getuserFunction" & getuserrole)
        End If


    End Function

#End Region

End Class
