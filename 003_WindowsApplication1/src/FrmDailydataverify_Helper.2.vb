' Builds Oracle SQL text that compares client records held in local tables with the same clients
' read over the cmldlink database link, for the daily data verification form. GetDataQuery1 and
' GetDataQuery2 map each side onto one shared list of column aliases and mark their rows through
' src1 or src2. GetDataQuery unions the two branches, adds the form's own-code and date filters to
' each one, groups on every compared column and keeps the groups whose per-side row counts differ.
' FillOwnCode_Query reuses the same branches without filters to list the own codes that have
' differences. Only GetDataQuery reads the form, so it needs the constructor that takes one;
' nothing here runs SQL, and callers execute the returned text.
Option Compare Text

Public Class FrmDailydataverify_Helper
#Region "Fields"
    ''' <summary>
    ''' Source of the own-code and date filters that GetRequiredCondition reads. Only the
    ''' constructor that takes the form sets it; after the parameterless constructor it stays
    ''' Nothing, and GetDataQuery would fail on its first form access. GetDataQuery1, GetDataQuery2
    ''' and FillOwnCode_Query never touch it.
    ''' </summary>
    Private moForm As FrmDailyDataVerify = Nothing
    ' The GROUP BY over every compared column that GetDataQuery and FillOwnCode_Query both use.
    Private Const ComparedColumnsGroupBy As String = " group by OwnCode,          TerminalId,          FirmNumber,          FirstName,          MiddleName,          Lastname,          StdIsdCode,          MobileNo,          ResidenceNo,          FaxNo,          PanNo,          EmailId,          DateofBirth,          PermanentAddress1,          PermanentAddress2,          PermanentAddress3,          PermanentCountry,          PermanentState,          PermanentCity,          PermanentPinCode,          CorrAddress1,          CorrAddress2,          CorrAddress3,          CorrCountry,          CorrState,          CorrCity,          CorrPinCode,          Prefix,          OfficeNo,          FatherName,          DateOfAgreement,          TelephoneNo1,          TelephoneNo2,          TelephoneNo3,          PagerNo,          SebiRegNo,          ReferredBy,          ActiveClient,          MicrCode,           DpCode ,           DpId ,           BenAcc ,           ExchangeCode ,           IsBenAccount ,           IsDpPoaGiven ,           IsRestrict ,           DpProductionCode ,           IsMarginBenefit ,           IsDpDefault ,           BankCode,           BankName,           BankAccNo,           BankAccType,           BankBranchCode,           BankMicrCode,           IsBankPoaGiven,           BankRtgsName,           BankIfscCode,           BankProductCode,           BankDefaultMode,           DpBankClientLevelPwd,           DpBankConfirmClientPwd,           UccCategory,           CashSegment,           FutureTrade,           OptionTrade,           DpbankBranchCode,           FamilyCode,           DpBankDpCode,           DpBankDpId,           DpBankBenAcc,           DpBankCode,           DpBankName,           DpBankAccNo,           DpBankAccType,           DpBankBankBranchCode,           DpBankMicrCode,           DpBankIsPoaGiven,           DpBankClientIsMinor,           DpBankClientAccess,           DpBankBankCode6a7a,           DpBankProductCode,           DpBankDefaultMode   "
#End Region

