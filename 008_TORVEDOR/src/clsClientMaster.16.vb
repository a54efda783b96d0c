' Builds Oracle SQL text for client intimation logs, SIP and investment lookups, and recent income
' summaries, and returns it to the caller without running it. getClientintimation picks one
' statement by a numeric selector. getincomedetails builds one filtered query from a day count and
' two substring filters. Both methods end the same way: when gcksinsql equals ksinsql, they append
' a comma and a random number, log the text, encrypt it with psr and log it again. On an exception
' both hand it to the connection's catchoperation and return Nothing, because the result is never
' assigned.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Partial Public Class clsClientMaster

    ''' <summary>
    ''' Selectors 3 and 7 build inserts and the others build selects. A selector outside 1 to 8
    ''' leaves lcsql empty, so the result is "" or, on the encrypt path, just a comma and a random
    ''' number. Every caller value put between quotes has each ' doubled first, so O'Brien becomes
    ''' O''Brien.
    ''' </summary>
    Public Function getClientintimation(loclsconnect As clsconnection, tnAngleselection As Integer, tcoption As String, tccommnumber As String, tcemailaddress As String, tcbody As String, tcuserid As String, tcmobileno As String, Optional gcksinsql As String = Nothing) As String
        Try
            Dim lcsql As String = String.Empty
            ' Logs the method name and selector before building, so each log entry shows which
            ' statement variant was requested.
            loclsconnect.WriteLog("Current Class Function : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " with condition type: " + CStr(tnAngleselection))
            Select Case tnAngleselection
                Case 1
                    ' Lists the log rows newest first with dates as dd/mm/yyyy. The decode shows
                    ' activityname, and falls back to templatename when activityname is null.
                    lcsql = "select autoid,to_char(intimationdate,'dd/mm/yyyy') as intimationdate,remark, "
                    lcsql += " externalcontact,internalcontact, decode(activityname,null,templatename,activityname)  Templatename,templateid,activityname from a_intimations_log where userid='' order by intimationdate desc"
                Case 2
                    ' Only "P" adds a real policylegalvspremdate column; any other option returns
                    ' that column as an empty literal, so both variants keep the same column list.
                    If tcoption = "P" Then
                        lcsql = ""
                        ' The inner emailid is 1 when a client has no log row (null writtendate)
                        ' and 0 otherwise. Summing it per group counts the clients never written
                        ' to. "order by 11" sorts on the eleventh select column, emailid, so those
                        ' clients come first.
                        lcsql += "select commnumber,firmnumber,firmname,firstname,secondname,clientstatus,clienttype,firstline,secondline,to_char(intimationdate,'dd/mm/yyyy') as intimationdate,sum(emailid) as emailid,Row_Number() OVER (PARTITION BY commnumber  ORDER BY emailid desc) AS rownumberid,"
                        ' policylegalvspremdate is empty when lpremium is null. Otherwise it is
                        ' the latest policyto_leg per comm number, or the latest policyto when the
                        ' formatted legal date is empty. The union adds a_shares rows as
                        ' 'Corporate' for comm numbers of active clients, and the (+) outer join
                        ' keeps clients with no log row.
                        lcsql += "to_char(max(policylegalvspremdate),'dd/mm/yyyy') as policylegalvspremdate from (select a_clients.commnumber,a_clients.firmnumber,a_clients.accountnumber,a_clients.firmname,a_clients.firstname,a_clients.secondname,a_clients.clientstatus,a_clients.clienttype,a_clients.firstline,a_clients.secondline,a_intimations_log.writtendate,decode(a_intimations_log.writtendate,null,1,0) as emailid,decode(lpremium,null,'',decode(to_char(policyto_leg,'dd/mm/yyyy'),'',max(policyto) OVER (PARTITION BY a_clients.commnumber),max(policyto_leg) OVER (PARTITION BY a_clients.commnumber))) as policylegalvspremdate,a_intimations_log.intimationdate from (select distinct commnumber,firmnumber,accountnumber,firmname,firstname,secondname,policyto_leg, clientstatus,clienttype,firstline,secondline from a_clients where userid='' and a_clients.clientstatus='Active' and nvl(a_clients.noemailoptout,'N') <> 'Y' union  all  select comm_number as commnumber,'' as firmnumber,accountnumber,custname as firmname,custname as firstname,'' as secondname,policyto_leg,clientstatus,'Corporate' as clienttype,'' as firstline,'' as secondline  from a_shares where comm_number in (select distinct commnumber from a_clients where userid='' and a_clients.clientstatus='Active')) a_clients ,a_intimations_log where a_intimations_log.commnumber(+)=a_clients.commnumber  order by decode(external_email|| internal_email,null,'',1) desc,a_intimations_log.intimationdate desc) where rownumberid = 1 group by commnumber,firmnumber,firmname,firstname,secondname,clientstatus,clienttype,firstline,secondline,intimationdate order by 11 desc"
                    Else
                        lcsql = ""
                        lcsql += "select commnumber,firmnumber,firmname,firstname,secondname,clientstatus,clienttype,firstline,secondline,to_char(intimationdate,'dd/mm/yyyy') as intimationdate,sum(emailid) as emailid,Row_Number() OVER (PARTITION BY commnumber  ORDER BY emailid desc) AS rownumberid,"
                        ' This is the same shape as the "P" query without the policy-date columns;
                        ' it still unions a_shares holders and outer-joins the log.
                        lcsql += "'' as policylegalvspremdate from (select a_clients.commnumber,a_clients.firmnumber,a_clients.accountnumber,a_clients.firmname,a_clients.firstname,a_clients.secondname,a_clients.clientstatus,a_clients.clienttype,a_clients.firstline,a_clients.secondline,a_intimations_log.writtendate,decode(a_intimations_log.writtendate,null,1,0) as emailid,a_intimations_log.intimationdate from (select distinct commnumber,firmnumber,accountnumber,firmname,firstname,secondname, clientstatus,clienttype,firstline,secondline from a_clients where userid='' and a_clients.clientstatus='Active' and nvl(a_clients.noemailoptout,'N') <> 'Y' union  all  select comm_number as commnumber,'' as firmnumber,accountnumber,custname as firmname,custname as firstname,'' as secondname,clientstatus,'Corporate' as clienttype,'' as firstline,'' as secondline  from a_shares where comm_number in (select distinct commnumber from a_clients where userid='' and a_clients.clientstatus='Active')) a_clients ,a_intimations_log where a_intimations_log.commnumber(+)=a_clients.commnumber  order by decode(external_email|| internal_email,null,'',1) desc,a_intimations_log.intimationdate desc) where rownumberid = 1 group by commnumber,firmnumber,firmname,firstname,secondname,clientstatus,clienttype,firstline,secondline,intimationdate order by 11 desc"
                    End If
                Case 3
                    ' Writes an e-mail intimation stamped with sysdate, with the address as the
                    ' external contact. The mobile insert under selector 7 differs only in the
                    ' contact value and in its literals '10', '1' and 'Mobile'.
                    lcsql = "insert into a_intimations_log(commnumber,intimationdate,externalcontact,internalcontact,writtendate,returnmsg,returnid,templatename,userid,feststate) values ('" & Replace(tccommnumber, "'", "''") & "',sysdate,'" & Replace(tcemailaddress, "'", "''") & "','" & 0 & "','" & Replace(tcbody, "'", "''") & "','" & 0 & "','0','" & Replace(tcuserid, "'", "''") & "','')"
                Case 4
                    lcsql = ""
                    ' Wraps the aggregate so the latest income date can also be shown as
                    ' dd-MON-yyyy while every aggregate column is still returned through t.*.
                    lcsql += "select to_char(t.sia,'dd-MON-yyyy') as lastincday,t.* from ("
                    ' Works on rows where whethersipcollected is 0. siamount sums their sipamount,
                    ' trnscount counts them, and sia is their latest income date, grouped per
                    ' account and monthly amount.
                    lcsql += "select sum(b.whethersipcollected) as siacount,sum(case when b.whethersipcollected=0 then "
                    lcsql += "b.sipamount else 0 end) as siamount,max(lastincomedate) as sia,monthlyamount as curinvestamt,"
                    lcsql += "count(*) as trnscount,a.accountnumber from m_sip_mf a,sip_mast_trans_recd b where a.clientcode=b.accountnumber "
                    ' A SIP master row matches a transaction only when its scheme code, buy/sell
                    ' flag and closure flag joined together equal the transaction's scheme code
                    ' and the SIP ids are equal.
                    lcsql += "and a.schemecode||a.buysell||a.buysellclosure=b.schemecode and a.sipid=b.siptnxid and b.whethersipcollected=0 group by a.accountnumber,monthlyamount) t"
                Case 5
                    lcsql = ""
                    lcsql += "select Distinct a_shares.companyname,  "
                    ' A null picabbr becomes 'MF'. 'INE' is shown as 'ETF' and takes scripname as
                    ' its display name, while other types take bsestatename.
                    lcsql += "CASE WHEN nvl(picabbr,'MF')='INE' THEN 'ETF' ELSE nvl(picabbr,'MF') END  as picabbr,"
                    lcsql += "CASE WHEN nvl(picabbr,'MF')='INE' THEN nvl(scripname,'') ELSE nvl(a_masters.bsestatename,'') END  as bsestatename,"
                    lcsql += "m_sip_trans.schemecode ,m_sip_mf.isin, m_sip_trans.buysellflag,Last_Date(m_sip_trans.sipmonth) curmonth,"
                    ' nvl(monthlyamount/1000,0)*1000 returns the amount unchanged, for example
                    ' 2500/1000 = 2.5 and 2.5*1000 = 2500. A null amount becomes 0 instead of
                    ' null.
                    lcsql += "nvl(m_sip_mf.monthlyamount/1000,0)*1000 as monthlyamount,m_sip_trans.instdate,picabbr ,orderno,m_sip_mf.clientcode as accountnumber,remark,m_sip_mf.sipid "
                    lcsql += "from m_sip_mf,m_sip_trans ,a_masters,a_shares "
                    ' A null cessation date is treated as 31-Dec-3999, so open-ended SIPs always
                    ' pass the not-yet-ceased test.
                    lcsql += "where  nvl(m_sip_mf.cessationdate,'31-Dec-3999')>sysdate and "
                    lcsql += "m_sip_mf.buysell=m_sip_trans.buysellflag and  m_sip_mf.sipid=m_sip_trans.sipid "
                    ' Keeps only transactions whose order status is 'A' and whose cancel flag is
                    ' null or 'X'. nvl maps a null status to 'X', so rows with no status are
                    ' dropped.
                    lcsql += "and nvl(m_sip_trans.orderstatus,'X')='A' and  nvl(m_sip_trans.canceledflag,'X')='X' and "
                    lcsql += "nvl(m_sip_mf.schemecode,a_masters.schemecode)=a_masters.schemecode   and  m_sip_mf.clientcode=a_shares.accountnumber "
                    ' Here tcuserid is matched against the SIP client code, not a user id column.
                    lcsql = lcsql + "and m_sip_mf.clientcode='" + Replace(tcuserid, "'", "''") + "'"
                Case 6
                    lcsql = ""
                    ' Groups log rows per template and comm number, with the client's account
                    ' numbers joined by '|'. The firm column becomes "firmname - firmnumber", or
                    ' empty when both parts are null, and clients who opted out of e-mail are
                    ' excluded.
                    lcsql += "SELECT  Max(a_intimations_log.activityname) as activityname, max(a_intimations_log.bulkeligible) as bulkeligible,max(a_intimations_log.bulkeligiblesms) as bulkeligiblesms,"
                    lcsql += " a_intimations_log.templateid AS templateid, a_intimations_log.commnumber as commnumber, decode(a_clients.firmname || ' ' || a_clients.firmnumber,null,'',a_clients.firmname || ' - ' || a_clients.firmnumber) "
                    lcsql += "AS firmnumber,a_clients.firstname as firstname,'' as secondname,listagg(a_clients.accountnumber, '|') within group (order by a_clients.commnumber) as accountnumber, a_intimations_log.clientstatus AS clientstatus,"
                    lcsql += " a_intimations_log.clienttype AS clienttype, a_clients.firstline AS firstline, a_clients.secondline AS secondline, "
                    lcsql += " to_char(max(a_intimations_log.intimationdate),'dd/mm/yyyy') AS intimationdate, sum(emailid) as emailid, "
                    lcsql += " Row_Number() OVER (PARTITION BY a_intimations_log.commnumber  ORDER BY a_intimations_log.intimationdate desc) AS rownumberid, '' AS policylegalvspremdate  FROM ( SELECT Max(word) as activityname, activity,  max(decode(word,feedbackque,lastrightans,'')) bulkeligible, max(decode(word,feedbackque,decode(lastrightans,'Y','R','N'),'')) bulkeligiblesms  from a_feedback_option_master where activitycode= '' group by A_activity_master.activitycode,A_activity_master.activityname ) a_activity_master,  a_clients, a_intimations_log  WHERE a_activity_master.activityname = a_intimations_log.activityname AND a_intimations_log.commnumber = a_clients.commnumber  AND a_intimations_log.userid = a_clients.userid AND  NVL(a_clients.noemailoptout, 'N') <> 'Y' AND  a_clients.userid = '' group by a_intimations_log.templateid ,a_intimations_log.clientstatus, a_clients.firmname,a_intimations_log.clienttype, a_clients.firstname,  a_clients.firmnumber, a_clients.firstline, a_clients.secondline, a_intimations_log.commnumber "
                    ' Groups where the external and internal e-mail values are present come first,
                    ' then the most recent intimation date.
                    lcsql += " order by decode(sum(a_intimations_log.external_email|| a_intimations_log.internal_email),0,'',1) desc, max(a_intimations_log.intimationdate) desc "
                Case 7
                    ' Writes a mobile intimation: the mobile number goes where the e-mail insert
                    ' puts the address, and the last value is 'Mobile'.
                    lcsql = "insert into a_intimations_log(commnumber,intimationdate,externalcontact,internalcontact,writtendate,returnmsg,returnid,templatename,userid,feststate) values ('" & Replace(tccommnumber, "'", "''") & "',sysdate,'" & Replace(tcmobileno, "'", "''") & "','" & 10 & "','" & Replace(tcbody, "'", "''") & "','" & 1 & "','0','" & Replace(tcuserid, "'", "''") & "','Mobile')"
                Case 8
                    lcsql = ""
                    ' This is the SMS counterpart of selector 6. Clients are limited to 'Active'
                    ' ones without an SMS opt-out, and intimationdate is also a grouping key.
                    lcsql += "SELECT  Max(a_intimations_log.activityname) as activityname, max(a_intimations_log.bulkeligible) as bulkeligible,max(a_intimations_log.bulkeligiblesms) as bulkeligiblesms,"
                    lcsql += " a_intimations_log.templateid AS templateid, a_intimations_log.commnumber as commnumber, decode(a_clients.firmname || ' ' || a_clients.firmnumber,null,'',a_clients.firmname || ' - ' || a_clients.firmnumber) "
                    lcsql += "AS firmnumber,a_clients.firstname as firstname,'' as secondname,listagg(a_clients.accountnumber, '|') within group (order by a_clients.commnumber) as accountnumber, a_intimations_log.clientstatus AS clientstatus,"
                    lcsql += " a_intimations_log.clienttype AS clienttype, a_clients.firstline AS firstline, a_clients.secondline AS secondline, "
                    lcsql += " to_char(max(a_intimations_log.intimationdate),'dd/mm/yyyy') AS intimationdate, sum(emailid) as emailid, "
                    lcsql += " Row_Number() OVER (PARTITION BY a_intimations_log.commnumber  ORDER BY a_intimations_log.intimationdate desc) AS rownumberid  FROM (SELECT a_clients.accountnumber,a_clients.commnumber,a_clients.userid,a_clients.firmnumber, a_clients.firmname, a_clients.firstname, a_clients.secondname,  a_clients.policyto_leg,a_clients.clientstatus, a_clients.clienttype, a_clients.firstline, a_clients.secondline FROM a_clients WHERE a_clients.userid = '' AND a_clients.clientstatus IN ('Active') AND NVL(a_clients.nosmsoptout, 'N') <> 'Y' ) a_clients, a_intimations_log  WHERE a_intimations_log.commnumber = a_clients.commnumber AND a_intimations_log.userid =''group By a_intimations_log.templateid ,a_intimations_log.clientstatus, a_clients.firmname,a_intimations_log.clienttype, a_clients.firstname,  a_clients.firmnumber, a_clients.firstline, a_clients.secondline, a_intimations_log.commnumber,a_intimations_log.intimationdate"
                    lcsql += " order by decode(sum(a_intimations_log.external_email|| a_intimations_log.internal_email),0,'',1) desc, max(a_intimations_log.intimationdate) desc "
            End Select

            ' On this path the SQL is changed in place: Rnd() gives a Single from 0 up to but not
            ' including 1, a comma and that number are appended, and the text is logged before and
            ' after encryption with psr.
            If gcksinsql = ksinsql Then
                randomnum = Rnd()
                lcsql = lcsql + "," & randomnum
                Logger.WriteLog(LogCategory.Common, "insert-siub-query 1167 line:" + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, psr)
                Logger.WriteLog(LogCategory.Common, "insert-siub-query 1169 line:" + lcsql)
            End If
            ' Assigning the function name sets the return value. This line is reached only when
            ' building succeeds.
            getClientintimation = lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

    ''' <summary>
    ''' Finds clients whose latest SIP or lumpsum income entry, in MF or ETF, is exactly tntotaldays
    ''' old, optionally narrowed by firm number and client type. With no As clause the function's
    ''' return type is Object.
    ''' </summary>
    Public Function getincomedetails(loclsconnect As clsconnection, tntotaldays As Integer, tcclientstatus As String, tcfirmnumber As String, Optional gcksinsql As String = Nothing)
        Dim lcsql As String = ""
        Try
            lcsql = "Select * from ("
            lcsql += "select b.commnumber,b.misdesc,b.misdate,amount,a.firmname,a.clienttype,a.firstname,firmnumber,firstline,secondline,dealer_flag "
            ' totalcount is the number of whole days between now and the entry date, for example 7
            ' for an entry dated a week before today.
            lcsql += "from ( Select trunc(sysdate-misdate) as totalcount, a_mis_client_summary.*, "
            ' Row_Number per comm number, ordered by newest misdate, lets the outer filter keep
            ' one row per client. Amounts come from the sum of misamt per client and description,
            ' counted from the fixed start date onward.
            lcsql += "Row_Number() OVER (PARTITION BY commnumber  ORDER BY misdate desc) AS rownumberid  from (select distinct"
            lcsql += " commnumber,max(misdate) as misdate,misdesc,sum(misamt) as amount from a_mis_client_summary where"
            lcsql += " misdate>=to_date('01-10-2021','dd-mm-yyyy') and misdesc in('Sip ETF','SIP MF','Lumpsum ETF','Lumpsum MF') group by commnumber,misdesc order by misdate desc"
            lcsql += " ) a_mis_client_summary )b,a_clients a where a.commnumber=b.commnumber "
            ' Rows that sum to zero are dropped, so a client whose entries cancel out is not
            ' listed.
            lcsql += "and rownumberid = 1 and amount<>0 order by b.misdate desc"
            lcsql = lcsql + ") where totalcount = " & tntotaldays & " and totalcount = " & tntotaldays & " "
            ' Both filters are substring LIKE matches: an empty argument becomes '%%', which
            ' matches any non-null value. tcclientstatus is compared with clienttype, not
            ' clientstatus.
            lcsql = lcsql + "and firmnumber like '%" & Replace(tcfirmnumber, "'", "''") & "%'"
            lcsql += " and "
            lcsql = lcsql + "clienttype like '%" & Replace(tcclientstatus, "'", "''") & "%'"

            ' This is the same optional random suffix, logging and encryption step as in
            ' getClientintimation.
            If gcksinsql = ksinsql Then
                randomnum = Rnd()
                lcsql = lcsql + "," & randomnum
                Logger.WriteLog(LogCategory.Common, "insert-siub-query 1167 line:" + lcsql)
                lcsql = CommonCryptoEngine.EncryptSql(lcsql, psr)
                Logger.WriteLog(LogCategory.Common, "insert-siub-query 1169 line:" + lcsql)
            End If

            getincomedetails = lcsql
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
