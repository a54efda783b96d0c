' Builds a client master report query in Oracle SQL, picks its text by menu index, runs it and
' returns the rows as a DataTable. First a filter string is assembled from the client-selection
' mode and the caller's report condition, with the broker code put in for a placeholder. That
' string and the caller's date fragments are concatenated into the query text. When SQL encryption
' is on, each query gets a random suffix, is logged, is encrypted and goes to
' DataAccessLayer.GetData with the same flag. Empty or missing results show a message box and
' clear the found flag. For menu indexes 11 and 21 with Excel output, a wider fallback query then
' replaces the result. Results also flow through dtDataset, bRecordfound and p_bRecordfound, which
' this method assigns but does not declare. Option Compare Text makes every VB string comparison
' here case-insensitive.
Option Compare Text

#Region "NameSpaces"
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common
Imports WindowsApplication1.frmletterprintnew
#End Region

Partial Public Class clsletter
#Region " Added on 20120216"
    ''' <summary>
    ''' Returns one of three things: the report's table, Nothing after an exception, or whatever
    ''' dtDataset already holds for an unknown menu index. The client-selection arguments, date
    ''' fragments and report condition feed the query text. p_cOutputoption decides whether an Excel
    ''' fallback runs. The user, password and database string go straight to
    ''' DataAccessLayer.GetData. Whether rows were found reaches the caller through p_bRecordfound
    ''' rather than the return value.
    ''' </summary>
    Public Function Norbeno_rpt(ByVal p_cdpid As String,
                             ByVal p_nMenuindex As Integer,
                             ByVal p_cFilename As String,
                             ByVal p_cOutputoption As String,
                             ByVal p_cFromDate As String,
                             ByVal p_cTodate As String,
                             ByVal p_nEntireClient As Integer,
                             ByVal p_cClientSelection As String,
                             ByVal p_cClientFrom As String, ByVal p_cClientTo As String,
                             ByVal p_cUdsstr As String,
                             ByVal p_cUdscond As String,
                             ByVal p_cReportcond As String,
                             ByVal p_cLocalOutput As String,
                             ByVal p_cServeroutput As String,
                             ByVal p_cUserid As String,
                             ByVal p_cUserPassword As String,
                             ByVal p_cDatabaseString As String) As DataTable
        ' cSQl holds plain query text until the optional encryption step replaces it with the
        ' encrypted form just before GetData is called.
        Dim cSQl As String = ""
        ' cCondstr starts empty, so with no client filter and an empty report condition nothing is
        ' added to the query. Each piece this method adds to it starts with its own leading
        ' connector such as " and " or " or ".
        Dim cCondstr As String = ""
        ' Any exception while building or running a query jumps to the Catch below, and the method
        ' then returns Nothing instead of a table.
        Try

            ' Client filtering applies only when p_nEntireClient is 0. Any other value, for
            ' example 1, skips straight to the report condition, so no client range is applied.
            If p_nEntireClient = 0 Then
                ' Under Option Compare Text, a selection value that differs from the gc_ constants
                ' only in letter case still picks its branch. A value that matches none of the
                ' three branches adds no client filter.
                Select Case p_cClientSelection
                    Case gc_AllClient
                        ' And, unlike AndAlso, evaluates both Trim calls. If either bound is
                        ' blank, as with from "100" to "", no range is added at all. A Nothing
                        ' bound raises an exception that ends in the Catch.
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then

                            ' Doubling each single quote keeps the bound inside its SQL literal: a
                            ' bound of A'1 becomes 'A''1'. The range is inclusive at both ends and
                            ' compares text, so '10' falls between '1' and '2'.
                            cCondstr = cCondstr & " and a.accat_code >='" & p_cClientFrom.Replace("'", "''") & "'"
                            cCondstr = cCondstr & " and a.accat_code <='" & p_cClientTo.Replace("'", "''") & "'"
                        End If
                    ' The group branch applies the same inclusive, quote-doubled range to
                    ' acpan_adhaar, which the queries below alias as custcode, instead of to the
                    ' category code.
                    Case gc_GroupClient
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then

                            cCondstr = cCondstr & " and a.acpan_adhaar >='" & p_cClientFrom.Replace("'", "''") & "'"
                            cCondstr = cCondstr & " and a.acpan_adhaar <='" & p_cClientTo.Replace("'", "''") & "'"
                        End If
                    ' The user-defined branch takes a ready-made fragment from p_cUdsstr and joins
                    ' it with a connector chosen from p_cUdscond. Nothing is added when the
                    ' fragment is blank.
                    Case gc_Udbs
                        If p_cUdsstr.Trim <> "" Then
                            ' IIf evaluates both inner choices and returns an Object, which
                            ' concatenation turns back into text. A blank p_cUdscond gives " or ".
                            ' "AND" in any case, such as "and", gives " and " because of Option
                            ' Compare Text. Any other value, such as "OR" or "XOR", also gives "
                            ' or ".
                            cCondstr = cCondstr & IIf(p_cUdscond.Trim = "", " or ", IIf(p_cUdscond.Trim = "AND", " and ", " or "))
                            ' The fragment is trimmed but otherwise appended unchanged, with no
                            ' quote doubling. It must therefore already be valid SQL that can
                            ' follow the connector just added.
                            cCondstr = cCondstr & "" & p_cUdsstr.Trim

                        End If
                End Select
            End If
            ' The report condition is appended on every path, even when client filtering was
            ' skipped. Each {{Hd.Pb_brokid}} token in it is replaced with gc_cBrokCode, so " and
            ' x='{{Hd.Pb_brokid}}'" becomes " and x='" plus the broker code plus "'". A Nothing
            ' p_cReportcond throws and ends in the Catch.
            cCondstr = cCondstr & p_cReportcond.Replace("{{Hd.Pb_brokid}}", gc_cBrokCode)

            ' The menu index picks the report: 11, 12, 13 and 21 each build, run and return their
            ' own query. Any other value returns dtDataset without touching the database.
            Select Case p_nMenuindex

                ' Case 11 selects each client's address, contact, nominee, bank, risk and birth
                ' details. Lookup views are joined with Oracle (+) outer joins, so a lookup with
                ' no matching row yields nulls in its columns.
                Case 11
                    cSQl = "select a.accat_code   ,  a.acpan_adhaar , "
                    cSQl = cSQl & " trim(a.acpan_add1) || ' ' ||trim(a.acpan_add2) ||  "
                    ' The address column joins the three trimmed address lines, with a space only
                    ' between the first two. It then adds a single space when the trimmed country
                    ' name is null, or " ," plus the name. Lines 'A', 'B', 'C' with country 'X'
                    ' give 'A BC ,X' before the pin part.
                    cSQl = cSQl & " trim(a.acpan_add3) ||decode(trim(b.actry_name),null,' ',' ,'|| "
                    cSQl = cSQl & " trim(b.actry_name))||decode(length(trim(a.acpan_pin))   , null , '' ,  "
                    cSQl = cSQl & " length(trim(a.acpan_pin)),0,'','-'|| trim(a.acpan_pin) ) address,  "
                    cSQl = cSQl & " a.acpan_fhname , a.acpan_tel ,  "
                    cSQl = cSQl & " a.acpan_mobno, a.acpan_email ,  "
                    cSQl = cSQl & " tt.cmcity_name ,uu.ccstate_name,  "
                    ' decode returns the stored sex for category '2'. A null category, because
                    ' Oracle treats '' as null and decode matches null to null, yields a single
                    ' space. Every other category also returns the stored sex.
                    cSQl = cSQl & " decode(a.accat_code,'2',a.acpan_sex,'',' ', a.acpan_sex) acpan_sex,a.acpan_occ,'' , "
                    cSQl = cSQl & " a.acpan_phname,x.general_name nom_relation ,a.acpan_nomad1,a.acpan_nomad2,  "
                    ' custodianid, benbankac and the bank branch fields come from derived table f,
                    ' the ranked RPS bank rows. custodianacno comes from s, the rows with
                    ' acbank_def='A'.
                    cSQl = cSQl & " k.general_name apptype ,f.subcatcode custodianid,f.acbank_ac benbankac,s.acbank_ac custodianacno,  "
                    cSQl = cSQl & " f.acbank_dpid,a.acpan_irnopan,f.acbank_ifbr,f.acbank_bran,f.acbank_bankno , "
                    cSQl = cSQl & " ttt.cmcity_name accountcity, q.general_name customerrisk,a.acpan_linac1,e.acbank_dpid internaltranfer,  "
                    ' maidenname, countryofbirth, AnnincomeRange, SourceofWealth, pep_status and
                    ' the net worth columns are constants, so every row carries the same empty
                    ' string or zero in them.
                    cSQl = cSQl & " oo.ddcode_name cityofbirth,l.ACPAN_SEX  Gender, '' maidenname, '' countryofbirth,  l.ACPAN_PANG  Nationalitycode "
                    cSQl = cSQl & " ,0 AnnincomeRange, '' SourceofWealth, '' SourceofIncome, '' pep_status, '' netWoth, '' dtnetwoth ,ACPAN_PAN   PanNo-Required1 "
                    ' Both guardian columns are blanked only when the two guardian fields equal
                    ' the two nominee address fields. Otherwise each guardian field is shown. If
                    ' any of the four is null the equality is not true, so the guardian names are
                    ' shown.
                    cSQl = cSQl & " ,(case when acpan_nom_gd1=acpan_nomad1 and  acpan_nom_gd2= acpan_nomad2 then '' else acpan_nom_gd1 end) nom1_guardname  "
                    cSQl = cSQl & " ,(case when acpan_nom_gd1=acpan_nomad1 and  acpan_nom_gd2= acpan_nomad2 then '' else acpan_nom_gd2 end) nom2_guardname "
                    ' to_char renders the birth date as text with a day, month-abbreviation and
                    ' year mask, so the column arrives as a string rather than a date.
                    cSQl = cSQl & " ,to_char(acpan_dob,'dd-MON-yyyy') nomdob1 from "
                    ' general_vw is filtered by general_name_type into separate aliases x, k and
                    ' q, so one view serves several code lists in the same query.
                    cSQl = cSQl & " (select  * from ACPAN_VW  ) l,((select general_code, name general_name from general_vw where general_name_type = '001') x , "
                    cSQl = cSQl & " (select general_code, name general_name from general_vw where general_name_type = '209') k,  "
                    cSQl = cSQl & "  (select * from general_vw where general_name_type = '176') q, "
                    cSQl = cSQl & "  (select * from COUNTRY_VW) b, (select distinct categy_code,categy_desc  from clnt_catg_vw)c,  "
                    cSQl = cSQl & " (select acpan_adhaar,acbank_dpid, acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    ' row_number numbers each client's RPS bank rows by acbank_chq in descending
                    ' order, and the f.rw(+)='1' condition below keeps only the first. Two rows
                    ' with acbank_chq 'NY' and 'NN' get 1 and 2, so the 'NY' row is kept.
                    cSQl = cSQl & " acbank_bran,acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw "
                    cSQl = cSQl & " from ACPAN_VW fg,me_membrep_vw d ,acsubs_vw ff where fg.acpan_brok=d.me_broker_id "
                    ' Only accounts whose trimmed subcategory is exactly 'RPS' and whose close
                    ' flag is not 'C' are ranked. A null close flag also fails <> 'C', so those
                    ' rows are left out too.
                    cSQl = cSQl & " and fg.acpan_brok=ff.acpan_brok  and rtrim(ltrim(ff.subcatcode))='RPS' and "
                    cSQl = cSQl & " fg.acpan_adhaar=ff.acbank_adhaar and fg.ACPAN_CLS_FLG<>'C')f ,(select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac"
                    cSQl = cSQl & " from ACPAN_VW   g where g.acbank_def='A') s,(select * from city_vw) t,(select * from state_vw) u,tmp_trx_annexure1 po ,  "
                    cSQl = cSQl & " (select * from city_vw) tt, (select * from state_vw) uu ,(select * from city_vw) f,(select * from city_vw) ttt ,  (select * from ddcode_vw where ddtype_code='001') oo   "
                    ' (+) marks the optional side of an outer join. A client whose nationality
                    ' code has no COUNTRY_VW row keeps its row, with a null country name.
                    cSQl = cSQl & " where (b.country_cd(+)=l.acpan_nationality) "
                    cSQl = cSQl & " and tt.cmcity_code(+)=l.acpan_city and po.accat_code(+)=l.accat_code "
                    cSQl = cSQl & " and uu.ccstate_code(+)=tt.ccstate_code "
                    ' k, q and e are matched through scalar subqueries that take min(code). When
                    ' several general_vw rows share the looked-up name, the lowest code is the one
                    ' used.
                    cSQl = cSQl & " and ttt.cmcity_code (+)=f.acbank_add2 and  (k.code(+)=(select min(code) from general_vw where general_name = l.acpan_app)) "
                    ' substr(acpan_onscr,1,3) uses only the first three characters for the risk
                    ' lookup, so a status of 'ABCD' is looked up as 'ABC'.
                    cSQl = cSQl & " and (q.code(+)=(select min(code) from general_vw where general_name = substr(l.acpan_onscr,1,3))) "
                    cSQl = cSQl & " and  (e.code(+)=(select min(code) from general_vw where name = l.acpan_dp_flg)) "
                    cSQl = cSQl & " and l.accat_code=c.categy_code and fetch_cd(+)='MEMBER_INTERNAL_SOURCE' and x.general_code (+)=l.acpan_nom_rela "
                    ' Oracle treats a substr start of 0 as 1, so the first five birthplace
                    ' characters are matched against oo. The concat join ties the bank row to both
                    ' client code and broker. Rows sort by short name, then name.
                    cSQl = cSQl & " and  oo.DDCODE_VALUE(+)=substr(l.acpan_birthplace,0,5)  and concat(l.acpan_adhaar,l.ACPAN_BROK )=concat(f.acpan_adhaar,f.ACBANK_BROK )(+)  and s.acpan_adhaar(+)=l.acpan_adhaar and f.rw(+)='1' order by acpan_sh_name, acpan_name "
                    ' Appending an empty string leaves cSQl unchanged, so this run of lines adds
                    ' nothing to the query.
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    ' The date fragments and cCondstr are concatenated back to back with no
                    ' separator or quoting. Each caller string must already be a complete SQL
                    ' fragment carrying its own spaces and keywords.
                    cSQl = cSQl & "" & p_cFromDate & "" & p_cTodate & "" & cCondstr
                    cSQl = cSQl & ""
                    ' From here the address expression, column list, FROM list and join conditions
                    ' are appended a second time, after the condition text.
                    cSQl = cSQl & " trim(a.acpan_add1) || ' ' ||trim(a.acpan_add2) ||  "
                    cSQl = cSQl & " trim(a.acpan_add3) ||decode(trim(b.actry_name),null,' ',' ,'|| "
                    cSQl = cSQl & " trim(b.actry_name))||decode(length(trim(a.acpan_pin))   , null , '' ,  "
                    cSQl = cSQl & " length(trim(a.acpan_pin)),0,'','-'|| trim(a.acpan_pin) ) address,  "
                    cSQl = cSQl & " a.acpan_fhname , a.acpan_tel ,  "
                    cSQl = cSQl & " a.acpan_mobno, a.acpan_email ,  "
                    cSQl = cSQl & " tt.cmcity_name ,uu.ccstate_name,  "
                    cSQl = cSQl & " decode(a.accat_code,'2',a.acpan_sex,'',' ', a.acpan_sex) acpan_sex,a.acpan_occ,'' , "
                    cSQl = cSQl & " a.acpan_phname,x.general_name nom_relation ,a.acpan_nomad1,a.acpan_nomad2,  "
                    cSQl = cSQl & " k.general_name apptype ,f.subcatcode custodianid,f.acbank_ac benbankac,s.acbank_ac custodianacno,  "
                    cSQl = cSQl & " f.acbank_dpid,a.acpan_irnopan,f.acbank_ifbr,f.acbank_bran,f.acbank_bankno , "
                    cSQl = cSQl & " ttt.cmcity_name accountcity, q.general_name customerrisk,a.acpan_linac1,e.acbank_dpid internaltranfer,  "
                    cSQl = cSQl & " oo.ddcode_name cityofbirth,l.ACPAN_SEX  Gender, '' maidenname, '' countryofbirth,  l.ACPAN_PANG  Nationalitycode "
                    cSQl = cSQl & " ,0 AnnincomeRange, '' SourceofWealth, '' SourceofIncome, '' pep_status, '' netWoth, '' dtnetwoth ,ACPAN_PAN   PanNo-Required1 "
                    cSQl = cSQl & " ,(case when acpan_nom_gd1=acpan_nomad1 and  acpan_nom_gd2= acpan_nomad2 then '' else acpan_nom_gd1 end) nom1_guardname  "
                    cSQl = cSQl & " ,(case when acpan_nom_gd1=acpan_nomad1 and  acpan_nom_gd2= acpan_nomad2 then '' else acpan_nom_gd2 end) nom2_guardname "
                    cSQl = cSQl & " ,to_char(acpan_dob,'dd-MON-yyyy') nomdob1 from "
                    cSQl = cSQl & " (select  * from ACPAN_VW  ) l,((select general_code, name general_name from general_vw where general_name_type = '001') x , "
                    cSQl = cSQl & " (select general_code, name general_name from general_vw where general_name_type = '209') k,  "
                    cSQl = cSQl & "  (select * from general_vw where general_name_type = '176') q, "
                    cSQl = cSQl & "  (select * from COUNTRY_VW) b, (select distinct categy_code,categy_desc  from clnt_catg_vw)c,  "
                    cSQl = cSQl & " (select acpan_adhaar,acbank_dpid, acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    cSQl = cSQl & " acbank_bran,acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw "
                    cSQl = cSQl & " from ACPAN_VW fg,me_membrep_vw d ,acsubs_vw ff where fg.acpan_brok=d.me_broker_id "
                    cSQl = cSQl & " and fg.acpan_brok=ff.acpan_brok  and rtrim(ltrim(ff.subcatcode))='RPS' and "
                    cSQl = cSQl & " fg.acpan_adhaar=ff.acbank_adhaar and fg.ACPAN_CLS_FLG<>'C')f ,(select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac"
                    cSQl = cSQl & " from ACPAN_VW   g where g.acbank_def='A') s,(select * from city_vw) t,(select * from state_vw) u,tmp_trx_annexure1 po ,  "
                    cSQl = cSQl & " (select * from city_vw) tt, (select * from state_vw) uu ,(select * from city_vw) f,(select * from city_vw) ttt ,  (select * from ddcode_vw where ddtype_code='001') oo   "
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & " and ttt.cmcity_code (+)=f.acbank_add2 and  (k.code(+)=(select min(code) from general_vw where general_name = l.acpan_app)) "
                    cSQl = cSQl & " and (q.code(+)=(select min(code) from general_vw where general_name = substr(l.acpan_onscr,1,3))) "
                    cSQl = cSQl & " and  (e.code(+)=(select min(code) from general_vw where name = l.acpan_dp_flg)) "
                    cSQl = cSQl & " and l.accat_code=c.categy_code and fetch_cd(+)='MEMBER_INTERNAL_SOURCE' and x.general_code (+)=l.acpan_nom_rela "
                    cSQl = cSQl & " and  oo.DDCODE_VALUE(+)=substr(l.acpan_birthplace,0,5)  and concat(l.acpan_adhaar,l.ACPAN_BROK )=concat(f.acpan_adhaar,f.ACBANK_BROK )(+)  and s.acpan_adhaar(+)=l.acpan_adhaar and f.rw(+)='1' order by acpan_sh_name, acpan_name "
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    cSQl = cSQl & ""
                    ' As in the first pass, the dates and cCondstr are added once more at the end,
                    ' again with no separator.
                    cSQl = cSQl & "" & p_cFromDate & "" & p_cTodate & "" & cCondstr
                    cSQl = cSQl & ""

                    ' Encryption runs only when gc_cEncryptSQL equals clconstspl.Enc_DecryptYN.
                    ' Otherwise the plain text goes to GetData, and the same flag is passed along
                    ' with it.
                    If (gc_cEncryptSQL = clconstspl.Enc_DecryptYN) Then
                        ' Rnd returns a Single in the range 0 up to but not including 1 and
                        ' advances VB's random sequence. The value is kept in
                        ' clconstspl.RandomValue before it is appended.
                        clconstspl.RandomValue = Rnd()
                        ' The marker in clconstspl.RandonValueEnc and the random number follow the
                        ' SQL, so the text that gets encrypted usually differs from call to call,
                        ' even for the same report.
                        cSQl = cSQl & clconstspl.RandonValueEnc & clconstspl.RandomValue
                        ' The plain query with its random suffix is written to the debug log
                        ' before encryption, and the encrypted form is logged after it.
                        Logger.WriteLog(LogCategory.Debug, clconstspl.valueofRandomvalue & cSQl)
                        ' The suffix is part of what gets encrypted because it was appended first.
                        ' From here on, cSQl holds only the encrypted text.
                        cSQl = CommonCryptoEngine.EncryptSql(cSQl, clconstspl.EncriptionKey)
                        Logger.WriteLog(LogCategory.Debug, clconstspl.Encryptedsql & cSQl)
                    End If
                    ' The new DataTable is replaced at once by GetData's result, so a Nothing from
                    ' GetData leaves dtDataset as Nothing.
                    dtDataset = New DataTable
                    ' GetData receives the text, the credentials and database string for this
                    ' call, p_cDalStatus and the encryption flag, in that order.
                    dtDataset = DataAccessLayer.GetData(cSQl, p_cUserid, p_cUserPassword, p_cDatabaseString, p_cDalStatus, gc_cEncryptSQL)

                    ' The found flag starts True and is cleared by either of the two checks below.
                    ' The checks exclude each other, so at most one message box appears.
                    bRecordfound = True
                    ' A Nothing result shows the no-records box and marks the report as not found.
                    If dtDataset Is Nothing Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If

                    ' AndAlso stops Rows from being read on Nothing. A table with zero rows shows
                    ' the same message. A row count cannot be negative, so <= 0 acts as = 0.
                    If dtDataset IsNot Nothing AndAlso dtDataset.Rows.Count <= 0 Then
                        Dim dreMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If
                    ' When no records were found and the output is Excel, compared without regard
                    ' to case, a wider fallback query runs and its result is returned.
                    ' p_bRecordfound still ends False even if the fallback brings rows.
                    If Not bRecordfound Then
                        If p_cOutputoption = gc_Excel Then
                            ' The fallback selects basic client, address, bank and status columns.
                            ' It includes neither cCondstr nor the date fragments, so the user's
                            ' selection does not narrow it, and pincode is always a single space.
                            cSQl = " select  a.accat_code accatcode ,  a.acpan_adhaar custcode, a.acpan_name custname,  "
                            cSQl = cSQl & "  a.acpan_sh_name custshortname,  a.accat_code custcat,  a.acpan_relcode branch, "
                            cSQl = cSQl & "  b.categy_desc custtypedes,  a.acpan_add1 address1,  a.acpan_add2 address2,  "
                            cSQl = cSQl & "  a.acpan_add3 address3, v.cmcity_name city,  u.ccstate_name state,  "
                            cSQl = cSQl & "  z.cmcntr_name country, ' ' pincode
  , a.acpan_tel tel,  "
                            cSQl = cSQl & "  a.acpan_fax fax, a.acpan_mobno mob,  a.acpan_email email,   "
                            cSQl = cSQl & "  a.acpan_nationality nationality, a.acpan_birthplace cityofbirth,  a.acpan_dob dob, "
                            cSQl = cSQl & "  e.acbank_dpid dpid,  g.acbank_ac bankacno,  d.name activeclient "
                            cSQl = cSQl & "  from ACPAN_VW a, (select * from  clnt_catg_vw) b, city_vw v, "
                            cSQl = cSQl & "  country_vw z, state_vw u, ACPAN_VW a , "
                            cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok,subcatcode,acbank_ac "
                            cSQl = cSQl & "  from ACPAN_VW f where f.acbank_def='A') e, acsubs_vw g, ACPAN_VW a,me_membrep_vw c ,general_vw d  "
                            cSQl = cSQl & "  where a.acpan_nationality = z.country_cd(+) and a.acpan_city=v.cmcity_code   "
                            cSQl = cSQl & "   and a.acpan_brok=c.me_broker_id and  c.me_user_id=j.me_rep_code  and a.accat_code = b.categy_code and a.acpan_adhaar = e.acpan_adhaar and a.acpan_adhaar = g.subcatcode  "
                            cSQl = cSQl & "   and fetch_cd = 'MEMBER_INTERNAL_SOURCE' and a.acpan_onscr=D.code   "
                            cSQl = cSQl & "  order by a.acpan_sh_name, a.acpan_name"
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            cSQl = cSQl & ""
                            ' The fallback follows the same sequence as the main query: dtDataset
                            ' is reset, the text is optionally encrypted, and GetData's result
                            ' overwrites the table.
                            dtDataset = New DataTable
                            If (gc_cEncryptSQL = clconstspl.Enc_DecryptYN) Then
                                clconstspl.RandomValue = Rnd()
                                cSQl = cSQl & clconstspl.RandonValueEnc & clconstspl.RandomValue
                                Logger.WriteLog(LogCategory.Debug, clconstspl.valueofRandomvalue & cSQl)
                                cSQl = CommonCryptoEngine.EncryptSql(cSQl, clconstspl.EncriptionKey)
                                Logger.WriteLog(LogCategory.Debug, clconstspl.Encryptedsql & cSQl)
                            End If
                            ' Whatever the fallback returns is handed back as it is, including
                            ' Nothing or an empty table, and no second message is shown.
                            dtDataset = DataAccessLayer.GetData(cSQl, p_cUserid, p_cUserPassword, p_cDatabaseString, p_cDalStatus, gc_cEncryptSQL)

                        End If
                        ' The not-found outcome reaches the caller only through p_bRecordfound,
                        ' because the returned table may hold fallback rows.
                        p_bRecordfound = bRecordfound
                        Return dtDataset
                    End If
                    ' On the found path, p_bRecordfound is True and the table from the main query
                    ' is returned.
                    p_bRecordfound = bRecordfound
                    Return dtDataset

                ' Case 12 returns a client list with address, contact and PAN columns, plus DP and
                ' bank columns taken from derived tables h, e, p and s.
                Case 12

                    cSQl = ""
                    ' relationshipnumber is the constant '', so each row carries an empty string
                    ' in that column.
                    cSQl = "select  a.accat_code accatcode ,  a.acpan_adhaar custcode, a.acpan_name custname, "
                    cSQl = cSQl & " a.acpan_sh_name custshortname,  a.accat_code custcat,  '' relationshipnumber, "
                    cSQl = cSQl & "   f.categy_desc custtypedes,  a.acpan_add1 address1,  a.acpan_add2 address2,  "
                    cSQl = cSQl & " a.acpan_add3 address3, V.cmcity_name city,  U.ccstate_name state,  Z.cmcntr_name country, "
                    cSQl = cSQl & " a.acpan_pin pincode ,  a.acpan_tel tel ,  a.acpan_fax fax,  "
                    cSQl = cSQl & "  a.acpan_mobno mob, a.acpan_email email,  a.acpan_nationality nationality,  "
                    cSQl = cSQl & " a.acpan_birthplace cityofbirth,  a.acpan_dob dob ,  a.acpan_pan pan, "
                    cSQl = cSQl & "  h.acbank_dpid dpid,  e.acbank_ac bankacno, p.acbank_dpid dpid ,  s.acbank_ac bankacno1 "
                    cSQl = cSQl & "  from  ACPAN_VW , clnt_catg_vw f,  "
                    ' s, p and e are built from the same row-numbered query over rows with
                    ' acbank_def='A'. Each client's rows are ranked by acbank_chq in descending
                    ' order.
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW  where acbank_def='A' ) s  , "
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW   where acbank_def='A' ) p ,  "
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw from ACPAN_VW where acbank_def='A' ) e , "
                    cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    ' h keeps rows where substr(acbank_chq,2,2) is exactly 'Y'. For 'NY' the slice
                    ' is 'Y' and the row qualifies. For 'NYY' it is 'YY' and the row does not.
                    cSQl = cSQl & " acbank_bran, acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW d, me_membrep_vw g where  substr(acbank_chq,2,2) = 'Y' and d.acpan_brok=g.me_broker_id ) h,  "
                    cSQl = cSQl & ""
                    ' Joins to e and h use (+) on both client code and broker, so a client with no
                    ' matching bank row still appears, with nulls in those columns.
                    cSQl = cSQl & "   and a.acpan_adhaar = e.acpan_adhaar(+) and a.acpan_brok=e.acpan_brok(+) "
                    cSQl = cSQl & "   and a.acpan_adhaar = h.acpan_adhaar(+) and a.acpan_brok=h.acpan_brok(+) and "
                    ' The dates and cCondstr are inserted mid-clause with no separator, between
                    ' the h and s join conditions.
                    cSQl = cSQl & "" & p_cFromDate & "" & p_cTodate & "" & cCondstr
                    cSQl = cSQl & "   a.acpan_adhaar = s.acpan_adhaar(+) and a.acpan_brok=s.acpan_brok(+) and "
                    cSQl = cSQl & " a.acpan_sh_name custshortname,  a.accat_code custcat,  '' relationshipnumber, "
                    cSQl = cSQl & "   f.categy_desc custtypedes,  a.acpan_add1 address1,  a.acpan_add2 address2,  "
                    cSQl = cSQl & " a.acpan_add3 address3, V.cmcity_name city,  U.ccstate_name state,  Z.cmcntr_name country, "
                    cSQl = cSQl & " a.acpan_pin pincode ,  a.acpan_tel tel ,  a.acpan_fax fax,  "
                    cSQl = cSQl & "   a.acpan_adhaar = p.acpan_adhaar(+) and a.acpan_brok=p.acpan_brok(+) and "
                    cSQl = cSQl & " a.acpan_birthplace cityofbirth,  a.acpan_dob dob ,  a.acpan_pan pan, "
                    cSQl = cSQl & "  from  ACPAN_VW , clnt_catg_vw f,  "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw from ACPAN_VW where acbank_def='A' ) e , "
                    cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    cSQl = cSQl & " acbank_bran, acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW d, me_membrep_vw g where  substr(acbank_chq,2,2) = 'Y' and d.acpan_brok=g.me_broker_id ) h,  "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "   and a.acpan_adhaar = e.acpan_adhaar(+) and a.acpan_brok=e.acpan_brok(+) "
                    cSQl = cSQl & "   and a.acpan_adhaar = h.acpan_adhaar(+) and a.acpan_brok=h.acpan_brok(+) and "
                    cSQl = cSQl & "" & p_cFromDate & "" & p_cTodate & "" & cCondstr
                    ' Case 12 uses the same optional encryption step as case 11: random suffix,
                    ' debug log, encryption with clconstspl.EncriptionKey, then a second debug
                    ' log.
                    If (gc_cEncryptSQL = clconstspl.Enc_DecryptYN) Then
                        clconstspl.RandomValue = Rnd()
                        cSQl = cSQl & clconstspl.RandonValueEnc & clconstspl.RandomValue
                        Logger.WriteLog(LogCategory.Debug, clconstspl.valueofRandomvalue & cSQl)
                        cSQl = CommonCryptoEngine.EncryptSql(cSQl, clconstspl.EncriptionKey)
                        Logger.WriteLog(LogCategory.Debug, clconstspl.Encryptedsql & cSQl)
                    End If
                    dtDataset = New DataTable
                    dtDataset = DataAccessLayer.GetData(cSQl, p_cUserid, p_cUserPassword, p_cDatabaseString, p_cDalStatus, gc_cEncryptSQL)

                    ' The found-flag checks match case 11, but no Excel fallback follows in this
                    ' case.
                    bRecordfound = True
                    If dtDataset Is Nothing Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If

                    If dtDataset IsNot Nothing AndAlso dtDataset.Rows.Count <= 0 Then
                        Dim dreMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If
                    ' Case 12 returns without assigning p_bRecordfound, so that flag keeps
                    ' whatever value it held before this call.
                    Return dtDataset
                ' Case 13 is built like case 12, but pincode, tel1, tel2, mob and mob2 are empty
                ' constants and acpan_mobno appears as mob3.
                Case 13

                    cSQl = ""
                    cSQl = "select  a.accat_code accatcode ,  a.acpan_adhaar custcode, a.acpan_name custname, "
                    cSQl = cSQl & " a.acpan_sh_name custshortname,  a.accat_code custcat,  '' relationshipnumber, "
                    cSQl = cSQl & "   f.categy_desc custtypedes,  a.acpan_add1 address1,  a.acpan_add2 address2,  "
                    cSQl = cSQl & " a.acpan_add3 address3, V.cmcity_name city,  U.ccstate_name state,  Z.cmcntr_name country, "
                    cSQl = cSQl & " '' pincode ,  '' tel1 ,  '' tel2,  "
                    cSQl = cSQl & "  '' mob , '' mob2,  a.acpan_email email,   "
                    cSQl = cSQl & " a.acpan_birthplace cityofbirth,  a.acpan_dob dob ,  a.acpan_pan pan, "
                    cSQl = cSQl & "  from  ACPAN_VW , clnt_catg_vw f,  "
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw from ACPAN_VW where acbank_def='A' ) e , "
                    cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    cSQl = cSQl & " acbank_bran, acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW d, me_membrep_vw g where  substr(acbank_chq,2,2) = 'Y' and d.acpan_brok=g.me_broker_id ) h,  "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "   and a.acpan_adhaar = e.acpan_adhaar(+) and a.acpan_brok=e.acpan_brok(+) "
                    cSQl = cSQl & " a.acpan_mobno mob3 , '' emailid2 ,  a.acpan_pan pan,  "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "  h.acbank_dpid dpid,  e.acbank_ac bankacno, p.acbank_dpid dpid ,  s.acbank_ac bankacno1  "
                    cSQl = cSQl & " from  ACPAN_VW , clnt_catg_vw f, "
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW   where acbank_def='A' ) p ,  "
                    cSQl = cSQl & "   and a.acpan_adhaar = h.acpan_adhaar(+) and a.acpan_brok=h.acpan_brok(+) and "
                    ' The dates and cCondstr are again spliced in without separators, here just
                    ' ahead of the s join condition.
                    cSQl = cSQl & "" & p_cFromDate & "" & p_cTodate & "" & cCondstr
                    cSQl = cSQl & "   a.acpan_adhaar = s.acpan_adhaar(+) and a.acpan_brok=s.acpan_brok(+) and "
                    cSQl = cSQl & " a.acpan_sh_name custshortname,  a.accat_code custcat,  '' relationshipnumber, "
                    cSQl = cSQl & "   f.categy_desc custtypedes,  a.acpan_add1 address1,  a.acpan_add2 address2,  "
                    cSQl = cSQl & " a.acpan_add3 address3, V.cmcity_name city,  U.ccstate_name state,  Z.cmcntr_name country, "
                    cSQl = cSQl & " '' pincode ,  '' tel1 ,  '' tel2,  "
                    cSQl = cSQl & "(select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW  where acbank_def='A' ) s  , "
                    cSQl = cSQl & " a.acpan_birthplace cityofbirth,  a.acpan_dob dob ,  a.acpan_pan pan, "
                    cSQl = cSQl & "  from  ACPAN_VW , clnt_catg_vw f,  "
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw from ACPAN_VW where acbank_def='A' ) e , "
                    cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    cSQl = cSQl & " acbank_bran, acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW d, me_membrep_vw g where  substr(acbank_chq,2,2) = 'Y' and d.acpan_brok=g.me_broker_id ) h,  "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "   and a.acpan_adhaar = e.acpan_adhaar(+) and a.acpan_brok=e.acpan_brok(+) "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "  h.acbank_dpid dpid,  e.acbank_ac bankacno, p.acbank_dpid dpid ,  s.acbank_ac bankacno1  "
                    cSQl = cSQl & " from  ACPAN_VW , clnt_catg_vw f, "
                    cSQl = cSQl & "   and a.acpan_adhaar = h.acpan_adhaar(+) and a.acpan_brok=h.acpan_brok(+) and "
                    ' A second copy of the date and condition fragments ends the text before the
                    ' optional encryption.
                    cSQl = cSQl & "" & p_cFromDate & "" & p_cTodate & "" & cCondstr
                    If (gc_cEncryptSQL = clconstspl.Enc_DecryptYN) Then
                        clconstspl.RandomValue = Rnd()
                        cSQl = cSQl & clconstspl.RandonValueEnc & clconstspl.RandomValue
                        Logger.WriteLog(LogCategory.Debug, clconstspl.valueofRandomvalue & cSQl)
                        cSQl = CommonCryptoEngine.EncryptSql(cSQl, clconstspl.EncriptionKey)
                        Logger.WriteLog(LogCategory.Debug, clconstspl.Encryptedsql & cSQl)
                    End If
                    dtDataset = New DataTable
                    dtDataset = DataAccessLayer.GetData(cSQl, p_cUserid, p_cUserPassword, p_cDatabaseString, p_cDalStatus, gc_cEncryptSQL)

                    bRecordfound = True
                    ' Either a Nothing result or an empty table shows the no-records box. As in
                    ' case 12, bRecordfound is set but p_bRecordfound is not assigned before
                    ' returning.
                    If dtDataset Is Nothing Then
                        Dim dreMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If

                    If dtDataset IsNot Nothing AndAlso dtDataset.Rows.Count <= 0 Then
                        Dim dreMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If
                    ' The table is returned even when empty, so callers have to check its rows
                    ' themselves. Nothing is returned when GetData gave Nothing.
                    Return dtDataset
                ' Case 21 selects, for each client, the branch name, default DP and bank account,
                ' risk category and date, staff names, and account type. It also pulls language,
                ' HUF and nominee-status lookups.
                Case 21
                    cSQl = "select a.accat_code accatcode, a.acpan_adhaar custcode, a.acpan_name custname, "
                    ' The branch name is trimmed and then cut to its first 20 characters by
                    ' substr, so longer names are shortened in the output.
                    cSQl = cSQl & "  a.acpan_sh_name custshortname,  substr( trim(g.me_cmbrch_name),1,20) branch, "
                    ' to_char with 'DD/MON/YYYY' returns the risk date as text with a month
                    ' abbreviation, so this column is a string rather than a date.
                    cSQl = cSQl & "  e.acbank_dpid defaultdpidbo, d.acbank_ac defaultbankaccountnobo, f.general_name riskcategorycode,to_char(l.ACPAN_RISKDT,'DD/MON/YYYY') riskdate ,
