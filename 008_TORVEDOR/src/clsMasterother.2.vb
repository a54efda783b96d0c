' Builds Oracle SQL text for ECS mandate and bill-category lookups, choosing the statement from a
' numeric selection and splicing in the caller's id after trimming it and doubling its single
' quotes. Neither function runs the query; each only returns text, and a selection with no
' matching case leaves that text empty. Most mandate selections join client, bank-account and
' depository tables with Oracle (+) outer joins, and rank a client's bank accounts with ROW_NUMBER
' to build a sequence column. Both functions end with the same step: when gcKSINSQL equals the
' shared constant, a random suffix is appended and the text is logged, encrypted and logged again.
Imports CCMService.Common
Partial Public Class clsMasterother


    ''' <summary>
    ''' Returns SQL for one of thirteen selections; dptype only matters for selections 5 and 13.
    ''' BOID is trimmed and quote-doubled before use, so " 12'3 " becomes '12''3' inside the
    ''' literal. Selections that read BOID call BOID.Trim, so passing Nothing there raises
    ''' NullReferenceException; selections 1, 2, 6, 7 and 9 never touch it.
    ''' </summary>
    Public Function getECSMandate(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal dptype As String, ByVal BOID As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starts empty, so a selection outside 1 to 13, or selection 5 with a dptype other than
        ' "CDSL" or "NSDL", reaches the final step with no SQL text.
        Dim lcSQL As String = String.Empty

        ' Every case first resets lcSQL and then appends to it, so no text from a previous case
        ' can leak into the result.
        Select Case tnAngleselection
            ' Returns a constant 'Y' in column ECS__ECSENABLE for each matching dp_mstr row; an
            ' empty result set means the check did not pass.
            Case 1
                lcSQL = ""
                lcSQL = lcSQL & "select  'Y' ECS__ECSENABLE from dp_mstr where dpam_id in (select dpam_id from dp_acct_mstr where dpam_bbk_id='' ) AND DPAM_STAT_CODE=''"
            ' Differs from selection 1 only in that the inner dp_acct_mstr lookup also filters on
            ' dpam_stat_code.
            Case 2
                lcSQL = ""
                lcSQL = lcSQL & "select  'Y' ECS__ECSENABLE from dp_mstr where dpam_id in (select dpam_id from dp_acct_mstr where dpam_bbk_id='' AND dpam_stat_code='')  AND DPAM_STAT_CODE=''"
            ' Produces one row per bank account of the BO id, with a computed sequence column and
            ' the ECS_ACTIVE_CHK flag that selections 4, 5 and 11 also produce.
            Case 3
                lcSQL = ""
                lcSQL = lcSQL & "SELECT Clim_Mstr__CLIMMICR                               AS  Clim_Mstr__CLIMMICR          , " & vbNewLine
                ' The scalar subquery maps the depository's configuration value: 'E' gives
                ' 'CDSLENABLE', and any other value, including NULL, gives 'NSDLENABLE'.
                lcSQL = lcSQL & "( select decode(DMNT_CONF_VAL,'E','CDSLENABLE','NSDLENABLE') from dmnt_dp_mstr where dmnt_cd=(select dpam_depository_cd NSDL_CDSL from   dp_mstr  where dpam_id= )  AND DMNT_CONF_ID='1502')                 AS ECS_ACTIVE_CHK , " & vbNewLine
                ' Accounts flagged 'Y' for MICR printing take their ROW_NUMBER rank (0 if there is
                ' none); other accounts take their stored bank sequence, or 100000 when that is
                ' NULL, which places them after any ranked account.
                lcSQL = lcSQL & "DECODE(CABM_ECS_PRINT_MICR_YN,'Y',NVL((srno),0),NVL((bank_seq),100000))     AS  Acct_Bank_Dtls__ABDTLSEQ     , " & vbNewLine
                lcSQL = lcSQL & "Clim_Mstr__CLIMNAME                         AS  Clim_Mstr__CLIMNAME          , " & vbNewLine
                lcSQL = lcSQL & "  acct_Bank_Dtls__ABDTLSCNO                   AS  Acct_Bank_Dtls__ABDTLSCNO    , " & vbNewLine
                lcSQL = lcSQL & "   CABM_BANK_BRNCH                                AS  Brmast__BMPLADDRS            , " & vbNewLine
                lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSACTP                  AS  Acct_Bank_Dtls__ABDTLSACTP   , " & vbNewLine
                lcSQL = lcSQL & "Clim_Mstr__CLIMPAN                          AS  Clim_Mstr__CLIMPAN           , " & vbNewLine
                lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSOBTP                  AS  Acct_Bank_Dtls__ABDTLSOBTP   , " & vbNewLine
                lcSQL = lcSQL & "NVL(CABM_EMAIL_ID,' ')                      AS  Acct_Bank_Dtls__EMAILHDR     , " & vbNewLine
                lcSQL = lcSQL & "Dp_Acct_Mstr__EMAILID                       AS  EmailId                       " & vbNewLine
                ' The inline view ranks, per client, only bank accounts whose deleted indicator is
                ' '1' or NULL and whose print flag is 'Y'. Ranks restart at 1 for each
                ' CABM_CLIENT_ID and follow CABM_id, with the default flag only breaking ties.
                lcSQL = lcSQL & "FROM Clim_Mstr,Acct_Bank_Dtls,Dp_Acct_Mstr,Client_Bank_Accounts, (SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  FROM CLIENT_Bank_ACCOUNTS,Client_Accounts,Dp_Acct_Mstr  WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND CACCT_DPAM_ID = DPAM_ID AND DPAM_ID = "
                ' NVL makes a NULL deleted indicator count as '1' and a NULL print flag count as
                ' 'N', so unflagged accounts never get a rank.
                lcSQL = lcSQL & " AND NVL(cabm_ecs_deleted_ind,'1') = '1' AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' ) Micrcodesort    " & vbNewLine
                ' The outer joins CLIMID = CLID(+) and Aid(+)=CABM_ID keep bank accounts that are
                ' missing from the ranking view; for those rows srno is NULL, so the DECODE above
                ' falls back to the stored sequence.
                lcSQL = lcSQL & "WHERE Acct_Bank_Dtls__CLIMACNO = Clim_Mstr__CLIMACNO(+)                          AND CABM_CACCT_INTERNAL_NO = ABDTLS_CABM_ID(+)                   AND Dp_Acct_Mstr__DPAMID = '" & BOID.Trim.Replace("'", "''") & "'                 AND Acct_Bank_Dtls__ABDTLSECNO =   0 AND CLIMID = CLID(+)  AND Aid(+)=CABM_ID"


            ' A grouped variant that adds a constitution code and the depository type as CDSLNSDL,
            ' and returns one row per distinct combination of the grouped columns.
            Case 4
                lcSQL = ""
                lcSQL = lcSQL & "SELECT set_Cons_Mstr__CONSCODE                                AS  set_Cons_Mstr__CONSCODE , " & vbNewLine
                lcSQL = lcSQL & "( select decode(DMNT_CONF_VAL,'E','CDSLENABLE','NSDLENABLE') from dmnt_dp_mstr where dmnt_cd=(select dpam_depository_cd NSDL_CDSL from   dp_mstr  where dpam_id=)  AND DMNT_CONF_ID='1502')                 AS ECS_ACTIVE_CHK , " & vbNewLine
                ' Same rule as selection 3: a ranked MICR-print account gets srno or 0, anything
                ' else gets ABDTLSEQ or 100000.
                lcSQL = lcSQL & "DECODE(CABM_ECS_PRINT_MICR_YN,'Y',NVL(srno,0),NVL(ABDTLSEQ,100000))      AS  ABDTLSEQ , " & vbNewLine
                lcSQL = lcSQL & "CLIMNAME                                                      AS  CLIMNAME , " & vbNewLine
                lcSQL = lcSQL & "abdtlscno                                                      AS  abdtlscno , " & vbNewLine
                lcSQL = lcSQL & "CABM_BANK_BRNCH                                                AS  bank_branch      , " & vbNewLine
                lcSQL = lcSQL & "abdtlsactp                                                    AS  abdtlsactp , " & vbNewLine
                lcSQL = lcSQL & "CLIMPAN                                                       AS  CLIMPAN , " & vbNewLine
                lcSQL = lcSQL & "abdtlsobtp                                                    AS  abdtlsobtp , " & vbNewLine
                ' MAX collapses the e-mail ids of rows that fall into one group into a single
                ' value, so extra e-mail rows do not add output rows.
                lcSQL = lcSQL & "max(cabm_email_id)                                                AS emailid      , " & vbNewLine & vbNewLine
                lcSQL = lcSQL & "CABM_DP_TYPE                                                  AS  CDSLNSDL " & vbNewLine
                ' The CASE derives set_Cons_Mstr__CONSCODE from the account group's OCM_VALUE:
                ' text containing HUF gives '2', text containing CORPO or one of the listed
                ' institution names gives '3', exactly 'JOINT' gives '4', and anything else gives
                ' '1'. For example, 'BANK' maps to '3' and 'INDIVIDUAL' to '1'. Inside LIKE, '%%'
                ' matches the same as a single '%'.
                lcSQL = lcSQL & "FROM (select CACCT_CLIM_ACCNO,CACCT_DPAM_ID, CACCT_INTERNAL_NO,(SELECT CASE WHEN trim(OCM_VALUE) like '%%HUF%%' THEN '2' WHEN trim(OCM_VALUE) like '%%CORPO%%' OR OCM_VALUE in ('BANK','COMPANY','BODY CORPORATE','INSURANCE COMPANY','TRUST ACCOUNT','NON GOVERNMENTAL','DERIVATIVES (OTHER THAN EQUITY)','FOREIGN FUND     INVESTORS/INSTITUTION') THEN '3' WHEN trim(OCM_VALUE) = 'JOINT' THEN '4'  ELSE '1' END FROM ONLINE_CODE_MSTR WHERE  OCM_KEY LIKE '1200%%ACC%%' AND CACCT_ACCOUNT_GROUP=OCM_ID(+))  set_Cons_Mstr__CONSCODE, CACCT_CCM_CODE from Client_Accounts WHERE CACCT_DELETED_IND=1 AND CACCT_DPAM_ID =  and CACCT_CLIM_ACCNO='' ) ClientAccounts, Clim_Mstr,acct_bank_dtls,set_cons_mstr,CCM_MSTR,Client_Bank_Accounts, (SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  FROM CLIENT_Bank_ACCOUNTS,Client_Accounts  WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND CACCT_DPAM_ID =  and CACCT_CLIM_ACCNO=''  AND NVL(cabm_ecs_deleted_ind,'1') = '1' AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' )       " & vbNewLine
                lcSQL = lcSQL & "WHERE           CACCT_CLIM_ACCNO  = acct_CLIMACNO(+)                     AND    CCM_CODE(+) = CACCT_CCM_CODE                     " & vbNewLine
                ' Every non-aggregated column in the SELECT list must appear in this GROUP BY, or
                ' Oracle rejects the statement; a new plain column needs to be added in both
                ' places.
                lcSQL = lcSQL & "AND           CLIMACNO         = CLIM_MSTR__CLIMACNO(+)                  AND    CABM_CACCT_INTERNAL_NO = ABDTLS_CABM_ID(+)                      AND acct_dpamid = '" & BOID.Trim.Replace("'", "''") & "'     and ABDTLSECNO =   0 AND CLIMID = CLID(+)                            AND Aid(+)=CABM_ID" & vbNewLine &
                    "GROUP BY set_Cons_Mstr__CONSCODE, CABM_ECS_PRINT_MICR_YN, srno, ABDTLSEQ, CLIMNAME, abdtlscno, CLIMMICR , abdtlsactp, CLIMPAN, abdtlsobtp , CABM_DP_TYPE, CABM_BANK_BRNCH  "
            ' Only "CDSL" and "NSDL" are handled here; any other dptype leaves lcSQL empty.
            Case 5
                ' The CDSL branch returns the account's DPAMSBACNO as its first column, where the
                ' NSDL branch returns the client MICR. Both branches filter on
                ' Dp_Acct_Mstr__DPAMID.
                If dptype = "CDSL" Then
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT Dp_Acct_Mstr__DPAMSBACNO          AS  Dp_Acct_Mstr__DPAMSBACNO , " & vbNewLine
                    lcSQL = lcSQL & " ( select decode(DMNT_CONF_VAL,'E','CDSLENABLE','NSDLENABLE') from dmnt_dp_mstr where dmnt_cd=(select dpam_depository_cd from dp_mstr  where dpam_id= )  AND DMNT_CONF_ID='1502') AS ECS_ACTIVE_CHK , " & vbNewLine
                    lcSQL = lcSQL & "DECODE(CABM_ECS_PRINT_MICR_YN,'Y',NVL(srno,0),NVL(Acct_Bank_Dtls__ABDTLSEQ,100000))      AS  Acct_Bank_Dtls__ABDTLSEQ , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMNAME               AS  Clim_Mstr__CLIMNAME , " & vbNewLine
                    lcSQL = lcSQL & "acct_Bank_Dtls__ABDTLSCNO         AS  Acct_Bank_Dtls__ABDTLSCNO , " & vbNewLine
                    lcSQL = lcSQL & "CABM_BANK_BRNCH     AS  bank_branch , " & vbNewLine
                    lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSACTP        AS  Acct_Bank_Dtls__ABDTLSACTP , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMPAN                AS  Clim_Mstr__CLIMPAN , " & vbNewLine
                    lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSOBTP        AS  Acct_Bank_Dtls__ABDTLSOBTP , " & vbNewLine
                    lcSQL = lcSQL & "NVL(CABM_EMAIL_ID,' ')            AS  Acct_Bank_Dtls__EMAILHDR , " & vbNewLine &
                        "Dp_Acct_Mstr__EMAILID             AS  Dp_Acct_Mstr__EMAILID " & vbNewLine
                    lcSQL = lcSQL & "FROM   Clim_Mstr , Acct_Bank_Dtls,Client_Accounts,Client_Bank_Accounts,Dp_Acct_Mstr , (SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  FROM CLIENT_Bank_ACCOUNTS,Client_Accounts  WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND CACCT_DPAM_ID =             AND NVL(cabm_ecs_deleted_ind,'1') = '1' AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' ) Micrcodesort" & vbNewLine
                    lcSQL = lcSQL & "WHERE  Acct_Bank_Dtls__CLIMACNO     = Clim_Mstr__CLIMACNO(+)         AND CACCT_DPAM_ID=DPAM_ID AND CABM_CACCT_INTERNAL_NO=CACCT_INTERNAL_NO AND Acct_Bank_Dtls__CLIMACNO = Clim_Mstr__CLIMACNO(+)       AND    Dp_Acct_Mstr__DPAMID = '" & BOID.Trim.Replace("'", "''") & "'    AND acct_Bank_Dtls__ABDTLSECNO = 0   AND CLIMID = CLID(+) AND Aid(+)=CABM_ID"
                ElseIf dptype = "NSDL" Then

                    ' Same column aliases as the CDSL branch from the second column on, so a
                    ' reader of either result can use the same names apart from the first column.
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT Clim_Mstr__CLIMMICR AS Clim_Mstr__CLIMMICR , " & vbNewLine
                    lcSQL = lcSQL & "( select decode(DMNT_CONF_VAL,'E','CDSLENABLE','NSDLENABLE') from dmnt_dp_mstr "
                    lcSQL = lcSQL & "where dmnt_cd=(select dpam_depository_cd NSDL_CDSL from   dp_mstr  where dpam_id= "
                    lcSQL = lcSQL & ")  AND DMNT_CONF_ID='1502')                 AS ECS_ACTIVE_CHK , " & vbNewLine
                    lcSQL = lcSQL & "DECODE(CABM_ECS_PRINT_MICR_YN,'Y',NVL(srno,0),NVL(Acct_Bank_Dtls__ABDTLSEQ,100000))      AS  Acct_Bank_Dtls__ABDTLSEQ , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMNAME               AS  Clim_Mstr__CLIMNAME , " & vbNewLine
                    lcSQL = lcSQL & "acct_Bank_Dtls__ABDTLSCNO         AS  Acct_Bank_Dtls__ABDTLSCNO , " & vbNewLine
                    lcSQL = lcSQL & "CABM_BANK_BRNCH              AS  bank_branch , " & vbNewLine
                    lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSACTP        AS  Acct_Bank_Dtls__ABDTLSACTP , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMPAN                AS  Clim_Mstr__CLIMPAN , " & vbNewLine
                    lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSOBTP        AS  Acct_Bank_Dtls__ABDTLSOBTP , " & vbNewLine
                    lcSQL = lcSQL & "NVL(CABM_EMAIL_ID,' ')            AS  Acct_Bank_Dtls__EMAILHDR , " & vbNewLine
                    lcSQL = lcSQL & "Dp_Acct_Mstr__EMAILID             AS  Dp_Acct_Mstr__EMAILID " & vbNewLine
                    lcSQL = lcSQL & "FROM   Clim_Mstr,Acct_Bank_Dtls ,Client_Accounts,Client_Bank_Accounts,Dp_Acct_Mstr, "
                    lcSQL = lcSQL & "(SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,"
                    ' Ranks restart per client and follow CABM_id ascending; an account flagged as
                    ' ECS default only moves ahead when two rows share a CABM_id.
                    lcSQL = lcSQL & "ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  "
                    lcSQL = lcSQL & "FROM CLIENT_Bank_ACCOUNTS,Client_Accounts  WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND CACCT_DPAM_ID = "
                    lcSQL = lcSQL & "               AND NVL(cabm_ecs_deleted_ind,'1') = '1'  AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' ) Micrcodesort" & vbNewLine
                    ' Joins client accounts to bank accounts through CACCT_INTERNAL_NO and keeps
                    ' only rows where ABDTLSECNO is 0 for the given BO id.
                    lcSQL = lcSQL & "WHERE  Acct_Bank_Dtls__CLIMACNO     = Clim_Mstr__CLIMACNO(+)    AND CACCT_DPAM_ID=DPAM_ID  AND CABM_CACCT_INTERNAL_NO=CACCT_INTERNAL_NO  AND Acct_Bank_Dtls__CLIMACNO = Clim_Mstr__CLIMACNO(+)       AND    Dp_Acct_Mstr__DPAMID = '" & BOID.Trim.Replace("'", "''") & "'    AND acct_Bank_Dtls__ABDTLSECNO = 0    AND CLIMID = CLID(+)     AND Aid(+)=CABM_ID"
                End If
            ' Returns constant placeholder values under the same aliases as selection 5, so code
            ' reading those column names still finds them; only the MICR column comes from data.
            Case 6
                lcSQL = ""
                lcSQL = lcSQL & "SELECT  Clim_Mstr__CLIMMICR       AS  Clim_Mstr__CLIMMICR ,  '0' ECS_ACTIVE_CHK ,   ' ' Acct_Bank_Dtls__ABDTLSEQ ,'' Clim_Mstr__CLIMNAME ,  '' Acct_Bank_Dtls__ABDTLSCNO  ,  '' bank_branch ,  " & vbNewLine
                ' The -- starts an SQL comment that ends at the following vbNewLine, so the FROM
                ' clause on the next appended line is still parsed.
                lcSQL = lcSQL & " '' Acct_Bank_Dtls__ABDTLSACTP  ,  '' Clim_Mstr__CLIMPAN  ,  '' Acct_Bank_Dtls__ABDTLSOBTP  ,  ' ' Acct_Bank_Dtls__EMAILHDR  ,   '' Dp_Acct_Mstr__EMAILID -- ,'    ' CABM_DP_TYPE " & vbNewLine
                lcSQL = lcSQL & "FROM     Clim_Mstr,acct_bank_dtls       " & vbNewLine
                lcSQL = lcSQL & "WHERE    Acct_Bank_Dtls__CLIMACNO     = Clim_Mstr__CLIMACNO  "
            ' Reads from the view v_ecsmanadate joined to client_accounts and keeps only rows
            ' whose clientStatus is 'C'; the ABDTLSEQ column is the constant '1'.
            Case 7
                lcSQL = ""
                lcSQL = lcSQL & "SELECT Clim_Mstr__CLIMMICR AS Clim_Mstr__CLIMMICR, ecs_active_chk Ecs_active_chk,'1' Acct_Bank_Dtls__ABDTLSEQ, " & vbNewLine &
                    "CLIMName as Clim_Mstr__CLIMNAME, " & vbNewLine &
                    "abdtlscno as Acct_Bank_Dtls__ABDTLSCNO,   bank_branch ,    abdtlsactp as Acct_Bank_Dtls__ABDTLSACTP, " & vbNewLine &
                    "Clim_PAN_GIR_No as Clim_Mstr__CLIMPAN, " & vbNewLine &
                    "abdtlsobtp as Acct_Bank_Dtls__ABDTLSOBTP, " & vbNewLine &
                    "client_bank_mandate_form as EmailHDR,emailid as Dp_Acct_Mstr__EMAILID " & vbNewLine
                ' The LIKE '%%%%' test matches any non-null account number, so it excludes only
                ' rows where that column is NULL.
                lcSQL = lcSQL & "FROM v_ecsmanadate,client_accounts    " & vbNewLine &
                    " WHERE  Clim_Mstr__CLIMAC  like '%%%%' and CACCT_DPAM_ID= and clientStatus='C' "

            ' Lists the depository sub-account id and name for clients with the given status code.
            Case 8
                lcSQL = ""
                lcSQL = lcSQL & "SELECT Dp_Acct_Mstr__DPAMSBID  AS Dp_Acct_Mstr__DPAMSBID,  " & vbNewLine
                lcSQL = lcSQL & "Dp_Acct_Mstr__DPAMSBNAME      AS Dp_Acct_Mstr__DPAMSBNAME  " & vbNewLine
                lcSQL = lcSQL & "FROM   Dp_Acct_Mstr , clim_mstr  " & vbNewLine
                lcSQL = lcSQL & "WHERE  Dp_Acct_Mstr__DPAMSBID   = Clim_Mstr__CLIMCDSLACC(+)  AND CLIM_STAT_CODE='' " & vbNewLine
                lcSQL = lcSQL & "AND AND    Dp_Acct_Mstr__DPAMID = '' "

                ' An empty or blank BOID adds no filter, so every matching sub-account is
                ' returned; otherwise the client account number must equal the trimmed BOID.
                If BOID.Trim <> String.Empty Then
                    lcSQL = lcSQL & " AND clim_mstr__climacno = '" & BOID.Trim.Replace("'", "''") & "' "
                End If

            ' Takes no parameters: it looks up the client named 'DefaultName' and returns its CDSL
            ' account under both the name alias and the account-number alias.
            Case 9
                lcSQL = ""
                lcSQL = lcSQL & "SELECT clim_mstr__climcdslacc  AS  Clim_Mstr__CLIMNAME ," & vbNewLine &
                    "Clim_Mstr__CLIMCDSLACC     AS  Clim_Mstr__CLIMACNO , " & vbNewLine
                lcSQL = lcSQL & "Clim_Mstr__CLIMPAN         AS  Clim_Mstr__CLIMPAN, " & vbNewLine
                lcSQL = lcSQL & "Clim_Mstr__CLIMMICR        AS CLIM_MSTR__CLIMMICR " & vbNewLine
                lcSQL = lcSQL & "FROM   Clim_Mstr " & vbNewLine &
                    "WHERE  Clim_Mstr__CLIMNAME = 'DefaultName' "
            ' Returns client master details (address parts, PAN, MICR, e-mail); a blank BOID lists
            ' all clients, and otherwise the list is narrowed to one client id.
            Case 10
                If BOID.Trim = String.Empty Then
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT Clim_Mstr__CLIMACNO                 AS  Clim_Mstr__CLIMACNO , " & vbNewLine &
                        "Clim_Mstr__CLIMPAN                   AS  Clim_Mstr__CLIMPAN , " & vbNewLine &
                        "Clim_Mstr__CLIMNAME                  AS  Clim_Mstr__CLIMNAME , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMBRDATE                AS  Clim_Mstr__CLIMBRDATE , " & vbNewLine &
                        "Clim_Mstr__CLIMFLAT                  AS  Clim_Mstr__CLIMFLAT , " & vbNewLine &
                        "Clim_Mstr__CLIMSTRT                  AS  Clim_Mstr__CLIMSTRT , " & vbNewLine &
                        "Clim_Mstr__CLIMTOWN                  AS  Clim_Mstr__CLIMTOWN , " & vbNewLine &
                        "Clim_Mstr__CLIMCITY                  AS  Clim_Mstr__CLIMCITY , " & vbNewLine &
                        "Clim_Mstr__CLIMSTAT                  AS  Clim_Mstr__CLIMSTAT , " & vbNewLine &
                        "Clim_Mstr__CLIMCNTRY                 AS  Clim_Mstr__CLIMCNTRY , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMPANNO                 AS  Clim_Mstr__CLIMPANNO , " & vbNewLine &
                        "CLIM_MSTR__CLIMMICR AS CLIM_MSTR__CLIMMICR , " & vbNewLine &
                        "Clim_Mstr__CLIMEMAIL AS Clim_Mstr__CLIMEMAIL  " & vbNewLine
                    ' LIKE '%%%%' matches every non-null name, so this branch excludes only
                    ' clients whose name is NULL.
                    lcSQL = lcSQL & "FROM   Clim_Mstr  " & vbNewLine &
                        "WHERE  Clim_Mstr__CLIMNAME LIKE '%%%%'"
                Else
                    ' Same column list as the blank-id branch, in the same order, so both branches
                    ' give results of the same shape.
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT Clim_Mstr__CLIMACNO                 AS  Clim_Mstr__CLIMACNO , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMPAN                   AS  Clim_Mstr__CLIMPAN , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMNAME                  AS  Clim_Mstr__CLIMNAME , " & vbNewLine &
                        "Clim_Mstr__CLIMBRDATE                AS  Clim_Mstr__CLIMBRDATE , " & vbNewLine &
                        "Clim_Mstr__CLIMFLAT                  AS  Clim_Mstr__CLIMFLAT , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMSTRT                  AS  Clim_Mstr__CLIMSTRT , " & vbNewLine &
                        "Clim_Mstr__CLIMTOWN                  AS  Clim_Mstr__CLIMTOWN , " & vbNewLine &
                        "Clim_Mstr__CLIMCITY                  AS  Clim_Mstr__CLIMCITY , " & vbNewLine &
                        "Clim_Mstr__CLIMSTAT                  AS  Clim_Mstr__CLIMSTAT , " & vbNewLine
                    lcSQL = lcSQL & "Clim_Mstr__CLIMCNTRY                 AS  Clim_Mstr__CLIMCNTRY , " & vbNewLine &
                        "Clim_Mstr__CLIMPANNO                 AS  Clim_Mstr__CLIMPANNO , " & vbNewLine &
                        "Clim_Mstr__CLIMMICR AS CLIM_MSTR__CLIMMICR  , " & vbNewLine &
                        "Clim_Mstr__CLIMEMAIL AS Clim_Mstr__CLIMEMAIL " & vbNewLine
                    lcSQL = lcSQL & "FROM   Clim_Mstr  " & vbNewLine
                    ' Beyond the name test, this branch also requires client_or_account='C' and a
                    ' CLIMID equal to the trimmed, quote-doubled BOID.
                    lcSQL = lcSQL & "WHERE  Clim_Mstr__CLIMNAME LIKE '%%%%' AND client_or_account='C' AND CLIMID='" & BOID.Trim.Replace("'", "''") & "'"

                End If
            ' Extends the selection 3 columns with print-setting values, a date-of-birth flag, the
            ' MICR code and custodian details, for output that needs header and address lines.
            Case 11
                lcSQL = ""
                lcSQL = lcSQL & "SELECT Clim_Mstr__CLIMMICR                               AS  Clim_Mstr__CLIMMICR ," & vbNewLine
                lcSQL = lcSQL & " ( select decode(DMNT_CONF_VAL,'E','CDSLENABLE','NSDLENABLE') from dmnt_dp_mstr where dmnt_cd=(select dpam_depository_cd NSDL_CDSL from   dp_mstr  where dpam_id= )  AND DMNT_CONF_ID='1502')                 AS ECS_ACTIVE_CHK , " & vbNewLine
                lcSQL = lcSQL & "DECODE(CABM_ECS_PRINT_MICR_YN,'Y',NVL((srno),0),NVL((bank_seq),100000))     AS  Acct_Bank_Dtls__ABDTLSEQ     , " & vbNewLine
                lcSQL = lcSQL & "Clim_Mstr__CLIMNAME                         AS  Clim_Mstr__CLIMNAME  , " & vbNewLine
                lcSQL = lcSQL & "acct_Bank_Dtls__ABDTLSCNO                   AS  Acct_Bank_Dtls__ABDTLSCNO    , " & vbNewLine
                lcSQL = lcSQL & "CABM_BANK_BRNCH                             AS  bank_branch    , " & vbNewLine
                lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSACTP                  AS  Acct_Bank_Dtls__ABDTLSACTP,  " & vbNewLine
                lcSQL = lcSQL & "Clim_Mstr__CLIMPAN                          AS  Clim_Mstr__CLIMPAN , " & vbNewLine
                lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSOBTP                  AS  Acct_Bank_Dtls__ABDTLSOBTP, " & vbNewLine
                lcSQL = lcSQL & "NVL(CABM_EMAIL_ID,' ')                      AS  Acct_Bank_Dtls__EMAILHDR , " & vbNewLine
                lcSQL = lcSQL & "Dp_Acct_Mstr__EMAILID                       AS  Dp_Acct_Mstr__EMAILID , " & vbNewLine
                ' Each SET_PRINT_SETTING_MSTR subquery picks the active value whose key contains
                ' the given text; a scalar subquery that matches more than one row makes Oracle
                ' raise an error at run time.
                lcSQL = lcSQL & "(SELECT SPSM_VALUE FROM SET_PRINT_SETTING_MSTR " & vbNewLine
                lcSQL = lcSQL & "WHERE SPSM_KEY LIKE '%%TOFLEXCORP_ADDRESS%%' AND SPSM_ACTIVE= '1' AND SPSM_ID) AS ADDRESS , " & vbNewLine &
                    "CABM_DP_TYPE           AS  CDSLNSDL , " & vbNewLine
                ' DOBEST is 'YES' when the account's DOB-established flag is 'Y' and 'NO' for any
                ' other value, including NULL.
                lcSQL = lcSQL & "(SELECT DECODE(CACCT_BO_DOB_EST_YN,'Y','YES','NO') FROM CLIENT_ACCOUNTS WHERE  CACCT_DPAM_ID='" & BOID.Trim.Replace("'", "''") & "') AS DOBEST , " & vbNewLine
                lcSQL = lcSQL & "Dp_Acct_Mstr__LORMARK AS CUSTODIABIC ," & vbNewLine
                lcSQL = lcSQL & "CABM_MICR_CODE AS MICR , " & vbNewLine
                lcSQL = lcSQL & "Dp_Acct_Mstr__EMAILID AS CUSTODIAEMAIL, " & vbNewLine
                lcSQL = lcSQL & "(SELECT SPSM_VALUE FROM SET_PRINT_SETTING_MSTR " & vbNewLine
                lcSQL = lcSQL & "WHERE SPSM_KEY LIKE '%%FROM_DETAILS%%' " & vbNewLine
                lcSQL = lcSQL & "AND SPSM_ACTIVE= '1' AND SPSM_ID) AS CUSTODIAAD3 ,  " & vbNewLine
                lcSQL = lcSQL & "   (SELECT SPSM_VALUE FROM SET_PRINT_SETTING_MSTR " & vbNewLine
                lcSQL = lcSQL & "WHERE SPSM_KEY LIKE '%%ADLINE1NCL%%' AND SPSM_ACTIVE= '1' AND SPSM_ID) AS CUSTODIAAD1 ,  " & vbNewLine
                lcSQL = lcSQL & "     (SELECT SPSM_VALUE FROM SET_PRINT_SETTING_MSTR " & vbNewLine
                lcSQL = lcSQL & "WHERE SPSM_KEY LIKE '%%ADLINE2NSDL%%' AND SPSM_ACTIVE= '1' AND SPSM_ID) AS CUSTODIAAD2 ,  " & vbNewLine
                lcSQL = lcSQL & "(SELECT  SPSM_VALUE FROM SET_PRINT_SETTING_MSTR  WHERE SPSM_KEY LIKE '%%ADLINE1%%' AND SPSM_ACTIVE= '1' AND SPSM_ID) AS CUSTODIAAD4 , " & vbNewLine
                lcSQL = lcSQL & "(SELECT    SPSM_VALUE FROM SET_PRINT_SETTING_MSTR WHERE SPSM_KEY LIKE '%%ADLINE2%%' AND SPSM_ACTIVE= '1' AND SPSM_ID) AS CUSTODIAAD5, " & vbNewLine
                lcSQL = lcSQL & "(SELECT    SPSM_VALUE FROM SET_PRINT_SETTING_MSTR WHERE SPSM_KEY LIKE '%%ADLINE3%%' AND SPSM_ACTIVE= '1' AND SPSM_ID) AS CUSTODIAAD6 " & vbNewLine
                ' The ranking view here reaches Dp_Acct_Mstr to limit the ranked bank accounts to
                ' one depository account, as in selection 3.
                lcSQL = lcSQL & "FROM   Clim_Mstr , Acct_Bank_Dtls,Client_Accounts,Client_Bank_Accounts,Dp_Acct_Mstr, (SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  FROM CLIENT_Bank_ACCOUNTS,Client_Accounts,Dp_Acct_Mstr  WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND CACCT_DPAM_ID = DPAM_ID AND DPAM_ID ="
                lcSQL = lcSQL & "               AND NVL(cabm_ecs_deleted_ind,'1') = '1'  AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' ) Micrcodesort" & vbNewLine
                lcSQL = lcSQL & "WHERE  Acct_Bank_Dtls__CLIMACNO     = Clim_Mstr__CLIMACNO(+)  AND CABM_CACCT_INTERNAL_NO=CACCT_INTERNAL_NO AND CACCT_DPAM_ID=DPAM_ID AND CABM_CACCT_INTERNAL_NO = abdtls_cabm_id(+)        AND    Dp_Acct_Mstr__DPAMID = '" & BOID.Trim.Replace("'", "''") & "'                 AND Acct_Bank_Dtls__ABDTLSECNO =   0 AND CLIMID = CLID(+)  AND Aid(+)=CABM_ID"
            ' Same as selection 8, except that a non-blank BOID also limits rows to bank details
            ' typed 'CDSL'.
            Case 12
                lcSQL = ""
                lcSQL = lcSQL & "SELECT Dp_Acct_Mstr__DPAMSBID  AS Dp_Acct_Mstr__DPAMSBID,  " & vbNewLine
                lcSQL = lcSQL & "Dp_Acct_Mstr__DPAMSBNAME      AS Dp_Acct_Mstr__DPAMSBNAME  " & vbNewLine
                lcSQL = lcSQL & "FROM   Dp_Acct_Mstr , clim_mstr  " & vbNewLine
                lcSQL = lcSQL & "WHERE  Dp_Acct_Mstr__DPAMSBID   = Clim_Mstr__CLIMCDSLACC(+)  AND CLIM_STAT_CODE='' " & vbNewLine

                ' With a blank BOID neither the account-number filter nor the CDSL filter is
                ' added.
                If BOID.Trim <> String.Empty Then
                    lcSQL = lcSQL & " AND clim_mstr__climacno = '" & BOID.Trim.Replace("'", "''") & "' AND Acct_BANK_Dtls__ABDTLSDPTYP = 'CDSL' "
                End If
            ' Returns only bank identity columns (MICR or sub-account, account number, branch,
            ' type); any dptype other than "CDSL", including Nothing, takes the NSDL-style branch.
            Case 13
                ' The CDSL branch matches BOID against Dp_Acct_Mstr__DPAMSBID, not DPAMID as the
                ' other branch does.
                If dptype = "CDSL" Then
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT Dp_Acct_Mstr__DPAMSBACNO AS Dp_Acct_Mstr__DPAMSBACNO, " & vbNewLine
                    lcSQL = lcSQL & "acct_Bank_Dtls__ABDTLSCNO       AS acct_Bank_Dtls__ABDTLSCNO , " & vbNewLine
                    lcSQL = lcSQL & "CABM_BANK_BRNCH      AS  bank_branch, " & vbNewLine
                    lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSOBTP      AS Acct_Bank_Dtls__ABDTLSOBTP " & vbNewLine
                    lcSQL = lcSQL & "FROM   Clim_Mstr ,  Acct_Bank_Dtls,Client_Accounts,Client_Bank_Accounts,Dp_Acct_Mstr , (SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  FROM CLIENT_Bank_ACCOUNTS,Client_Accounts WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND  CACCT_DPAM_ID = "
                    lcSQL = lcSQL & "            AND NVL(cabm_ecs_deleted_ind,'1') = '1'  AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' ) Micrcodesort" & vbNewLine
                    lcSQL = lcSQL & "WHERE  Acct_Bank_Dtls__CLIMACNO      = Clim_Mstr__CLIMACNO(+)  AND CACCT_DPAM_ID=DPAM_ID AND CABM_CACCT_INTERNAL_NO=CACCT_INTERNAL_NO AND Acct_Bank_Dtls__CLIMACNO = Clim_Mstr__CLIMACNO(+)         AND    Dp_Acct_Mstr__DPAMSBID = '" & BOID.Trim.Replace("'", "''") & "'     AND acct_Bank_Dtls__ABDTLSECNO = 0 AND CLIMID = CLID(+)  AND Aid(+)=CABM_ID"
                Else
                    ' This branch filters on Dp_Acct_Mstr__DPAMID and also requires the bank
                    ' details' DPTYPE to be 'NSDL'.
                    lcSQL = ""
                    lcSQL = lcSQL & "SELECT  Clim_Mstr__CLIMMICR   AS Clim_Mstr__CLIMMICR, " & vbNewLine
                    lcSQL = lcSQL & "acct_Bank_Dtls__ABDTLSCNO     AS acct_Bank_Dtls__ABDTLSCNO , " & vbNewLine
                    lcSQL = lcSQL & "CABM_BANK_BRNCH      AS  bank_branch, " & vbNewLine
                    lcSQL = lcSQL & "Acct_Bank_Dtls__ABDTLSOBTP    AS  Acct_Bank_Dtls__ABDTLSOBTP  " & vbNewLine
                    lcSQL = lcSQL & "FROM     Clim_Mstr,Acct_Bank_Dtls ,Client_Accounts,Client_Bank_Accounts,Dp_Acct_Mstr , (SELECT CABM_CLIENT_ID AS CLID,Cabm_Id AS Aid ,ROW_NUMBER() OVER (PARTITION BY  CABM_CLIENT_ID ORDER BY CABM_id , CABM_ECS_DEFAULT_YN desc) AS srno  FROM CLIENT_Bank_ACCOUNTS,Client_Accounts   WHERE CABM_CACCT_INTERNAL_NO = CACCT_INTERNAL_NO AND CACCT_DPAM_ID =             AND NVL(cabm_ecs_deleted_ind,'1') = '1'  AND NVL(cabm_ecs_print_micr_yn,'N') ='Y' ) Micrcodesort" & vbNewLine
                    lcSQL = lcSQL & "WHERE  Acct_Bank_Dtls__CLIMACNO     = Clim_Mstr__CLIMACNO(+)  AND CACCT_DPAM_ID=DPAM_ID AND CABM_CACCT_INTERNAL_NO=CACCT_INTERNAL_NO " & vbNewLine
                    ' ABDTLSECNO = 0 keeps only the bank-detail rows with that value, as every
                    ' bank-joined selection in this function does.
                    lcSQL = lcSQL & "   AND Acct_Bank_Dtls__CLIMACNO = Clim_Mstr__CLIMACNO(+)         AND    Dp_Acct_Mstr__DPAMID = '" & BOID.Trim.Replace("'", "''") & "' AND acct_Bank_Dtls__ABDTLSECNO = 0  AND CLIMID = CLID(+)  AND Aid(+)=CABM_ID and Acct_Bank_Dtls__DPTYPE='NSDL'  "
                End If
        End Select
        ' Only when gcKSINSQL equals ECSMandateConstants.hdncKSINSQL is the text suffixed and
        ' encrypted; otherwise it is returned exactly as built.
        If gcKSINSQL = ECSMandateConstants.hdncKSINSQL Then
            ' Rnd gives the next Single from VB's generator, in the range 0 up to but not
            ' including 1, so the appended suffix varies from call to call.
            RandomNum = Rnd()
            lcSQL = lcSQL & ECSMandateConstants.BindParamUpdate & RandomNum
            ' The SQL is logged in clear before encryption, so the debug log holds the full
            ' statement, including the spliced BOID.
            Logger.WriteLog(LogCategory.Debug, ECSMandateConstants.BindParam & lcSQL)
            ' Encryption comes last, after the suffix is added and the plain text is logged;
            ' callers receive only the encrypted form, and whatever runs the statement has to
            ' decrypt it first.
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, ECSMandateConstants.EncdecText & lcSQL)
        End If

        ' Returns plain text, encrypted text, or an empty string, depending on the selection and
        ' on gcKSINSQL.
        Return lcSQL

    End Function

    ''' <summary>
    ''' Builds SQL for BILL_Category_mstr; only selection 1 is handled, and any other value leaves
    ''' the text empty. tcBillcode must not be Nothing for selection 1, because it is trimmed.
    ''' </summary>
    Public Function getBillCategoryMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBillcode As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        Dim lcSQL As String = String.Empty
        ' Only one case exists, so the Select Case just chooses between the bill-category query
        ' and an empty string.
        Select Case tnAngleselection
            Case 1
                lcSQL = ""
                lcSQL = lcSQL & "SELECT      * " & vbNewLine
                lcSQL = lcSQL & "FROM        BILL_Category_mstr  " & vbNewLine
                ' A blank bill code returns every category row; otherwise the code is trimmed and
                ' its quotes doubled, so AB'C is matched as 'AB''C'.
                If tcBillcode.Trim <> String.Empty Then
                    lcSQL = lcSQL & "WHERE       BILL_CATG_CD = '" & tcBillcode.Trim.Replace("'", "''") & "'"
                End If

        End Select
        ' The same suffix, log, encrypt and log sequence as getECSMandate, driven by the same
        ' constant and the same shared RandomNum.
        If gcKSINSQL = ECSMandateConstants.hdncKSINSQL Then
            RandomNum = Rnd()
            lcSQL = lcSQL & ECSMandateConstants.BindParamUpdate & RandomNum
            Logger.WriteLog(LogCategory.Debug, ECSMandateConstants.BindParam & lcSQL)
            lcSQL = CommonCryptoEngine.EncryptSql(lcSQL, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, ECSMandateConstants.EncdecText & lcSQL)
        End If

        ' Callers decide whether to pass gcKSINSQL, so the same selection can come back as plain
        ' or encrypted SQL.
        Return lcSQL

    End Function

End Class