#Region "Constructor"

    ''' <summary>
    ''' Leaves moForm as Nothing, so an instance built this way can serve only the methods that do
    ''' not read the form.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Keeps a reference to the form, not a copy of its values, so each GetDataQuery call reads the
    ''' filters as they stand at that moment.
    ''' </summary>
    Public Sub New(ByVal poForm As FrmDailyDataVerify)
        moForm = poForm
    End Sub

#End Region

#Region "private Methods"

    ''' <summary>
    ''' Returns extra WHERE terms for one branch query. Each term starts with " and " because it is
    ''' appended right after that branch's last condition. The caller names the column to filter in
    ''' each case, and String.Empty for either name drops that filter. Example: with own codes
    ''' selected and a date set, the result reads " and  ta.cowncode  in ('...') and
    ''' tblclmast.dtransmitdate  between to_date(...) and to_date(...)".
    ''' </summary>
    Private Function GetRequiredCondition(ByVal lcOwnCodeName As String, ByVal lcDateColName As String) As String

        ' Starts empty, so with no selections the branch query is used unchanged.
        Dim lcCondition As String = String.Empty

        ' The own-code term is added only when the combo's trimmed value is non-empty. The form
        ' reads its own codes through GetProperOwnCode, and they pass through QuoteOwnCodeList so
        ' that a quote inside a code cannot end the SQL literal.
        If moForm.chkcboOwnCode.EditValue.Trim().Equals(String.Empty) = False AndAlso
            lcOwnCodeName.Equals(String.Empty) = False Then
            ' The outer quotes added here, together with the ',' separators kept inside the list,
            ' give a literal list such as ('A1','B2').
            lcCondition = lcCondition & " and " & lcOwnCodeName & " in ('" & QuoteOwnCodeList(moForm.GetProperOwnCode()) & "')"
        End If

        ' A date equal to New Date(1, 1, 1), the DateTime default, counts as unset. The range term
        ' is added when at least one of the two pickers holds a different date.
        If (moForm.dtxtDatefrom.DateTime.Date.CompareTo(New Date(1, 1, 1)) <> 0 Or
            moForm.dtxtDateTo.DateTime.Date.CompareTo(New Date(1, 1, 1)) <> 0) AndAlso
            lcDateColName.Equals(String.Empty) = False Then

            ' Each date is written as dd/MM/yyyy whatever the culture, the mask to_date reads, so
            ' a month-first culture neither swaps day and month nor fails. BETWEEN includes both
            ' bounds, each at midnight.
            lcCondition = lcCondition & " and " & lcDateColName & " between to_date('" & moForm.dtxtDatefrom.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') and to_date('" & moForm.dtxtDateTo.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy')"

        End If
        ' Returns String.Empty when neither filter applies, so appending the result leaves the
        ' branch's WHERE clause as it was.
        Return lcCondition
    End Function

    ''' <summary>
    ''' Doubles every single quote inside each code so the list can sit inside an Oracle string
    ''' literal. The input is taken as codes joined by the three-character separator ','. Splitting
    ''' on that separator first means its own quotes are not doubled. Example: A1','O'K splits into
    ''' A1 and O'K, becomes A1 and O''K, and is rejoined as A1','O''K. A Nothing input returns an
    ''' empty string.
    ''' </summary>
    Private Function QuoteOwnCodeList(ByVal lcOwnCodes As String) As String
        If lcOwnCodes Is Nothing Then
            Return String.Empty
        End If
        ' StringSplitOptions.None keeps empty pieces, so an empty code stays in place and the
        ' number of codes does not change.
        Dim laCodes() As String = lcOwnCodes.Split(New String() {"','"}, StringSplitOptions.None)
        For lnIndex As Integer = 0 To laCodes.Length - 1
            ' Replace changes every quote in the piece, so a code with two quotes gets both
            ' doubled.
            laCodes(lnIndex) = laCodes(lnIndex).Replace("'", "''")
        Next
        ' Rejoins the pieces with the same separator. The caller adds the opening and closing
        ' quotes.
        Return String.Join("','", laCodes)
    End Function

#End Region

#Region "Friend Methods"

    ''' <summary>
    ''' Local side of the comparison. It joins seven tables on the common client number, and all
    ''' except tblcldetails and tblclmast also on the firm number, and keeps only clients whose
    ''' tblclmast status is 'T'. Each row carries src1 = 1 and a null src2, so COUNT(src1) in
    ''' GetDataQuery counts only the rows from this branch.
    ''' </summary>
    Friend Function GetDataQuery1() As String
        ' The text ends inside the WHERE clause, so the " and ..." terms from GetRequiredCondition
        ' extend it. The IN subquery on tblclmast repeats the join already made and adds the
        ' status 'T' test. The aliases here name the columns of the UNION ALL result, since Oracle
        ' takes column names from the first branch. CorrPinCode is the one local column turned
        ' into a number, to line up with the remote pin-code choice.
        Dim lcQuery As String = "select ta.cowncode as OwnCode,        ta.cterminalid as TerminalId,        ta.cfirmnumber as FirmNumber,        trim(tb.cclientfirstname) as FirstName,        tb.cclientmiddlename as MiddleName,        tb.cclientlastname as Lastname,        tb.cstdisdcode as StdIsdCode,        tb.cmobilenumber as MobileNo,        tb.cresnumber as ResidenceNo,        tb.cfaxnumber as FaxNo,        tb.cpannumber as PanNo,        tb.cemailaddress as EmailId,        tb.ddateofbirth as DateofBirth,        tb.cclientaddress1 as PermanentAddress1,        tb.cclientaddress2 as PermanentAddress2,        tb.cclientaddress3 as PermanentAddress3,        tb.cclientcountry as PermanentCountry,        tb.cclientstate as PermanentState,        tb.cclientcity as PermanentCity,        tb.cclientpin as PermanentPinCode,        tb.ccorrosaddress1 as CorrAddress1,        tb.ccorrosaddress2 as CorrAddress2,        tb.ccorrosaddress3 as CorrAddress3,        tb.ccorroscountry as CorrCountry,        tb.ccorrosstate as CorrState,        tb.ccorroscity as CorrCity,        to_number(tb.ccorrospin) as CorrPinCode,        tb.cprefix as Prefix,        tb.cofficenumber as OfficeNo,        tb.cfathersname as FatherName,        tc.ddateofagreement as DateOfAgreement,        tc.ctelephoneno1 as TelephoneNo1,        tc.ctelephoneno2 as TelephoneNo2,        tc.ctelephoneno3 as TelephoneNo3,        tc.cpager as PagerNo,        tc.csebiregno as SebiRegNo,        tc.creferredby as ReferredBy,        tc.cactiveclient as ActiveClient,        tc.cmicrcode as MicrCode,        tdp.cdpcode as DpCode,        tdp.cdpid as DpId,        tdp.cbenificiaryaccount as BenAcc,        tdp.cexchangecode as ExchangeCode,        tdp.cbenaccount as IsBenAccount,        tdp.cpoagiven as IsDpPoaGiven,        tdp.crestrict as IsRestrict,        tdp.nproductioncode as DpProductionCode,        tdp.cmarginbenifit as IsMarginBenefit,        tdp.cdefault as IsDpDefault,        tclbank.cbankcode as BankCode,        tclbank.cbankname as BankName,        tclbank.cbankaccountnumber as BankAccNo,        tclbank.nbankaccounttype as BankAccType,        tclbank.cbranchcode as BankBranchCode,        tclbank.cbankmicrcode as BankMicrCode,        tclbank.cpoagiven as IsBankPoaGiven,        tclbank.crtgsname as BankRtgsName,        tclbank.cifsccode as BankIfscCode,        tclbank.nproductcode as BankProductCode,        tclbank.cdefaultmode as BankDefaultMode,        tdpbank.cclientlevelpassword as DpBankClientLevelPwd,        tdpbank.cconfirmclientpassword as DpBankConfirmClientPwd,        tdpbank.cuccclientcategory as UccCategory,        tdpbank.ccashsegment as CashSegment,        tdpbank.cfuturetrades as FutureTrade,        tdpbank.coptiontrades as OptionTrade,        tdpbank.cbranchcode as DpbankBranchCode,        tdpbank.cfamilycode as FamilyCode,        tdpbank.cdpcode as DpBankDpCode,        tdpbank.cdpid as DpBankDpId,        tdpbank.cbenificiaryaccount as DpBankBenAcc,        tdpbank.cbankcode as DpBankCode,        tdpbank.cbankname as DpBankName,        tdpbank.cbankaccountnumber as DpBankAccNo,        tdpbank.nbankaccounttype as DpBankAccType,        tdpbank.cbankbranchcode as DpBankBankBranchCode,        tdpbank.cbankmicrcode as DpBankMicrCode,        tdpbank.cpoagiven as DpBankIsPoaGiven,        tdpbank.cclientminorstatus as DpBankClientIsMinor,        tdpbank.cenableclientaccess as DpBankClientAccess,        tdpbank.cbankcode6a7a as DpBankBankCode6a7a,        tdpbank.nproductcode as DpBankProductCode,        tdpbank.cdefaultmode as DpBankDefaultMode,        1 as src1,        to_number(null) as src2   from tblldcldetails     ta,        tblcldetails       tb,        tblldclcontactinfo tc,        tblldcldpdetails   tdp,        tblldclbankdetails tclbank,        tblclmast          tblclmast,        tblldcldpbank      tdpbank  where ta.ncommonclientnumber = tb.ncommonclientnumber    and ta.ncommonclientnumber = tc.ncommonclientnumber    and ta.cfirmnumber = tc.cfirmnumber    and ta.ncommonclientnumber = tdp.ncommonclientnumber    and ta.cfirmnumber = tdp.cfirmnumber    and ta.ncommonclientnumber = tclbank.ncommonclientnumber    and ta.cfirmnumber = tclbank.cfirmnumber    and ta.ncommonclientnumber = tdpbank.ncommonclientnumber    and ta.cfirmnumber = tdpbank.cfirmnumber    and ta.ncommonclientnumber= tblclmast.ncommonclientnumber   and ta.ncommonclientnumber in        (select ncommonclientnumber           from tblclmast          where ncommonclientnumber = ta.ncommonclientnumber            and tblclmast.cclientstatus = 'T') "
        Return lcQuery
    End Function

    ''' <summary>
    ''' Remote side. It gives the same aliases in the same order, reads tables over the cmldlink
    ''' database link and joins them on own code and firm number, with code as a third key for some
    ''' of them. Like the local side, it is limited through tblldcldetails and tblclmast to clients
    ''' with status 'T'. Its rows carry a null src1 and src2 = 2. Values are shaped to match the
    ''' local side: text is cut with substr, null or all-space text becomes ' ' through
    ''' nvl(trim(...)), and constants fill columns the remote side lacks.
    ''' </summary>
    Friend Function GetDataQuery2() As String
        ' Each correspondence address, country, state and city falls back to the permanent value
        ' when its trimmed text is blank, because Oracle DECODE matches a null with a null and
        ' TRIM of spaces gives null. CorrPinCode falls back when ncorrpincode is 0. Account types
        ' map Savings to 1, Current to 2, Others to 3 and any other text to 1, so they compare
        ' with the local nbankaccounttype. The alias BenAcct still lands in the union column named
        ' BenAcc.
        Dim lcQuery As String = "select ldfibs.oowncode as OwnCode,        ldfibs.ctermcode as TerminalId,        ldfibs.firmnumber as FirmNumber,        trim(ldfibs.fibsacct) as FirstName,        substr(accountaddressdetail.csecondname, 1, 30) as MiddleName,        nvl(TRIM(substr(accountaddressdetail.clastname, 1, 30)), '.') as Lastname,        nvl(trim(accountaddressdetail.cstdno), ' ') as StdIsdCode,        nvl(trim(accountaddressdetail.mobile), ' ') as MobileNo,        accountaddressdetail.tel1 as ResidenceNo,        accountaddressdetail.fax as FaxNo,        substr(accountaddressdetail.pangir, 1, 10) as PanNo,        trim(substr(clemaildetail.email, 1, 80)) as EmailId,        tblclientuccdetail.ddateofbirth as DateofBirth,        substr(accountaddressdetail.address1, 1, 30) as PermanentAddress1,        substr(accountaddressdetail.address2, 1, 30) as PermanentAddress2,        substr(accountaddressdetail.address3, 1, 30) as PermanentAddress3,        accountaddressdetail.country as PermanentCountry,        accountaddressdetail.cstate as PermanentState,        accountaddressdetail.city as PermanentCity,        TRIM(accountaddressdetail.pincode) as PermanentPinCode,        decode(TRIM(accountaddressdetail.ccorraddress1),               '',               substr(accountaddressdetail.address1, 1, 30),               substr(accountaddressdetail.ccorraddress1, 1, 30)) as CorrAddress1,        decode(TRIM(accountaddressdetail.ccorraddress2),               '',               substr(accountaddressdetail.address2, 1, 30),               substr(accountaddressdetail.ccorraddress2, 1, 30)) as CorrAddress2,        decode(TRIM(accountaddressdetail.ccorraddress3),               '',               substr(accountaddressdetail.address3, 1, 30),               substr(accountaddressdetail.ccorraddress3, 1, 30)) as CorrAddress3,        decode(TRIM(accountaddressdetail.ccorrcountry),               '',               accountaddressdetail.country,               accountaddressdetail.ccorrcountry) as CorrCountry,        decode(TRIM(accountaddressdetail.ccorrstate),               '',               accountaddressdetail.cstate,               accountaddressdetail.ccorrstate) as CorrState,        decode(TRIM(accountaddressdetail.ccorrcity),               '',               accountaddressdetail.city,               accountaddressdetail.ccorrcity) as CorrCity,        decode(accountaddressdetail.ncorrpincode,               0,               accountaddressdetail.pincode,               accountaddressdetail.ncorrpincode) as CorrPinCode,        accountaddressdetail.prefix as Prefix,        accountaddressdetail.tel2 as OfficeNo,        ' ' as FatherName,        tblclientuccdetail.dagreementdate as DateOfAgreement,        nvl(trim(accountaddressdetail.tel1), ' ') as TelephoneNo1,        nvl(trim(accountaddressdetail.tel2), ' ') as TelephoneNo2,        nvl(trim(accountaddressdetail.tel3), ' ') as TelephoneNo3,        nvl(trim(accountaddressdetail.pager), ' ') as PagerNo,        nvl(trim(accountaddressdetail.sebiregno), ' ') as SebiRegNo,        nvl(trim(accountaddressdetail.referred), ' ') as ReferredBy,        nvl(trim(cldetail.active), 'Y') as ActiveClient,        nvl(trim(accountbank.cmicrbankcode), ' ') as MicrCode,        trim(cldpaccts.dpcode) as DpCode,        trim(cldpaccts.dpid) as DpId,        trim(cldpaccts.benificiaryacct) as BenAcct,        rtrim(cldpaccts.cexchange) as ExchangeCode,        cldpaccts.cfirmbenificiary as IsBenAccount,        cldpaccts.cpowerofattorney as IsDpPoaGiven,        cldpaccts.crestrictoutgoing as IsRestrict,        cldpaccts.nproductcode as DpProductionCode,        cldpaccts.cmarginbenefit as IsMarginBenefit,        cldpaccts.cldefault as IsDpDefault,        clientbank.bankcode as BankCode,        clientbank.bankname as BankName,        clientbank.bankaccountnumber as BankAccNo,        decode(clientbank.bankaccounttype,               'Savings',               1,               'Current',               2,               'Others',               3,               1) as BankAccType,        clientbank.bankbranchcode as BankBranchCode,        clientbank.cmicrbankcode as BankMicrCode,        clientbank.cpowerofattorney as IsBankPoaGiven,        clientbank.CCHEQUEPRINTNAME as BankRtgsName,        clientbank.cifsccode as BankIfscCode,        to_number(nvl(trim(clientbank.NPRODUCTCODE), 0)) as BankProductCode,        clientbank.CDEFAULTMODE as BankDefaultMode,        clemaildetail.Cclientlevelpassword as DpBankClientLevelPwd,        clemaildetail.cconfirmclientpassword as DpBankConfirmClientPwd,        tblclientuccdetail.cuccclientcategory as UccCategory,        ' ' as CashSegment,        ' ' as FutureTrade,        ' ' as OptionTrade,        ldfibs.brcode as DpbankBranchCode,        ldfibs.family as FamilyCode,        substr(accountgensplit.dpcode, 1, 8) as DpBankDpCode,        substr(accountgensplit.dpid, 1, 8) as DpBankDpId,        accountgensplit.benificiaryacct as DpBankBenAcc,        accountbank.bankcode as DpBankCode,        accountbank.bankname as DpBankName,        accountbank.acnumber as DpBankAccNo,        decode(accountbank.bankaccounttype,               'Savings',               1,               'Current',               2,               'Others',               3,               1) as DpBankAccType,        accountbank.bankbranchcode as DpBankBankBranchCode,        accountbank.cmicrbankcode as DpBankMicrCode,        accountbank.cpowerofattorney as DpBankIsPoaGiven,        'N' as DpBankClientIsMinor,        cldetail.cenableclientaccess as DpBankClientAccess,        accountgensub.cbankcode as DpBankBankCode6a7a,        accountbank.NPRODUCTCODE as DpBankProductCode,        accountbank.CDEFAULTMODE as DpBankDefaultMode,        to_number(null) as src1,        2 as src2   from accountaddressdetail@cmldlink,        ldfibs@cmldlink,        tblclientuccdetail@cmldlink tblclientuccdetail,        clemaildetail@cmldlink      clemaildetail,        accountbank@cmldlink        accountbank,        cldetail@cmldlink           cldetail,        CLDP@cmldlink               cldpaccts,        clientbank@cmldlink         clientbank,        accountgensplit@cmldlink    accountgensplit,        accountgensub@cmldlink      accountgensub,        tblclmast                   tblclmast,        tblldcldetails              tblldcldetails  where ldfibs.code = accountaddressdetail.code    and ldfibs.oowncode = accountaddressdetail.oowncode    and ldfibs.firmnumber = accountaddressdetail.firmnumber    and ldfibs.oowncode = tblclientuccdetail.cclientcode    and ldfibs.firmnumber = tblclientuccdetail.cfirmnumber    and ldfibs.code = tblclientuccdetail.cinternalcode    and ldfibs.oowncode = clemaildetail.oowncode    and ldfibs.firmnumber = clemaildetail.firmnumber    and ldfibs.code = clemaildetail.code    and ldfibs.oowncode = accountbank.oowncode    and ldfibs.firmnumber = accountbank.firmnumber    and ldfibs.oowncode = cldetail.oowncode    and ldfibs.firmnumber = cldetail.firmnumber    and ldfibs.code = cldetail.code    and ldfibs.oowncode = cldpaccts.oowncode    and ldfibs.firmnumber = cldpaccts.firmnumber    and ldfibs.oowncode = clientbank.oowncode    and ldfibs.firmnumber = clientbank.firmnumber    and ldfibs.oowncode = accountgensplit.oowncode    and ldfibs.firmnumber = accountgensplit.firmnumber    and ldfibs.oowncode = accountgensub.oowncode    and ldfibs.firmnumber = accountgensub.firmnumber    and ldfibs.oowncode=tblldcldetails.cowncode   and ldfibs.firmnumber=tblldcldetails.cfirmnumber   and tblldcldetails.ncommonclientnumber=tblclmast.ncommonclientnumber   and ldfibs.oowncode in        (select tblldcldetails.cowncode           from tblclmast, tblldcldetails          where tblldcldetails.cowncode = ldfibs.oowncode            and tblclmast.ncommonclientnumber =                tblldcldetails.ncommonclientnumber            and tblclmast.cclientstatus = 'T') "
        Return lcQuery
    End Function

    ''' <summary>
    ''' Returns the mismatch report. Each branch gets its own filter on its own-code column and on
    ''' tblclmast.dtransmitdate before the union, so both sides cover the same codes and dates.
    ''' Grouping on every compared column puts identical rows from both sides into one group, and
    ''' GROUP BY treats nulls as equal. COUNT ignores nulls, so CNT1 counts the local rows in a
    ''' group and CNT2 the remote rows. Example: a client whose email differs gives two groups, one
    ''' with CNT1 1 and CNT2 0 and one with 0 and 1. A matching client gives 1 and 1, and HAVING
    ''' drops it.
    ''' </summary>
    Friend Function GetDataQuery() As String
        ' Quoted aliases keep their mixed case in the result, and BenAcc comes out as
        ' BenificiaryAccount. CNT1 and CNT2 are unquoted, so Oracle returns them in upper case. A
        ' row repeated on one side also shows, for example with CNT1 2 against CNT2 1.
        Dim lcQuery As String = " select OwnCode as ""OwnCode"",       TerminalId as ""TerminalId"",       FirmNumber as ""FirmNumber"",       FirstName as ""FirstName"",       MiddleName as ""MiddleName"",       Lastname as ""Lastname"",       StdIsdCode as ""StdIsdCode"",       MobileNo as ""MobileNo"",       ResidenceNo as ""ResidenceNo"",       FaxNo as ""FaxNo"",       PanNo as ""PanNo"",       EmailId as ""EmailId"",       DateofBirth as ""DateofBirth"",       PermanentAddress1 as ""PermanentAddress1"",       PermanentAddress2 as ""PermanentAddress2"",       PermanentAddress3 as ""PermanentAddress3"",       PermanentCountry as ""PermanentCountry"",       PermanentState as ""PermanentState"",       PermanentCity as ""PermanentCity"",       PermanentPinCode as ""PermanentPinCode"",       CorrAddress1 as ""CorrAddress1"",       CorrAddress2 as ""CorrAddress2"",       CorrAddress3 as ""CorrAddress3"",       CorrCountry as ""CorrCountry"",       CorrState as ""CorrState"",       CorrCity as ""CorrCity"",       CorrPinCode as ""CorrPinCode"",       Prefix as ""Prefix"",       OfficeNo as ""OfficeNo"",       FatherName as ""FatherName"",       DateOfAgreement as ""DateOfAgreement"",       TelephoneNo1 as ""TelephoneNo1"",       TelephoneNo2 as ""TelephoneNo2"",       TelephoneNo3 as ""TelephoneNo3"",       PagerNo as ""PagerNo"",       SebiRegNo as ""SebiRegNo"",       ReferredBy as ""ReferredBy"",       ActiveClient as ""ActiveClient"",       MicrCode as ""MicrCode"",       DpCode as ""DpCode"",        DpId as ""DpId"",        BenAcc as ""BenificiaryAccount"",        ExchangeCode as ""ExchangeCode"",        IsBenAccount as ""IsBenAccount"",        IsDpPoaGiven as ""IsDpPoaGiven"",        IsRestrict as ""IsRestrict"",        DpProductionCode as ""DpProductionCode"",        IsMarginBenefit as ""IsMarginBenefit"",        IsDpDefault as ""IsDpDefault"",        BankCode as ""BankCode"",        BankName as ""BankName"",        BankAccNo as ""BankAccNo"",        BankAccType as ""BankAccType"",        BankBranchCode as ""BankBranchCode"",        BankMicrCode as ""BankMicrCode"",        IsBankPoaGiven as ""IsBankPoaGiven"",        BankRtgsName as ""BankRtgsName"",        BankIfscCode as ""BankIfscCode"",        BankProductCode as ""BankProductCode"",        BankDefaultMode as ""BankDefaultMode"",        DpBankClientLevelPwd as ""DpBankClientLevelPwd"",        DpBankConfirmClientPwd as ""DpBankConfirmClientPwd"",        UccCategory as ""UccCategory"",        CashSegment as ""CashSegment"",        FutureTrade as ""FutureTrade"",        OptionTrade as ""OptionTrade"",        DpbankBranchCode as ""DpbankBranchCode"",        FamilyCode as ""FamilyCode"",        DpBankDpCode as ""DpBankDpCode"",        DpBankDpId as ""DpBankDpId"",        DpBankBenAcc as ""DpBankBenAcc"",        DpBankCode as ""DpBankCode"",        DpBankName as ""DpBankName"",        DpBankAccNo as ""DpBankAccNo"",        DpBankAccType as ""DpBankAccType"",        DpBankBankBranchCode as ""DpBankBankBranchCode"",        DpBankMicrCode as ""DpBankMicrCode"",        DpBankIsPoaGiven as ""DpBankIsPoaGiven"",        DpBankClientIsMinor as ""DpBankClientIsMinor"",        DpBankClientAccess as ""DpBankClientAccess"",        DpBankBankCode6a7a as ""DpBankBankCode6a7a"",        DpBankProductCode as ""DpBankProductCode"",        DpBankDefaultMode as ""DpBankDefaultMode"",        count(src1) as CNT1,       count(src2) as CNT2  from ( " & GetDataQuery1() & GetRequiredCondition(" ta.cowncode ", " tblclmast.dtransmitdate ") &
                                "        union all " & GetDataQuery2() & GetRequiredCondition(" ldfibs.oowncode ", " tblclmast.dtransmitdate ") &
                                "  )" & ComparedColumnsGroupBy & "having count(src1) <> count(src2)"
        Return lcQuery
    End Function

    ''' <summary>
    ''' Builds the text only. Unlike GetDataQuery, it calls no filter, so it works with either
    ''' constructor. The IN list compares against the OwnCode column of the grouped union. The joins
    ''' to tblldcldetails and tblclmast can return one code several times, and the closing GROUP BY
    ''' reduces them to one row each.
    ''' </summary>
    Friend Function FillOwnCode_Query() As String
        ' Lists each own code that has at least one differing row, once and sorted. The rows are
        ' grouped on every compared column, as in GetDataQuery, so a code with as many rows on each
        ' side but different values is listed too. It uses the unfiltered branches, so the result
        ' does not depend on the form's selections. The outer join again keeps only codes of
        ' clients with status 'T'.
        Dim lcQuery As String = " select oowncode  from ldfibs@cmldlink  inner join tblldcldetails on ldfibs.oowncode = tblldcldetails.cowncode  inner join tblclmast on tblclmast.ncommonclientnumber =                          tblldcldetails.ncommonclientnumber  where tblclmast.cclientstatus = 'T'    and ldfibs.oowncode in (  select OwnCode    from ( " & GetDataQuery1() &
                                " union all " & GetDataQuery2() &
                                "  )" & ComparedColumnsGroupBy & "having count(src1) <> count(src2)  )   group by oowncode   order by oowncode "
        Return lcQuery
    End Function
#End Region

End Class