"
                    cSQl = cSQl & "  a.acpan_onscr applicationstatus, p.staff_psedo_name employeenamecode ,substr(q.acbank_add2,1,1000) switchorderallowed
 "
                    cSQl = cSQl & "  ,t.staff_psedo_name Remarisker, h.general_name typeofaccount, a.acpan_fxflg regularas,
"
                    cSQl = cSQl & "  a.acpan_occ occupation, a.acpan_fh_name spousename, a.acpan_phflg bankdetails,
"
                    cSQl = cSQl & "  j.acbank_bran branchname , j.acbank_ac  bankaccount, j.subcatcode  bankaccountcode, "
                    cSQl = cSQl & "  j.acbank_ifsc  ifsccode, "
                    ' SWITCH is given acbank_actype '01' paired with 'S', '02' paired with 'C',
                    ' and '' as its final argument. The creation date uses the same text mask as
                    ' the risk date.
                    cSQl = cSQl & "  SWITCH(j.acbank_actype='01','S', j.acbank_actype='02','C','')  accounttype, i.general_fh_name as msttolang, k.general_fh_name nomlang, o.general_name HUF , s.general_name nomstatus,to_char(l.ACPAN_APPDT,'DD/MON/YYYY') datecreated from ACPAN_VW a,  "
                    cSQl = cSQl & "   (select * from  me_memb_cntc_vw where cnt_type='2')  e     ,(select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode, acbank_ac,acbank_chq,acbank_def, "
                    cSQl = cSQl & " a.acpan_birthplace cityofbirth,  a.acpan_dob dob ,  a.acpan_pan pan, "
                    ' Here row_number partitions by acbank_chq, acbank_def and client code
                    ' together, so each combination of those three values is numbered from 1.
                    cSQl = cSQl & "  row_number() OVER(PARTITION BY  acbank_chq,acbank_def,acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw "
                    cSQl = cSQl & "   from ACPAN_VW b where   substr(acbank_chq,2,2)='Y'    and acbank_def = 'A'  ) d ,
 "
                    cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    ' general_vw is split by general_name_type into separate aliases, one per code
                    ' list, such as f, h, i, k, o and s.
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '212')  f,ACPAN_VW l,(select * from  general_vw where general_name_type = '209')  h, "
                    cSQl = cSQl & " acbank_bran, acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW d, me_membrep_vw g where  substr(acbank_chq,2,2) = 'Y' and d.acpan_brok=g.me_broker_id ) h,  "
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '172')  i, "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "   and a.acpan_adhaar = e.acpan_adhaar(+) and a.acpan_brok=e.acpan_brok(+) "
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '173')  k, "
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '188')  o, "
                    cSQl = cSQl & "  (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ac,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW   where acbank_def='A' ) p ,  "
                    ' p_cFromDate and p_cTodate are appended on lines of their own, with nothing
                    ' before or after them. cCondstr is never added in case 21, so the client
                    ' selection and report condition do not reach this query.
                    cSQl = cSQl & "" & p_cFromDate & ""
                    cSQl = cSQl & "" & p_cTodate & ""
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '207')  s, "
                    cSQl = cSQl & ""
                    ' ME_STAFF_VW is listed twice, as p and t, and those aliases feed
                    ' employeenamecode and Remarisker respectively.
                    cSQl = cSQl & "  ME_STAFF_VW p, ME_STAFF_VW t,  ACPAN_VW q,ME_CMBRCH_VW g, "
                    cSQl = cSQl & "  a.acpan_sh_name custshortname,  substr( trim(g.me_cmbrch_name),1,20) branch, "
                    cSQl = cSQl & "  e.acbank_dpid defaultdpidbo, d.acbank_ac defaultbankaccountnobo, f.general_name riskcategorycode,to_char(l.ACPAN_RISKDT,'DD/MON/YYYY') riskdate ,
