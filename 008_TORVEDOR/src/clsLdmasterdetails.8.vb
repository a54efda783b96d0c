' Builds SQL text for lookups on the ldmaster table and the master tables joined to it, picking
' one fixed query shape from an integer selector and splicing caller strings into it as quoted
' literals. Neither method runs a query; each only returns text. getLDDepositoryMast yields row
' counts or depcode lookups, while getBravaNixsMast yields instrument_pool listings and ISIN-based
' lookups. Both end the same way: when the last argument is "1", the class member RandomNum is
' overwritten, appended as an SQL comment, and the text is logged, encrypted with the key "LDM"
' and logged again, so the caller gets encrypted text instead of plain SQL.
Option Strict Off
Option Explicit On
Imports CCMService.Common
Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Returns SQL for one of five selectors: 1 to 3 give a single count column named cnt, 4 and 5
    ''' give depcode rows. Trim is called on tcInternalcode, tcFirm and tcDPcode only in the
    ''' branches that test them, so a Nothing argument raises a NullReferenceException there but
    ''' passes unnoticed in branch 5, where VB's string concatenation treats Nothing as empty.
    ''' </summary>
    Public Function getLDDepositoryMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcInternalcode As String, ByVal tcFirm As String, ByVal tcDPcode As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcfindsql As String = String.Empty
        ' A selector outside 1 to 5 matches no Case, so the result is an empty string, or " -- "
        ' plus a number (then encrypted) when gcksinsql is "1".
        Select Case tnAngleselection
            Case 1
                ' Every join below is an inner join, so a ldmaster row is counted only if it has a
                ' match in all twelve tables, and several matches in one table (for example two
                ' bitrudetail rows) make the same row count more than once.
                lcfindsql = "select count(*) as cnt from ldmaster"
                lcfindsql = lcfindsql & " join depmaster on depmaster.save_grp_or_bank = ldmaster.save_grp_or_bank"
                lcfindsql = lcfindsql & " join membmaster on membmaster.comp_code = ldmaster.comp_code"
                lcfindsql = lcfindsql & " join codemaster on codemaster.ldcode = ldmaster.ldcode"
                lcfindsql = lcfindsql & " join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql = lcfindsql & " join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code "
                lcfindsql = lcfindsql & " join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code"
                lcfindsql = lcfindsql & " join indexmaster on indexmaster.index_code = codemaster.index_code"
                lcfindsql = lcfindsql & " join firmmast on firmmast.firm_code = ldmaster.firm_code"
                lcfindsql = lcfindsql & " join codeusf on codeusf.ldcode = codemaster.ldcode"
                lcfindsql = lcfindsql & " join exchmast on exchmast.exch_code = codemaster.market_type"
                lcfindsql = lcfindsql & " join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql = lcfindsql & " join ivmast on ivmast.ldcode=ldmaster.ldcode  "
                lcfindsql = lcfindsql & " join bitrudetail on bitrudetail.lddpcode=ldmaster.depcode and bitrudetail.ldcode=ldmaster.ldcode "

                ' The codename column is not qualified with a table name, so the database resolves
                ' it from whichever joined table has it; only rows whose value starts with
                ' "Deleted" are counted.
                lcfindsql = lcfindsql & " where codename like 'Deleted%'"
                ' The test trims the argument, but the untrimmed value is spliced in, so " X"
                ' still yields a filter on " X". The column is upper-cased and the argument is
                ' not, so only an upper-case argument can match.
                If tcInternalcode.Trim <> String.Empty Then
                    ' Doubling each single quote keeps the value inside one SQL literal, e.g. A'B
                    ' becomes 'A''B'.
                    lcfindsql = lcfindsql & " and upper(ldmaster.depcode)='" & Replace(tcInternalcode, "'", "''") & "'"
                End If
                If tcFirm.Trim <> String.Empty Then
                    ' This branch compares with = against a subquery, so the subquery must return
                    ' at most one firm_code. Several firms sharing the name would make the
                    ' database reject the statement, unlike the IN form used in branches 2 and 4.
                    lcfindsql = lcfindsql & " and ldmaster.firm_code= (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
                End If
            Case 2
                ' The always-true "1=1" lets each optional filter begin with " and" whether or not
                ' an earlier one was added. With both arguments blank it counts every ldmaster
                ' row.
                lcfindsql = "select count(*) as cnt from ldmaster where 1=1"
                If tcDPcode.Trim <> String.Empty Then
                    lcfindsql = lcfindsql & " and upper(depcode)='" & Replace(tcDPcode, "'", "''") & "'"
                End If
                If tcFirm.Trim <> String.Empty Then
                    lcfindsql = lcfindsql & " and firm_code in (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
                End If
            Case 3
                lcfindsql = "select count(*) as cnt from ldmaster"
                ' Counts ldmaster rows that have no firm assigned; all arguments are ignored.
                lcfindsql = lcfindsql & " where ldmaster.firm_code is null"
            Case 4
                ' Returns right-trimmed depcodes for one internal code. Unlike branch 1, the
                ' depcode filter is not optional: an empty tcInternalcode still produces
                ' upper(ldmaster.depcode)=''. The inner join drops ldmaster rows without a
                ' codemaster entry.
                lcfindsql = "select rtrim(ldmaster.Depcode) from ldmaster"
                lcfindsql = lcfindsql & " inner join codemaster on codemaster.ldcode=ldmaster.ldcode"
                lcfindsql = lcfindsql & " where upper(ldmaster.depcode)='" & Replace(tcInternalcode, "'", "''") & "'"
                If tcFirm.Trim <> String.Empty Then
                    lcfindsql = lcfindsql & " and ldmaster.firm_code in (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
                End If
            Case 5
                ' Both filters are always applied, with no Trim or upper-casing, so depcode must
                ' match exactly and an empty tcFirm looks for a firm whose name is ''.
                lcfindsql = "select ldmaster.depcode from ldmaster  where ldmaster.depcode='" & Replace(tcDPcode, "'", "''") & "' and ldmaster.firm_code in (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
        End Select

        ' Only the exact string "1" turns this on; any other value, including the default "0",
        ' returns the plain SQL.
        If gcksinsql = "1" Then
            ' RandomNum belongs to the class rather than to this method, so each call replaces the
            ' value left by the previous call. Rnd returns a Single in the range 0 to under 1.
            RandomNum = Rnd()
            ' The number sits after "--", so the database reads it as a line comment and the
            ' query's meaning is unchanged. It makes repeated identical queries differ in text
            ' before encryption, e.g. "select ... -- 0.7055475".
            lcfindsql = lcfindsql & " -- " & RandomNum
            Logger.WriteLog(LogCategory.Debugging, "SQL BEFORE Encrypted - " & lcfindsql)
            ' The SQL text is replaced by the result of CommonCryptoEngine.EncryptSql with the key
            ' "LDM". The two log lines record the text before and after this step at the Debugging
            ' category.
            lcfindsql = CommonCryptoEngine.EncryptSql(lcfindsql, "LDM")
            Logger.WriteLog(LogCategory.Debugging, "SQL AFTER Encrypted - " & lcfindsql)
        End If
        Return lcfindsql
    End Function

    ''' <summary>
    ''' Returns SQL for selectors 1 to 11 over instrument_pool, ivmast and the code tables. tcCode
    ''' holds an exchange code, a depository code or an ISIN depending on the selector, and tcFirm
    ''' holds either a firm name or a depcode. The firm checks use &lt;&gt; "", which VB evaluates
    ''' as False for Nothing, so a Nothing tcFirm is treated as blank. tcExchangecode.Trim in branch
    ''' 2 still throws on Nothing.
    ''' </summary>
    Public Function getBravaNixsMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCode As String, ByVal tcExchangecode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcfindsql As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' lcfindsql starts empty, so &= here acts as a plain assignment. Branches 1 to 4
                ' and 6 share this 23-column list, and the caller reads columns by these names,
                ' including the alias internalcode, which repeats depcode.
                lcfindsql &= "select instrument_pool.cert_no,ldmaster.depcode,ivmast.isin,codemaster.ldcode,codemaster.ldname,ldmaster.exchange_code,firmmast.firmname,"
                lcfindsql &= "exchmast.exchange_name,codeusf.exchindd_c,indexmaster.indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code,"
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode,"
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name from ldmaster "
                ' instrument_pool is matched on both depcode and ldcode, and the where clause also
                ' requires instrument_pool.lddpcode to equal ldmaster.depcode.
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code "
                lcfindsql &= "join indexmaster on indexmaster.index_code = codemaster.index_code "
                lcfindsql &= "join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "join membmaster on membmaster.comp_code=ldmaster.comp_code "
                lcfindsql &= "join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code "
                lcfindsql &= "join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type  "
                ' ivmast is the only left join, so rows without an ivmast entry are kept with a
                ' null isin. Every other join is inner and drops unmatched rows.
                lcfindsql &= "left join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                ' Branch 1 adds no caller filter and lists every pooled instrument that passes the
                ' joins.
                lcfindsql &= "where 1=1 and instrument_pool.lddpcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
            Case 2
                lcfindsql &= "select instrument_pool.cert_no,ldmaster.depcode,ivmast.isin,codemaster.ldcode,codemaster.ldname,ldmaster.exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name,codeusf.exchindd_c,indexmaster.indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code, "
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode, "
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name from ldmaster "
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code  "
                lcfindsql &= "join indexmaster on indexmaster.index_code = codemaster.index_code "
                lcfindsql &= "join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "join membmaster on membmaster.comp_code=ldmaster.comp_code "
                lcfindsql &= "join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code "
                lcfindsql &= "join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "left join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                lcfindsql &= "where 1=1 and instrument_pool.lddpcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                ' No Trim here, so a blank-but-spaced tcFirm still adds a filter on a firm named
                ' with spaces.
                If tcFirm <> "" Then
                    lcfindsql = lcfindsql & " and ldmaster.firm_code in (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
                End If
                If tcExchangecode.Trim <> String.Empty Then
                    ' tcExchangecode is an exchange name, not a code, and it must be upper-case to
                    ' equal upper(exchange_name). The result is mapped back to exch_code through
                    ' the subquery.
                    lcfindsql = lcfindsql & " and ldmaster.exchange_code in (select exch_code from exchmast where upper(exchange_name)='" & Replace(tcExchangecode, "'", "''") & "')"
                End If
            Case 3
                lcfindsql = "select instrument_pool.cert_no,ldmaster.depcode,ivmast.isin,codemaster.ldcode,codemaster.ldname,ldmaster.exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name,codeusf.exchindd_c,indexmaster.indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code, "
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode, "
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name from ldmaster "
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code "
                lcfindsql &= "join indexmaster on indexmaster.index_code = codemaster.index_code "
                lcfindsql &= "join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "join membmaster on membmaster.comp_code=ldmaster.comp_code "
                lcfindsql &= "join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code "
                lcfindsql &= "join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "left join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                lcfindsql &= "where 1=1 and  instrument_pool.lddpcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                ' Branch 3 is branch 2 without the exchange filter.
                If tcFirm <> "" Then
                    lcfindsql = lcfindsql & " and ldmaster.firm_code in (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
                End If
            Case 4
                lcfindsql = "select instrument_pool.cert_no,ldmaster.depcode,ivmast.isin,codemaster.ldcode,codemaster.ldname,ldmaster.exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name,codeusf.exchindd_c,indexmaster.indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code, "
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode, "
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name from ldmaster "
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code  "
                lcfindsql &= "join indexmaster on indexmaster.index_code = codemaster.index_code "
                lcfindsql &= "join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "join membmaster on membmaster.comp_code=ldmaster.comp_code "
                lcfindsql &= "join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code "
                lcfindsql &= "join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "left join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                lcfindsql &= "where 1=1 and instrument_pool.lddpcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                ' The exchange code is required here and compared as given. The space before "and"
                ' comes from the trailing space of the previous string.
                lcfindsql = lcfindsql & "and ldmaster.exchange_code='" & Replace(tcCode, "'", "''") & "'"
            Case 5
                ' Returns only the six key columns, with no caller filter. The inner join to
                ' exchmast still drops rows whose market_type has no exchange, even though no
                ' exchmast column is selected.
                lcfindsql = "select ldmaster.depcode,ldmaster.ldcode,dptypemast.dpcode,codemaster.asset_code,fintndmast.fintnd_c,ldmaster.comp_code from ldmaster "
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "where 1=1 and instrument_pool.lddpcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
            Case 6
                ' In this branch the exchange_code column carries ldmaster.firm_code under an
                ' alias, so a reader of exchange_code gets the firm code.
                lcfindsql = "select instrument_pool.cert_no,ldmaster.depcode,ivmast.isin,codemaster.ldcode,codemaster.ldname,ldmaster.firm_code as exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name,codeusf.exchindd_c,indexmaster.indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code, "
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode, "
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name from ldmaster "
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code "
                lcfindsql &= "join indexmaster on indexmaster.index_code = codemaster.index_code "
                lcfindsql &= "join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "join membmaster on membmaster.comp_code=ldmaster.comp_code "
                lcfindsql &= "join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code "
                lcfindsql &= "join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "left join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                lcfindsql &= "where 1=1 and instrument_pool.lddpcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                If tcFirm <> "" Then
                    lcfindsql = lcfindsql & " and firmmast.firm_code in (select firm_code from firmmast where firmname='" & Replace(tcFirm, "'", "''") & "')"
                End If
                ' The settype column is unqualified and is taken from whichever joined table
                ' defines it; only rows with settype PI or PA are kept.
                lcfindsql &= " and settype in ('PI','PA')"
            Case 7
                ' Lists pooled certificates for one depository. depcode and ldcode come from
                ' instrument_pool, and firmmast, exchmast and ivmast are left-joined so missing
                ' entries give nulls rather than dropping the row.
                lcfindsql = "select instrument_pool.cert_no, instrument_pool.depcode,ivmast.isin,instrument_pool.ldcode,codemaster.ldname,ldmaster.firm_code as exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name from ldmaster "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join instrument_pool on instrument_pool.depcode=ldmaster.depcode and instrument_pool.ldcode=ldmaster.ldcode "
                lcfindsql &= "left join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "left join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "left join ivmast on  ivmast.ldcode=instrument_pool.ldcode "
                ' tcCode is compared with instrument_pool.lddpcode, so here it is a depository
                ' code. No "1=1" precedes it because this is the only condition.
                lcfindsql = lcfindsql & " where instrument_pool.lddpcode = '" & Replace(tcCode, "'", "''") & "'"
            Case 8
                ' This branch starts from the ivmas table and joins ivmast separately further
                ' down. ivmas.internal_cd is returned under the name ldname.
                lcfindsql = "select ldmaster.depcode,ivmas.internal_cd as ldname,ldmaster.firm_code as exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name,codemaster.ldcode,codeusf.exchindd_c,indexmaster.indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code, "
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode, "
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name,IVMAS.ISIN from ivmas "
                lcfindsql &= "inner join ldmaster on ldmaster.ldcode=ivmas.ldcode "
                lcfindsql &= "inner join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "inner join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "inner join uppermast on uppermast.upper_grp_code = codemaster.upper_grp_code "
                lcfindsql &= "inner join indexmaster on indexmaster.index_code = codemaster.index_code "
                lcfindsql &= "inner join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "inner join membmaster on membmaster.comp_code=ldmaster.comp_code "
                lcfindsql &= "inner join deftrn on deftrn.upper_grp_code = uppermast.upper_grp_code "
                lcfindsql &= "inner join fintndmast on fintndmast.fintnd_code=ldmaster.fintnd_c "
                lcfindsql &= "inner join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "left join exchmast on exchmast.exch_code = codemaster.market_type  "
                lcfindsql &= "inner join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                ' Both filters are mandatory: tcFirm is compared with ivmast.depcode (a depository
                ' code, not a firm name), and tcCode is compared with the ISIN.
                lcfindsql = lcfindsql & "where ivmast.depcode='" & Replace(tcFirm, "'", "''") & "'"
                lcfindsql = lcfindsql & " and ivmast.isin='" & Replace(tcCode, "'", "''") & "'"
            Case 9
                lcfindsql &= "select ldmaster.depcode,ivmast.internal_cd as ldname,ldmaster.firm_code as exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name,codemaster.ldcode,codeusf.exchindd_c,indexmaster.indexdesc as indexdesc,codemaster.asset_code,codemaster.upper_grp_code,codemaster.index_code, "
                lcfindsql &= "dptypemast.dpdesc,ldmaster.depcode as internalcode,ldmaster.scheme_name,ldmaster.folio_no,deftrn.internal_cd,dptypemast.dpcode, "
                lcfindsql &= "fintndmast.fintnd_c,ldmaster.comp_code,membmaster.membname,uppermast.upper_grp_name,IVMAST.ISIN from ldmaster "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                ' No where clause is added. The ISIN test extends the ON condition of the inner
                ' join to ivmast, which, being an inner join, keeps only ldmaster rows whose
                ' ivmast entry has that ISIN.
                lcfindsql = lcfindsql & " and ivmast.isin = '" & Replace(tcCode, "'", "''") & "'"
            Case 10
                ' distinct collapses repeats that the joins would otherwise produce for one ISIN
                ' and internal code.
                lcfindsql = "select distinct ivmast.isin,ivmast.internal_cd as ldname,codemaster.ldcode,dptypemast.dpcode,codeusf.exchindd_c,ldmaster.firm_code as exchange_code,firmmast.firmname, "
                lcfindsql &= "exchmast.exchange_name from ldmaster  "
                lcfindsql &= "join codemaster on codemaster.ldcode = ldmaster.ldcode "
                lcfindsql &= "join exchmast on exchmast.exch_code = codemaster.market_type "
                lcfindsql &= "join dptypemast on dptypemast.dpcode = codemaster.dpcode "
                lcfindsql &= "join codeusf on codeusf.ldcode = codemaster.ldcode "
                lcfindsql &= "left join firmmast on firmmast.firm_code = ldmaster.firm_code "
                lcfindsql &= "left join ivmast on  ivmast.ldcode=ldmaster.ldcode "
                ' Although ivmast is left-joined, this where test needs a non-null ivmast.isin, so
                ' rows without an ivmast match are excluded.
                lcfindsql = lcfindsql & " where ivmast.isin = '" & Replace(tcCode, "'", "''") & "'"
                If tcFirm <> "" Then
                    ' The optional filter narrows to one depository through ivmast.depcode; the
                    ' tcFirm argument holds that depcode.
                    lcfindsql = lcfindsql & " and ivmast.depcode ='" & Replace(tcFirm, "'", "''") & "'"
                End If
                ' Rows come back sorted by ISIN, then by internal code.
                lcfindsql &= " order by ivmast.isin, ivmast.internal_cd"
            Case 11
                ' Returns every distinct internal_cd in ivmast. All text arguments are ignored.
                lcfindsql = "Select distinct internal_cd from ivmast"
        End Select

        ' This block matches the one at the end of getLDDepositoryMast: it writes the shared
        ' RandomNum, appends it as an SQL comment, logs, and encrypts with the same "LDM" key.
        If gcksinsql = "1" Then
            RandomNum = Rnd()
            lcfindsql = lcfindsql & " -- " & RandomNum
            Logger.WriteLog(LogCategory.Debugging, "SQL BEFORE Encrypted - " & lcfindsql)
            lcfindsql = CommonCryptoEngine.EncryptSql(lcfindsql, "LDM")
            Logger.WriteLog(LogCategory.Debugging, "SQL AFTER Encrypted - " & lcfindsql)
        End If

        ' The result is either plain SQL or its encrypted form, and the caller must know which one
        ' it requested through gcksinsql.
        Return lcfindsql
    End Function
End Class
