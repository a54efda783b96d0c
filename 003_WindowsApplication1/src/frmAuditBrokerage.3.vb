' Builds one commission-audit query from the form's filters, runs it through the shared database
' engine and shows the rows in a read-only DevExpress grid. LoadAuditCommissionData reads two
' combo boxes, the date range and the operator check boxes, and picks one of ten SQL texts. It may
' append a random suffix and encrypt the text before sending it, then binds the returned DataTable
' to grAuditBankDetails and records the outcome in blnDataLoadedProperly. When the operator filter
' will be used, ValidateOperatorNameList runs first, so a badly formed list raises before any SQL
' is built. Option Compare Text makes String comparisons with = in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting

Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs one complete search. It clears the previous result, optionally validates the operator
    ''' list, assembles the SQL, optionally logs and encrypts it, executes it and then configures
    ''' the grid. The wait cursor set first is switched back to the arrow on each path that finishes
    ''' inside the Try block.
    ''' </summary>
    Private Sub LoadAuditCommissionData()
        Me.Cursor = Cursors.WaitCursor
        ' Any exception thrown from here down goes to the single Catch at the end, including the
        ' ArgumentException from the operator-list check and any failure inside the database call.
        Try
            ' The query stays empty unless ccboShowDetails is at index 0 and ccboReportType is at
            ' an index from 0 to 4. An empty string still goes on to the suffix, encryption and
            ' execute steps below.
            Dim lstrSqlQuery As String = ""
            Dim lstrCustName As String = ""
            Dim lstrOperatorName As String = ""
            Dim lstrCountry As String = ""

            ' Clearing both the grid source and the cached table first means a failed or empty
            ' search cannot leave the previous search's rows on screen. Until the new query
            ' returns, dtAuditBankDetails is Nothing.
            grAuditBankDetails.DataSource = ""
            dtAuditBankDetails = Nothing

            ' This is the same pair of check-box states that later appends the OperatorName IN
            ' (...) clause, so the text is checked exactly when it will be pasted into SQL. If the
            ' check fails, the Catch below receives the exception before any query runs, and
            ' blnDataLoadedProperly keeps whatever value it had before.
            If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked AndAlso Me.nchkOperator.CheckState = CheckState.Checked Then
                ValidateOperatorNameList(Me.ctxtOperatorname.Text)
            End If

            ' Only index 0 of ccboShowDetails produces SQL. Within it, ccboReportType picks one of
            ' five report shapes, and each shape has two versions selected by the environment
            ' test.
            Select Case ccboShowDetails.SelectedIndex
                Case 0  'Agent Payout
                    Select Case ccboReportType.SelectedIndex
                        ' Result mode. The WHERE clause keeps only raw rows that found a
                        ' comparison row, so every row shown here carries audit columns.
                        Case 0  'Audit Commission Result
                            lstrSqlQuery = ""
                            ' In every report type this test decides two things. When it is true,
                            ' the query joins the comparison table without the _Bak suffix and
                            ' uses a CreditAmount1 fallback that also subtracts extracomm,
                            ' cooperativeshare, mankumutualfund and mankumicrofinance. When it is
                            ' false, the query uses the _Bak table and a fallback without those
                            ' four, although it still joins the same four tables.
                            If GmodDefault_Agent = Gbl_Env Then
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                ' Raw rows whose LoadSource is 'EX' are split by payment module:
                                ' module 44144 is shown as 'ECHECK' and any other module as 'EX'.
                                ' Every other LoadSource value passes through unchanged.
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                ' The output CreditAmount1 is the stored CreditAmount1 minus the
                                ' net fees, meaning the three fees minus their three taxes.
                                ' Example: stored value 100, fees 2 + 3 + 1, taxes 0.2 + 0.3 +
                                ' 0.1; net fees are 6 - 0.6 = 5.4, giving 94.6.
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                ' COALESCE switches to this second expression only when the
                                ' fee-minus-tax sum is NULL, which happens when any one of the six
                                ' fee or tax columns is NULL. The second expression subtracts from
                                ' Creditamount the payout, the commissions, the net fees and the
                                ' four joined extras, each extra counted as 0 when no matching row
                                ' exists.
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax + coalesce(ar.extracomm,0) + coalesce(coop.cooperativeshare,0) + coalesce(mf.mankumutualfund,0) + coalesce(mi.mankumicrofinance,0) )) as CreditAmount1,"
                                ' BeneAmt is the net payout plus the three fees, minus their
                                ' taxes, minus the four deduction columns. Example: 1000 + 6 - 0.6
                                ' - (10 + 2 + 0 + 0) = 993.4. No COALESCE is used, so a NULL in
                                ' any input makes BeneAmt NULL.
                                lstrSqlQuery &= "(((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax + InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt))) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                ' When AuditResult is -8, AuditDiff is 0. Otherwise the signed sum
                                ' is tested: if it is nonzero, CommPercentage is returned, and if
                                ' it is zero or NULL (a NULL comparison is not true), the
                                ' COALESCE-based difference is returned. Example: agent commission
                                ' 4, fixed 1, CommPercentage -5, VAT and audit values 0; the sum
                                ' is 0, so the difference is 4 + 1 = 5.
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                ' Missing comparison values count as 0. Example: commission 5,
                                ' fixed 1, VAT 0.5 gives 6.5. A raw row with no comparison row
                                ' gets 0 here rather than NULL.
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                ' The cast drops the time of day, so the audit date column shows
                                ' only the date.
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime, id,"
                                lstrSqlQuery &= "ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                ' A NULL OtherIncentive is shown as 0 under the column name Etc.
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc, OriginatingCountry,"
                                ' A NULL AuditComments is shown as an empty string in the comments
                                ' column.
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                ' AgentCommission and InvoiceNo are given defaults, but
                                ' AgentFixedAmount is not. The AgentFixedAmount column can
                                ' therefore be NULL even though TotalCommission treats it as 0.
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                ' The nolock hint reads without taking shared locks, so rows from
                                ' transactions that have not yet committed can appear in the
                                ' result.
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                ' These four LEFT joins keep every raw row even when no extra
                                ' exists. If a joined table holds more than one row for a
                                ' transactionid, that raw row appears once per match.
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= "left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                ' The comparison table links by Ref_no to the raw row's id, not by
                                ' transactionid like the four joins above.
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison comp with (nolock)  on comp.Ref_no = ret.id  "
                                ' A comparison row whose Ref_no is 0 counts the same as no
                                ' comparison row at all. Case 1 uses = 0 to return exactly the
                                ' rows this condition excludes.
                                lstrSqlQuery &= " Where  coalesce(comp.Ref_no,0) <>0 "
                                ' Each DateTime is turned into text by VB concatenation using the
                                ' current culture's format and then quoted, so SQL Server has to
                                ' be able to parse that format. Because .Date sets both bounds to
                                ' midnight and BETWEEN includes both ends, a RefDate with a time
                                ' later on the To day falls outside the range.
                                lstrSqlQuery = lstrSqlQuery & " and RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                            Else
                                ' This version is the same as the one above apart from the _Bak
                                ' comparison table and the shorter CreditAmount1 fallback. BeneAmt
                                ' uses one fewer pair of parentheses but gives the same value.
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,"
                                lstrSqlQuery &= "CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax)) as CreditAmount1,"
                                lstrSqlQuery &= "((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax +InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt)) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime,id,ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                ' The _Bak comparison table takes the place of the one used by the
                                ' other environment, and it is joined on the same Ref_no = id key.
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison_Bak comp with (nolock)  on comp.Ref_no = ret.id  "
                                lstrSqlQuery &= " Where  coalesce(comp.Ref_no,0) <>0 "
                                lstrSqlQuery = lstrSqlQuery & " and RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                            End If
                            ' The filter is added only when both check-box states match the
                            ' condition that triggered validation at the top. The same nested test
                            ' is repeated in every branch below.
                            If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                If Me.nchkOperator.CheckState = CheckState.Checked Then
                                    lstrOperatorName = Me.ctxtOperatorname.Text
                                    ' The validated text is pasted unchanged into the parentheses.
                                    ' Example: 'North', 'West''s' becomes and OperatorName in
                                    ' ('North', 'West''s').
                                    lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                End If
                            End If
                        ' Pending mode returns a reduced column set with no audit, BeneAmt,
                        ' AuditDiff or TotalCommission columns. It adds a CCN alias of
                        ' transactionid, so the grid's columns differ from those of the other
                        ' modes.
                        Case 1  'Audit Commission Pending
                            lstrSqlQuery = ""
                            If GmodDefault_Agent = Gbl_Env Then
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax + coalesce(ar.extracomm,0) + coalesce(coop.cooperativeshare,0) + coalesce(mf.mankumutualfund,0) + coalesce(mi.mankumicrofinance,0) )) as CreditAmount1,"
                                ' The fee and tax columns here are the only ones this mode returns
                                ' beyond the identifying fields and CreditAmount1.
                                lstrSqlQuery &= "NetAmountPaidOut,ret.InstantRemitFee as InstantRemitFee,OutofPocketFee,exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                ' transactionid is selected twice, once renamed CCN and once under
                                ' its own name, so the grid shows two columns holding the same
                                ' value.
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,ret.transactionid As CCN,transactionid"
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= "left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison comp with (nolock)  on comp.Ref_no = ret.id  "
                                ' This keeps raw rows with no comparison row, or with a Ref_no of
                                ' 0. It is the complement of Case 0 within the same date and
                                ' operator filters.
                                lstrSqlQuery &= " Where  coalesce(comp.Ref_no,0) =0"
                                lstrSqlQuery = lstrSqlQuery & " and RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                ' In this mode the operator filter is appended inside each
                                ' environment branch rather than once after the If. The resulting
                                ' text is the same as it would be if the filter were added once.
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            Else
                                ' This is the other environment's pending query: the _Bak
                                ' comparison table, and a CreditAmount1 fallback without the four
                                ' extras.
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax)) as CreditAmount1,"
                                lstrSqlQuery &= "NetAmountPaidOut,ret.InstantRemitFee as InstantRemitFee,OutofPocketFee,exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,ret.transactionid As CCN,transactionid"
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= "left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                ' The = 0 test against the _Bak table means the rows counted as
                                ' pending depend on which environment is active.
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison_Bak comp with (nolock)  on comp.Ref_no = ret.id  "
                                lstrSqlQuery &= " Where  coalesce(comp.Ref_no,0) =0"
                                lstrSqlQuery = lstrSqlQuery & " and RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            End If
                        ' Audit Commission mode has no Ref_no condition, so raw rows with and
                        ' without a comparison row are both returned. Comparison-based columns are
                        ' NULL for unmatched rows, except those wrapped in COALESCE.
                        Case 2  'Audit Commission
                            lstrSqlQuery = ""
                            ' The select list here is the same as in Case 0; only the WHERE clause
                            ' differs.
                            If GmodDefault_Agent = Gbl_Env Then
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc, operatorcode,operatorname,CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax + coalesce(ar.extracomm,0) + coalesce(coop.cooperativeshare,0) + coalesce(mf.mankumutualfund,0) + coalesce(mi.mankumicrofinance,0) )) as CreditAmount1,"
                                lstrSqlQuery &= "(((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax + InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt))) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime, id,"
                                lstrSqlQuery &= "ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= "left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison comp with (nolock)  on comp.Ref_no = ret.id  "
                                ' Because there is no Ref_no test, the WHERE clause starts with
                                ' the date range itself.
                                lstrSqlQuery = lstrSqlQuery & " Where RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            Else
                                ' This is the _Bak version of the unfiltered audit query.
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,"
                                lstrSqlQuery &= "CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax)) as CreditAmount1,"
                                lstrSqlQuery &= "((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax +InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt)) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime,id,ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                ' For unmatched rows in this mode, TotalCommission comes out as 0
                                ' because every term falls back to 0.
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison_Bak comp with (nolock)  on comp.Ref_no = ret.id  "
                                lstrSqlQuery = lstrSqlQuery & " Where RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            End If
                        ' The EX+ECheck mode builds the same SQL as Case 2, apart from spacing. No
                        ' LoadSource condition is added, so the EX and ECHECK split shows only in
                        ' the LoadSource column.
                        Case 3  'EX+ECheck
                            lstrSqlQuery = ""
                            ' This is the same environment switch as in the other report types.
                            If GmodDefault_Agent = Gbl_Env Then
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax + coalesce(ar.extracomm,0) + coalesce(coop.cooperativeshare,0) + coalesce(mf.mankumutualfund,0) + coalesce(mi.mankumicrofinance,0) )) as CreditAmount1,"
                                lstrSqlQuery &= "(((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax + InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt))) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime,id,"
                                lstrSqlQuery &= "ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison comp with (nolock)  on comp.Ref_no = ret.id  "
                                ' This is the same date range as Case 2, with no Ref_no or
                                ' LoadSource restriction.
                                lstrSqlQuery = lstrSqlQuery & " Where RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            Else
                                ' This is the _Bak version for this mode, again matching Case 2's
                                ' _Bak text apart from spacing and letter case.
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,"
                                lstrSqlQuery &= "CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax)) as CreditAmount1,"
                                lstrSqlQuery &= "((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax +InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt)) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime,id,ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison_BAK comp with (nolock)  on comp.Ref_no = ret.id  "
                                lstrSqlQuery = lstrSqlQuery & " Where RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            End If
                        ' The All mode also builds the same SQL as Case 2: every raw row in the
                        ' date range, optionally narrowed by operator.
                        Case 4  'All
                            lstrSqlQuery = ""
                            ' This is the same environment switch between the plain and _Bak
                            ' comparison tables.
                            If GmodDefault_Agent = Gbl_Env Then
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax + coalesce(ar.extracomm,0) + coalesce(coop.cooperativeshare,0) + coalesce(mf.mankumutualfund,0) + coalesce(mi.mankumicrofinance,0) )) as CreditAmount1,"
                                lstrSqlQuery &= "(((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax + InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt))) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime,id,ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison comp with (nolock)  on comp.Ref_no = ret.id  "
                                ' No further WHERE conditions follow except the optional operator
                                ' list.
                                lstrSqlQuery = lstrSqlQuery & " Where RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            Else
                                ' This is the _Bak version of the All query.
                                lstrSqlQuery &= " select paymentmodule,paystatusdesc,operatorcode,operatorname,"
                                lstrSqlQuery &= "CountryCode,Countryname,"
                                lstrSqlQuery &= "DebitAgentCode,AgentName,CreditBankCode,BankName,BranchCode,BranchName,"
                                lstrSqlQuery &= "case when loadsource='EX' then (case when paymentmodule in (44144) then 'ECHECK' else 'EX' end) else LoadSource end as LoadSource,"
                                lstrSqlQuery &= "CurrencyCode,AuditResult,CommPercentage,CommCreditAmount,FixedAmount,AgentCollectAmt,OperatorCollectAmt,"
                                lstrSqlQuery &= "CreditAmount1- coalesce(InstantRemitFee + ExchangeFee + OutofPocketFee - InstantRemitFeetax - ExchangeFeeTax - OutofPocketFeeTax, "
                                lstrSqlQuery &= "(Creditamount)-(NetAmountPaidOut + commcreditamount + fixedamount + Instantremitfee + exchangefee + outofpocketfee - instantremitfeetax - exchangefeetax - outofpocketfeetax)) as CreditAmount1,"
                                lstrSqlQuery &= "((NetAmountPaidOut"
                                lstrSqlQuery &= " + ExchangeFee"
                                lstrSqlQuery &= " + InstantRemitFee"
                                lstrSqlQuery &= " + OutofPocketFee )"
                                lstrSqlQuery &= "-(ExchangeFeeTax +InstantRemitFeeTax + OutofPocketFeeTax)-(CommCreditAmount+ FixedAmount + AgentCollectAmt + OperatorCollectAmt)) as BeneAmt, NetAmountPaidOut,AuditAgentCommission,AuditVatAmount,AuditFCE,"
                                lstrSqlQuery &= "CASE WHEN AuditResult<>-8 THEN (case when sign(comp.agentcommission+ comp.agentfixedamount + CommPercentage + comp.vatAmount-comp.auditFCE-comp.auditagentcommission-comp.auditvatamount)<>0 then CommPercentage else coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0)- coalesce(comp.AuditFCE,0) + (coalesce(comp.vatAmount,0) - coalesce(comp.AuditVatAmount,0)) - coalesce(comp.AuditAgentCommission,0) - coalesce(comp.auditvatamount,0) end) ELSE 0 END AS AuditDiff,"
                                lstrSqlQuery &= "coalesce(comp.agentcommission,0) + coalesce(comp.AgentFixedAmount,0) + (coalesce(comp.vatAmount,0) ) as TotalCommission,"
                                lstrSqlQuery &= "auditby,cast(auditdate as date) as auditdate,crtd_datetime,mdfy_datetime,id,ret.InstantRemitFee,ret.OutofPocketFee,ret.exchangefee,InstantRemitFeeTax,OutofPocketFeeTax,ExchangeFeeTax,"
                                lstrSqlQuery &= "Coalesce(OtherIncentive,0)As Etc,OriginatingCountry,"
                                lstrSqlQuery &= "coalesce(AuditComments,'') as comments, create_user, transactionid, "
                                lstrSqlQuery &= "coalesce(AgentCommission,0) As AgentCommission,coalesce(comp.invoiceNo,'') as InvoiceNo,comp.AgentFixedAmount as AgentFixedAmount "
                                lstrSqlQuery &= " From Ria_Raw_Transactions_DL Ret with (nolock)"
                                lstrSqlQuery &= " left outer join aria.dbo.aria_em_extracommission ar on ar.ccn=ret.transactionid"
                                lstrSqlQuery &= " left outer join aria.dbo.lia_ym_cooperativeshare coop on coop.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mg_mankuMutualFund mf on mf.ccn=ret.transactionid "
                                lstrSqlQuery &= " left outer join aria.dbo.aria_mh_mankuMicrofinance mi on mi.ccn=ret.transactionid "
                                lstrSqlQuery &= "LEFT OUTER JOIN  Ria_Commission_Comparison_BAK comp with (nolock)  on comp.Ref_no = ret.id  "
                                lstrSqlQuery = lstrSqlQuery & " Where RefDate between'" & Me.dtxtDatefrom.DateTime.Date & "'"
                                lstrSqlQuery = lstrSqlQuery & " and '" & Me.dtxtDateTo.DateTime.Date & "'"
                                If Me.nchkIgnoreBoth.CheckState = CheckState.Unchecked Then
                                    If Me.nchkOperator.CheckState = CheckState.Checked Then
                                        lstrOperatorName = Me.ctxtOperatorname.Text
                                        lstrSqlQuery = lstrSqlQuery & " and OperatorName in (" & lstrOperatorName.Trim() & ")"
                                    End If
                                End If
                            End If
                    End Select
            End Select

            ' Only when this mode matches are the suffix, logging and encryption applied.
            ' Otherwise the plain SQL text goes straight to the engine.
            If GmodDefault = Gbl_nonChilkat Then
                ' The random value is kept in the shared global Gbl_RndnumberSQLScript, so code
                ' elsewhere can read the value used for this query.
                Gbl_RndnumberSQLScript = CStr(Rnd())
                ' The suffix is Gbl_RandomLogChar followed by the random number. It is part of the
                ' text that is logged and then encrypted.
                lstrSqlQuery = lstrSqlQuery & Gbl_RandomLogChar & Gbl_RndnumberSQLScript
                ' The plain query, with its suffix, is written to the script log before
                ' encryption, so the log records the readable SQL.
                Logger.WriteLog(LogCategory.ScriptLog, "GenerateOnlineQuery -> " & lstrSqlQuery)
                ' After this line lstrSqlQuery holds the text returned by EncryptSql for
                ' GstrReportCode, and that text, not the plain SQL, is what ExecuteProcedure
                ' receives. The encrypted form is then logged as well.
                lstrSqlQuery = CommonCryptoEngine.EncryptSql(lstrSqlQuery, GstrReportCode)
                Logger.WriteLog(LogCategory.ScriptLog, "GenerateOnlineQuery encrypted -> " & lstrSqlQuery)
            End If

            ' The result is a DataTable, or Nothing. On Nothing the grid stays cleared, no message
            ' is shown and blnDataLoadedProperly is not changed.
            dtAuditBankDetails = OBJDBENGINE.ExecuteProcedure(lstrSqlQuery, GmodDefault_Host, GstrReportCode_PaymentReport, GstrDatabaseNames(0), lstrCustName, GmodDefault)

            ' A Nothing result skips both the binding and the no-data message, leaving the grid
            ' source empty as set at the top.
            If Not dtAuditBankDetails Is Nothing Then
                If dtAuditBankDetails.Rows.Count > 0 Then
                    ' The old columns are cleared before binding so the grid builds a fresh set
                    ' from the new table. Pending mode returns different columns from the other
                    ' modes, so columns from the previous search must not remain.
                    grvwAuditBankDetails.Columns.Clear()
                    grAuditBankDetails.DataSource = dtAuditBankDetails.DefaultView
                    ' Turning auto width off lets columns keep their own widths, and a wide result
                    ' scrolls sideways instead of being squeezed.
                    grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                End If
                ' This repeats the row-count test above so that the column setup and the
                ' empty-result message share one If/Else.
                If dtAuditBankDetails.Rows.Count <> 0 Then
                    ' Every query variant starts with paymentmodule and paystatusdesc, so these
                    ' two widths always apply to those columns.
                    grvwAuditBankDetails.Columns(0).Width = 90
                    grvwAuditBankDetails.Columns(1).Width = 90
                    Dim lint As Integer
                    ' The same index is used for the grid column and the DataTable column. This
                    ' relies on the columns the grid just generated being in the table's order,
                    ' with none added or hidden.
                    For lint = 0 To grvwAuditBankDetails.Columns.Count - 1
                        grvwAuditBankDetails.Columns(lint).OptionsColumn.ReadOnly = True
                        grvwAuditBankDetails.Columns(lint).OptionsColumn.AllowEdit = False
                        ' The checked-list filter popup lets the user tick several values of a
                        ' column at once instead of building a filter expression.
                        grvwAuditBankDetails.Columns(lint).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                        ' Each column name is appended to the freeze-column picker. This method
                        ' does not clear the picker's items first.
                        chkCboFreezeColumn.Properties.Items.Add(dtAuditBankDetails.Columns(lint).ToString.Trim)
                    Next
                    grvwAuditBankDetails.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                    ' The footer summary counts rows using the first column. For example, 250 rows
                    ' show as Count= 250 Records.
                    grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                    grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = "Count= {0} Records"
                    ' Other code can read blnDataLoadedProperly to tell whether the grid now holds
                    ' rows from this search.
                    blnDataLoadedProperly = True
                    Me.Cursor = Cursors.Arrow
                Else
                    ' A zero-row result shows this message and returns early. The grid source
                    ' stays empty from the clearing at the top, but dtAuditBankDetails keeps the
                    ' empty table.
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("No Details Found", "Search Window", MessageBoxButtons.OK)
                    blnDataLoadedProperly = False
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If
            ' This line resets the cursor for the path where the engine returned Nothing, which
            ' skips both inner branches.
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Every failure ends here, from list validation through SQL execution and grid setup.
            ' This method does not reset the cursor itself on this path.
            Call HandleFormException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that the text is a comma-separated list of single-quoted names before it is inserted
    ''' into SQL. If the text does not match, it throws ArgumentException.
    ''' </summary>
    Private Shared Sub ValidateOperatorNameList(ByVal value As String)
        ' Nothing is treated as an empty string, which then fails the pattern, because at least
        ' one quoted item is required. Trimming also removes a trailing newline, so the $ anchor
        ' cannot match before one.
        Dim lstrList As String = If(value, "").Trim()
        ' Each item is a single quote, then any characters except a lone quote, with a doubled
        ' quote '' standing for one quote, then a closing quote. Commas with optional spaces
        ' separate the items. Examples: 'North', 'West''s' passes, and so does '' (an empty name).
        ' North fails, and so do 'North' 'West' and 'North',West.
        If Not Regex.IsMatch(lstrList, "^'(?:[^']|'')*'(?:\s*,\s*'(?:[^']|'')*')*$") Then
            ' The message describes the expected format. It reaches the user through the caller's
            ' Catch, which passes the exception to HandleFormException.
            Throw New ArgumentException("Operator names must be a comma-separated list of quoted names.")
        End If
    End Sub

End Class