"
                    cSQl = cSQl & "  a.acpan_onscr applicationstatus, p.staff_psedo_name employeenamecode ,substr(q.acbank_add2,1,1000) switchorderallowed
 "
                    cSQl = cSQl & "  ,t.staff_psedo_name Remarisker, h.general_name typeofaccount, a.acpan_fxflg regularas,
"
                    cSQl = cSQl & "  a.acpan_occ occupation, a.acpan_fh_name spousename, a.acpan_phflg bankdetails,
"
                    cSQl = cSQl & "  j.acbank_bran branchname , j.acbank_ac  bankaccount, j.subcatcode  bankaccountcode, "
                    cSQl = cSQl & "  j.acbank_ifsc  ifsccode, "
                    cSQl = cSQl & "  SWITCH(j.acbank_actype='01','S', j.acbank_actype='02','C','')  accounttype, i.general_fh_name as msttolang, k.general_fh_name nomlang, o.general_name HUF , s.general_name nomstatus,to_char(l.ACPAN_APPDT,'DD/MON/YYYY') datecreated from ACPAN_VW a,  "
                    cSQl = cSQl & " (select acpan_adhaar,acbank_dpid,acbank_brok,subcatcode,acbank_ifsc, acbank_bran,acbank_ac, acbank_chq,acbank_def,acbank_actype,row_number() OVER(PARTITION BY  acbank_chq,acbank_def,acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw "
                    cSQl = cSQl & " a.acpan_birthplace cityofbirth,  a.acpan_dob dob ,  a.acpan_pan pan, "
                    cSQl = cSQl & "  row_number() OVER(PARTITION BY  acbank_chq,acbank_def,acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw "
                    cSQl = cSQl & "   from ACPAN_VW b where   substr(acbank_chq,2,2)='Y'    and acbank_def = 'A'  ) d ,
 "
                    cSQl = cSQl & "  (select acpan_adhaar, acbank_dpid,acbank_brok, subcatcode,acbank_ac, acbank_ifbr, "
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '212')  f,ACPAN_VW l,(select * from  general_vw where general_name_type = '209')  h, "
                    cSQl = cSQl & " acbank_bran, acbank_bankno,row_number() OVER(PARTITION BY  acpan_adhaar ORDER BY acpan_adhaar,acbank_chq desc) rw  from ACPAN_VW d, me_membrep_vw g where  substr(acbank_chq,2,2) = 'Y' and d.acpan_brok=g.me_broker_id ) h,  "
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '172')  i, "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "   and a.acpan_adhaar = e.acpan_adhaar(+) and a.acpan_brok=e.acpan_brok(+) "
                    cSQl = cSQl & ""
                    cSQl = cSQl & "" & p_cFromDate & ""
                    cSQl = cSQl & "" & p_cTodate & ""
                    cSQl = cSQl & "  (select * from  general_vw where general_name_type = '207')  s, "
                    cSQl = cSQl & ""

                    ' The encryption step is the same as in the other cases and is applied to the
                    ' complete text.
                    If (gc_cEncryptSQL = clconstspl.Enc_DecryptYN) Then
                        clconstspl.RandomValue = Rnd()
                        cSQl = cSQl & clconstspl.RandonValueEnc & clconstspl.RandomValue
                        Logger.WriteLog(LogCategory.Debug, clconstspl.valueofRandomvalue & cSQl)
                        cSQl = CommonCryptoEngine.EncryptSql(cSQl, clconstspl.EncriptionKey)
                        Logger.WriteLog(LogCategory.Debug, clconstspl.Encryptedsql & cSQl)
                    End If
                    dtDataset = New DataTable
                    dtDataset = DataAccessLayer.GetData(cSQl, p_cUserid, p_cUserPassword, p_cDatabaseString, p_cDalStatus, gc_cEncryptSQL)

                    ' The found-flag handling matches case 11: either a Nothing result or an empty
                    ' table shows the message and clears the flag.
                    bRecordfound = True
                    If dtDataset Is Nothing Then
                        Dim dreMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If

                    If dtDataset IsNot Nothing AndAlso dtDataset.Rows.Count <= 0 Then
                        Dim dreMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No records found for this selection criteria !", "CCMS")
                        bRecordfound = False
                    End If
                    ' As in case 11, a not-found result with Excel output triggers a fallback
                    ' query. Here the fallback reads bank fields straight from ACPAN_VW columns
                    ' such as ACBANK_DEFNO, ACBANK_ADD7 and ACBANK_ADD8.
                    If Not bRecordfound Then
                        If p_cOutputoption = gc_Excel Then
                            ' The fallback returns the risk date unformatted from a.ACPAN_RISKDT
                            ' and takes Remarisker from q.acbank_add2 instead of a staff name. No
                            ' dates or cCondstr are added to it.
                            cSQl = "select a.accat_code accatcode, a.acpan_adhaar custcode, a.acpan_name custname, "
                            cSQl = cSQl & "  a.acpan_sh_name custshortname,  substr( trim(g.me_cmbrch_name),1,20) branch, "
                            cSQl = cSQl & "  e.acbank_dpid defaultdpidbo, d.acbank_ac defaultbankaccountnobo, f.general_name riskcategorycode,a.ACPAN_RISKDT riskdate ,

"
                            cSQl = cSQl & "  a.acpan_onscr applicationstatus, p.staff_psedo_name employeenamecode ,substr(q.acbank_add2,1,1000) switchorderallowed

"
                            cSQl = cSQl & "  ,substr(q.acbank_add2,1,1000) Remarisker, h.general_name typeofaccount, a.acpan_fxflg regularas,

"
                            cSQl = cSQl & "  a.acpan_occ occupation, a.acpan_fh_name spousename, a.acpan_phflg bankdetails,
"
                            cSQl = cSQl & "  a.ACBANK_DEFNO branchname , j.acbank_ac  bankaccount, a.ACBANK_ADD7  bankaccountcode, "
                            cSQl = cSQl & "  a.ACBANK_ADD8  ifsccode, a.ACBANK_BTYPE accounttype, i.general_fh_name as msttolang, k.general_fh_name nomlang from ACPAN_VW a,  "
                            ' dtDataset is reset, the text is optionally encrypted, and GetData's
                            ' result then replaces the table.
                            dtDataset = New DataTable
                            If (gc_cEncryptSQL = clconstspl.Enc_DecryptYN) Then
                                clconstspl.RandomValue = Rnd()
                                cSQl = cSQl & clconstspl.RandonValueEnc & clconstspl.RandomValue
                                Logger.WriteLog(LogCategory.Debug, clconstspl.valueofRandomvalue & cSQl)
                                cSQl = CommonCryptoEngine.EncryptSql(cSQl, clconstspl.EncriptionKey)
                                Logger.WriteLog(LogCategory.Debug, clconstspl.Encryptedsql & cSQl)
                            End If
                            ' The fallback's result is returned whether it has rows, has no rows
                            ' or is Nothing.
                            dtDataset = DataAccessLayer.GetData(cSQl, p_cUserid, p_cUserPassword, p_cDatabaseString, p_cDalStatus, gc_cEncryptSQL)

                        End If

                    End If
                    ' p_bRecordfound reports the main query's outcome, so a fallback that finds
                    ' rows does not set it to True.
                    p_bRecordfound = bRecordfound
                    Return dtDataset

                ' Unknown menu indexes run no query and show no message. They return dtDataset as
                ' it currently stands and leave p_bRecordfound unchanged.
                Case Else
                    Return dtDataset
            End Select
        Catch ex As Exception
            ' ErrorHandler receives the exception with Nothing as its second argument, and
            ' execution then continues past End Try.
            ErrorHandler(ex, Nothing)
        End Try

        ' Reached only after an exception, since every Select Case branch returns on its own. The
        ' caller gets Nothing, and p_bRecordfound keeps whatever it held when the exception
        ' occurred.
        Return Nothing
    End Function
#End Region

End Class
