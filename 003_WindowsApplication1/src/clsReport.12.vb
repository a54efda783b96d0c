' Builds one of two large Oracle queries over client, holder and FATCA tables, runs it through
' LD_DataTable and returns the resulting DataTable. ComrptFatca picks the query from p_cCondition:
' the text "FATCA Details Report" gives a per-client FATCA listing, and any other value gives a
' holder-wise listing joined by UNION ALL to rows from tblnsdlmigration. Option Compare Text makes
' every string comparison here case-insensitive, so "fatca details report" also selects the first
' query. Date-range, account-type and branch clauses are appended as SQL text after the fixed
' WHERE clause, so their place relative to UNION ALL and ORDER BY decides which SELECT they
' restrict. After the run, an empty result brings up a message box and p_bRecordfound, which lives
' outside this method, records whether rows came back.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors

Partial Public Class clsReport

    ''' <summary>
    ''' Returns the report rows for the chosen condition. The query text depends on p_cCondition,
    ''' p_CheckState, p_cFromDate, p_cTodate and p_cAccountType, and it runs with p_cUserId,
    ''' p_cUserPassword and p_cDatabaseString. Both dates must be text in dd/mm/yyyy form, because
    ''' they go straight into Oracle to_date calls with that mask; text in any other form makes
    ''' Oracle reject the query and sends control to the Catch block. The returned table can be
    ''' empty, and it is Nothing when LD_DataTable gives Nothing or when an exception is caught.
    ''' </summary>
    Function ComrptFatca(ByVal p_nMenuindex As Integer,
                          ByVal p_cFilename As String,
                          ByVal p_cOutputoption As String,
                          ByVal p_cFromDate As String,
                          ByVal p_cTodate As String,
                          ByVal p_nEntireClient As Integer,
                          ByVal p_cClientSelection As String,
                          ByVal p_cClientFrom As String,
                          ByVal p_cClientTo As String,
                          ByVal p_cUdsstr As String,
                          ByVal p_cUdscond As String,
                          ByVal p_cReportcond As String,
                          ByRef p_option As String,
                          ByVal p_cCondition As String,
                            ByVal p_cAccountType As String,
                          ByVal p_cLocalOutput As String,
                          ByVal p_cServeroutput As String,
                         ByVal p_CheckState As String,
                         ByVal p_cUserId As String,
                          ByVal p_cUserPassword As String,
                          ByVal p_cDatabaseString As String) As DataTable

        ' Holds the SQL as it is built by repeated appends. Most fragments start or end with a
        ' space, because the pieces are joined with no separator. For example,
        ' "tblldcldetails.cowncode" is followed directly by "      WHEN ...". If the padding on
        ' either side were removed, the two pieces would fuse into a single invalid token and
        ' Oracle would reject the whole statement.
        Dim lcQuery As String = ""
        Dim lcstr As String = ""
        Dim lodata As DataTable
        ' Passed to LD_DataTable on every run. Its contents are not read anywhere in this method.
        Dim lcErrormsg As String = ""
        ' Starts False and is reset after the query runs. It is copied to p_bRecordfound only on
        ' the normal path, so when an exception is caught p_bRecordfound keeps whatever value it
        ' held before the call.
        Dim llrecordfound As Boolean = False
        Try

            ' Under Option Compare Text this comparison ignores case, so "FATCA DETAILS REPORT"
            ' also takes this branch. The match must still be exact in length: "FATCA Details
            ' Report " with a trailing space, an empty string, or any other text goes to the
            ' holder-wise query in the Else branch.
            If p_cCondition = "FATCA Details Report" Then

                lcQuery = ""
                ' DISTINCT collapses only rows that are equal across every selected column. Rows
                ' multiplied by one-to-many joins, for example a client with two
                ' tblccmclfatcapoagurdetails rows, stay separate whenever any column differs
                ' between them, such as POA Type.
                lcQuery += " select distinct "
                ' Picks the code column by account type. Types 1, 3 and 5 take the trading own
                ' code, type 2 takes the BOID from tblcdslcldetails, and type 4 takes the BOID
                ' from tblnsdlcldetails. Because the CASE has no ELSE, a NULL type or any other
                ' type number yields NULL here, while the rest of the client's row is still
                ' listed.
                lcQuery += "   case WHEN TBLCLMAST.NACCOUNTTYPE IN (1,3,5)THEN "
                lcQuery += "	     tblldcldetails.cowncode"
                lcQuery += "      WHEN TBLCLMAST.NACCOUNTTYPE IN (2) THEN "
                lcQuery += "	    TBLcdslCLDETAILS.CCLIENTBOID "
                lcQuery += "      wHEN TBLCLMAST.NACCOUNTTYPE IN (4) THEN     "
                lcQuery += "	   tblnsdlcldetails.cclientboid   "
                lcQuery += "      END                                          as ""Client Code"","
                lcQuery += " tblclmast.cclientname                             as ""Client Name"", "
                ' Always reads the trading own code, whatever the account type. For types 1, 3 and
                ' 5 this column therefore repeats the Client Code value, and for types 2 and 4 it
                ' holds the trading code alongside the BOID.
                lcQuery += " tblldcldetails.cowncode                           as ""Trading code"","
                lcQuery += " tblccmkracldetails.centitycode                    as ""Entity Code"","
                ' Maps the one-letter status code to a word. DECODE falls through to its final
                ' argument for any value not listed, so a stored 'T', an unknown code, or a NULL
                ' status all come out as 'TRANSMITTED'. Only the four listed letters produce the
                ' other labels.
                lcQuery += " DECODE(TBLCLMAST.CCLIENTSTATUS, 'A', 'ACTIVE','V', 'VERIFIED', 'D', 'DUMMY', 'I','IN-ACTIVE','TRANSMITTED') "
                lcQuery += "                                                   as ""Client Status"","
                lcQuery += " TBLCLMAST.CFORMSTATUS                             as ""Form Status"","
                ' Uses the same account-type grouping as Client Code, but picks the closing date
                ' from the table that matches the type: tblldclcontactinfo for 1, 3 and 5, and the
                ' depository detail tables for 2 and 4. Other types get NULL. The value is
                ' returned as a date, not formatted text.
                lcQuery += " case WHEN TBLCLMAST.NACCOUNTTYPE IN (1, 3, 5) THEN"
                lcQuery += "           tblldclcontactinfo.ddateofclosure"
                lcQuery += "      WHEN TBLCLMAST.NACCOUNTTYPE IN (2) THEN"
                lcQuery += "           tblcdslcldetails.daccountclosingdate"
                lcQuery += "      WHEN TBLCLMAST.NACCOUNTTYPE IN (4) THEN"
                lcQuery += "           tblnsdlcldetails.daccountclosingdate"
                lcQuery += " END                                               as ""closing date"","
                lcQuery += " tblccmclfatcadetails.cdatasource                  as ""Fh Datasource"" , "
                ' The code is trimmed first, so a stored ' 2' still maps to 'Residential'. DECODE
                ' has no default here, so a code outside '1' to '5', or a NULL, yields NULL. The
                ' same five-way mapping is repeated for the second-holder and third-holder address
                ' types further down.
                lcQuery += "        decode(trim(tblccmclfatcadetails.caddresstype), "
                lcQuery += "               '1', "
                lcQuery += "               'Residential or Business', "
                lcQuery += "               '2', "
                lcQuery += "               'Residential', "
                lcQuery += "               '3', "
                lcQuery += "               'Business', "
                lcQuery += "               '4', "
                lcQuery += "               'Registered Office', "
                lcQuery += "               '5', "
                lcQuery += "               'Unspecified')                       as ""Fh Address Type"" ,"
                ' The description comes from the first copy of the filtered tbllducccategory view,
                ' matched on cfatcacategory. When the client's code has no matching description,
                ' the column is NULL and the client row is kept.
                lcQuery += " tbllducccategory1.ctaxstatusdesc                   as ""Fh FATCA Category"" ,"
                lcQuery += " tblccmclfatcadetails.cplaceofbirth                 as ""Fh Place Of Birth "" , "
                ' Resolved through the tblccmkracountry5 alias, which is matched on
                ' tblccmclfatcadetails.ccountryofbirth. The place and city columns beside it are
                ' read as stored.
                lcQuery += " tblccmkracountry5.ccountrydesc                     as ""Fh Country Of Birth "" ,"
                lcQuery += " tblccmclfatcadetails.ccityortownofbirth            as ""Fh City Or TownOfBirth"" ,   "
                lcQuery += " tblccmclfatcadetails.ccountryisdcode	            as ""Fh Country code"" ,"
                ' Each of the four tax-residence slots has its own alias of tblccmkracountry, and
                ' each ID-type slot has its own alias of tblccmkraidproof. A single table instance
                ' can match only one code per output row, so one alias is needed for every code
                ' column that has to be turned into a description.
                lcQuery += " tblccmkracountry1.ccountrydesc                     as ""Tax Residence1 "","
                lcQuery += " tblccmclfatcadetails.ctaxpayidnumber1	            as ""Tax PayId Number1"" ,"
                lcQuery += "  tblccmkraidproof1.cidproofdesc                    as ""Id Type1"" ,"
                lcQuery += " tblccmkracountry2.ccountrydesc                     as ""Tax Residence2 "","
                lcQuery += " tblccmclfatcadetails.ctaxpayidnumber2              as ""Tax PayId Number2"" ,   "
                lcQuery += "  tblccmkraidproof2.cidproofdesc                    as ""Id Type2"" ,   "
                lcQuery += " tblccmkracountry3.ccountrydesc                     as ""Tax Residence3 "","
                lcQuery += " tblccmclfatcadetails.ctaxpayidnumber3	            as ""Tax PayId Number3"" ,   "
                lcQuery += "  tblccmkraidproof3.cidproofdesc                    as ""Id Type3"" ,   "
                lcQuery += " tblccmkracountry4.ccountrydesc                     as ""Tax Residence4 "","
                lcQuery += " tblccmclfatcadetails.ctaxpayidnumber4	            as ""Tax PayId Number4"" ,"
                lcQuery += "  tblccmkraidproof4.cidproofdesc                    as ""Id Type4"" ,   "
                lcQuery += "  tblldsourceofwealthlookup1.csourceofwealth        as ""Source Of Wealth"" ,   "
                ' The service code is trimmed before matching. '04' maps to a single space, and
                ' any unlisted code or NULL yields NULL. A cell that looks blank can therefore
                ' hold either a space (code '04') or NULL (no code or an unknown one), which
                ' matters to any caller that tests for empty values.
                lcQuery += "        decode(trim(tblccmclfatcadetails.ccorposervice), "
                lcQuery += "               '01', "
                lcQuery += "               'Foreign Exchange / Money Changer Services', "
                lcQuery += "               '02', "
                lcQuery += "               'Gaming / Gambling / Lottery Services', "
                lcQuery += "               '03', "
                lcQuery += "               'Money laundering / Pawning', "
                lcQuery += "               '04', "
                lcQuery += "               ' ')                                 as ""Corpo Service"" ,   "
                ' Tax-exempt and FFI/DRNFE values are passed through as stored, with no lookup.
                lcQuery += " tblccmclfatcadetails.ctaxexemptcode	            as ""Tax Exempt Code"" , "
                lcQuery += " tblccmclfatcadetails.cffi_drnfeflag	            as ""FFI_DRNFE Flag "" ,   "
                ' Only the three listed codes get text labels. Any other stored value in cgiinno,
                ' including NULL, comes out as NULL in this column. The separate GIIN Code and
                ' GIIN Exempt Code columns that follow show their raw values.
                lcQuery += "        decode(trim(tblccmclfatcadetails.cgiinno), "
                lcQuery += "               'AF', "
                lcQuery += "               'Applied for', "
                lcQuery += "               'NR', "
                lcQuery += "               'Not required to apply for', "
                lcQuery += "               'NO', "
                lcQuery += "               'Not obtained - Non-participating FI') as ""GIIN No"" ,   "
                lcQuery += " tblccmclfatcadetails.csponsoringentity	              as ""Sponsoring Entity "" ,"
                lcQuery += " tblccmclfatcadetails.cgiincode		                  as ""GIIN Code"","
                lcQuery += " tblccmclfatcadetails.cgiinexemcode	                  as ""GIIN Exempt Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cnffecategory	                  as ""NFFE Category"" ,   "
                lcQuery += " tblccmclfatcadetails.cnffeactsubcategory             as ""NFFE Act Sub Category"" ,   "
                lcQuery += " tblccmclfatcadetails.cnatureofbusiness	              as ""Nature Of Business"","
                lcQuery += " tblccmclfatcadetails.clistedcompanyname	          as ""Listed Company Name"" ,   "
                ' Maps the one-letter exchange code to a label. Letters outside B, N and O, and
                ' NULL, yield NULL because this DECODE has no default.
                lcQuery += "        decode(trim(tblccmclfatcadetails.clistedexch), "
                lcQuery += "               'B', "
                lcQuery += "               'BSE', "
                lcQuery += "               'N', "
                lcQuery += "               'NSE', "
                lcQuery += "               'O', "
                lcQuery += "               'Others')                              as ""Listed Exchange"" ,   "
                ' Guardian nationality is resolved against the country table (the
                ' tblccmkracountry23 alias), matched on cguardiannationalitycode. The guardian
                ' country of birth uses the tblccmkracountry8 alias in the same way.
                lcQuery += " tblccmkracountry23.ccountrydesc                      as ""Guardian NationalityCode"" ,   "
                lcQuery += " tblccmkracountry8.ccountrydesc                       as ""Guardian Country Of Birth"" ,"
                lcQuery += " tblccmclfatcadetails.cgaurdiancountryisdcode	      as ""Gaurdian Country ISD Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cguardiancityortownofbirth	  as ""Guardian CityOrTownOfBirth"" ,  "
                ' The US resident, permanent-resident and citizen indicators are returned exactly
                ' as stored. Any translation of their codes is left to whatever reads the
                ' DataTable.
                lcQuery += " tblccmclfatcadetails.cholderisusresident		      as ""Fh is US Resident"" ,   "
                lcQuery += " tblccmclfatcadetails.cholderisuspermanentresident    as ""Fh Permanant Resi."" ,  "
                lcQuery += " tblccmclfatcadetails.cholderisuscitizen		      as ""Fh is US Citizen"" ,   "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereason1	          as ""TaxResidence Reason1"" ,   "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereason2	          as ""TaxResidence Reason2"" ,   "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereason3	          as ""TaxResidence Reason3"" ,   "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereason4	          as ""TaxResidence Reason4"" ,   "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereasonremark1	  as ""TaxResidence Reasonremark1"" ,  "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereasonremark2	  as ""TaxResidence Reasonremark2"" ,  "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereasonremark3	  as ""TaxResidence Reasonremark3"" ,  "
                lcQuery += " tblccmclfatcadetails.ctaxresidencereasonremark4	  as ""TaxResidence Reasonremark4"" ,  "
                lcQuery += " tblccmclfatcadetails.ccrsflag                        as ""Fh CRS Flag"" ,"
                ' The to_char mask produces text such as '05/03/2021 02:07:09 PM' for 14:07:09 on
                ' 5 March 2021. Oracle reads the mask without regard to case, so MM means month,
                ' MI means minutes, HH is the 12-hour clock and AM is replaced by AM or PM as
                ' appropriate. Because the result is a string, the column sorts as text rather
                ' than as a date.
                lcQuery += " to_char(tblccmclfatcadetails.dcrsdeclarationdt,'dd/MM/yyyy HH:MI:SS AM')  as ""CRS Declaration Dt"","
                lcQuery += " tblccmkracountry24.ccountrydesc                      as ""POA Nationality Code"" ,   "
                lcQuery += " tblccmkracountry9.ccountrydesc                       as ""POA Country Of Birth"" ,"
                lcQuery += " tblccmclfatcadetails.cpoacountryisdcode		      as ""POA Country ISD code"" ,  "
                lcQuery += " tblccmclfatcadetails.cpoacityortownofbirth           as ""POA City or TownOfBirth"" ,  "
                ' The second-holder block starts here and uses the csh-prefixed fields of
                ' tblccmclfatcadetails, with their own aliases for categories, countries and ID
                ' proofs.
                lcQuery += " tblccmclfatcadetails.cshdatasource		              as ""Sh Datasource"" ,   "
                lcQuery += "        decode(trim(tblccmclfatcadetails.cshaddresstype), "
                lcQuery += "               '1', "
                lcQuery += "               'Residential or Business', "
                lcQuery += "               '2', "
                lcQuery += "               'Residential', "
                lcQuery += "               '3', "
                lcQuery += "               'Business', "
                lcQuery += "               '4', "
                lcQuery += "               'Registered Office', "
                lcQuery += "               '5', "
                lcQuery += "               'Unspecified')                         as ""Sh Address Type"" ,   "
                lcQuery += " tblccmkracountry25.ccountrydesc                      as ""Sh Nationality Code"" ,   "
                ' In this block, Sh Country ISD code reads cfhcountryisdcode, Sh City Or
                ' TownOfBirth reads cfhcityortownofbirth, and Sh Country Of Birth uses the alias
                ' matched on cfhcountryofbirth. The Th block in the same way reads the
                ' csh-prefixed ISD, city and country-of-birth fields. Any rename of these source
                ' fields has to keep these pairings.
                lcQuery += " tblccmclfatcadetails.cfhcountryisdcode	              as ""Sh Country ISD code"","
                lcQuery += " tblccmclfatcadetails.cshplaceofbirth                 as ""Sh Place of Birth"" ,"
                lcQuery += " tblccmclfatcadetails.cfhcityortownofbirth            as ""Sh City Or TownOfBirth"" , "
                lcQuery += " tblccmkracountry6.ccountrydesc                       as ""Sh Country Of Birth"" ,"
                lcQuery += " tbllducccategory2.ctaxstatusdesc                     as ""Sh FATCA Category"" ,"
                lcQuery += " tblccmkracountry11.ccountrydesc                      as ""Sh Tax Residence1 "","
                lcQuery += " tblccmclfatcadetails.cshtaxpayidnumber1              as ""Sh Tax PayId Number1"" , "
                lcQuery += "  tblccmkraidproof5.cidproofdesc                      as ""Sh Id Type1"" ,   "
                lcQuery += " tblccmkracountry12.ccountrydesc                      as ""Sh Tax Residence2 "","
                lcQuery += " tblccmclfatcadetails.cshtaxpayidnumber2              as ""Sh Tax PayId Number2"" , "
                lcQuery += "  tblccmkraidproof6.cidproofdesc                      as ""Sh Id Type2"" ,"
                lcQuery += " tblccmkracountry13.ccountrydesc                      as ""Sh Tax Residence3 "","
                lcQuery += " tblccmclfatcadetails.cshtaxpayidnumber3              as ""Sh Tax PayId Number3"" , "
                lcQuery += "  tblccmkraidproof7.cidproofdesc	                  as ""Sh Id Type3"" , "
                lcQuery += " tblccmkracountry14.ccountrydesc                      as ""Sh Tax Residence4 "","
                lcQuery += " tblccmclfatcadetails.cshtaxpayidnumber4	          as ""Sh Tax PayId Number4"" , "
                lcQuery += " tblccmkraidproof8.cidproofdesc                       as ""Sh ID Type4"" ,"
                lcQuery += "      tblldsourceofwealthlookup2.csourceofwealth      as ""Sh Source Of Wealth"" ,"
                lcQuery += "        decode(trim(tblccmclfatcadetails.cshcorposervice), "
                lcQuery += "               '01', "
                lcQuery += "               'Foreign Exchange / Money Changer Services', "
                lcQuery += "               '02', "
                lcQuery += "               'Gaming / Gambling / Lottery Services', "
                lcQuery += "               '03', "
                lcQuery += "               'Money laundering / Pawning', "
                lcQuery += "               '04', "
                lcQuery += "               ' ')                                   as ""Sh Corpo Service"" ,   "
                lcQuery += " tblccmclfatcadetails.cshtaxexemptcode		          as ""Sh Tax Exempt Code"" , "
                lcQuery += " tblccmclfatcadetails.cshffi_drnfeflag		          as ""Sh FFI_DRNFE Flag"" , "
                lcQuery += "        decode(trim(tblccmclfatcadetails.cshgiinno), "
                lcQuery += "               'AF', "
                lcQuery += "               'Applied for', "
                lcQuery += "               'NR', "
                lcQuery += "               'Not required to apply for', "
                lcQuery += "               'NO', "
                lcQuery += "               'Not obtained - Non-participating FI') as ""Sh GIIN No"" ,"
                lcQuery += " tblccmclfatcadetails.cshsponsoringentity	          as ""Sh Sponsoring Entity"" ,  "
                lcQuery += " tblccmclfatcadetails.cshgiincode			          as ""Sh GIIN Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cshgiinexemcode		          as ""Sh GIIN Exem Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cshnffecategory		          as ""Sh NFFE Category"" ,   "
                lcQuery += " tblccmclfatcadetails.cshnffeactsubcategory	          as ""Sh NFFE Act SubCategory"" ,   "
                lcQuery += " tblccmclfatcadetails.cshnatureofbusiness	          as ""Sh Nature Of Business"" ,   "
                lcQuery += " tblccmclfatcadetails.cshlistedcompanyname	          as ""Sh Listed Company Name"" ,   "
                lcQuery += "        decode(trim(tblccmclfatcadetails.cshlistedexch), "
                lcQuery += "               'B', "
                lcQuery += "               'BSE', "
                lcQuery += "               'N', "
                lcQuery += "               'NSE', "
                lcQuery += "               'O', "
                lcQuery += "               'Others')                              as ""Sh Listed Exch"" ,   "
                lcQuery += " tblccmclfatcadetails.cshholderisusresident	          as ""Sh Holder is US Resident"" ,   "
                lcQuery += " tblccmclfatcadetails.cshholderisuspermanentresident  as ""Sh Holder Permanant Resi."" ,"
                lcQuery += " tblccmclfatcadetails.cshholderisuscitizen		      as ""Sh Holder is US Citizen"" ,   "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereason1		  as ""Sh TaxResidence Reason1"" ,   "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereason2		  as ""Sh TaxResidence Reason2"" ,   "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereason3		  as ""Sh TaxResidence Reason3"" ,   "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereason4		  as ""Sh TaxResidence Reason4"" ,   "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereasonremark1	  as ""Sh TaxResi ReasonRemark1"" ,  "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereasonremark2	  as ""Sh TaxResi ReasonRemark2"" ,  "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereasonremark3	  as ""Sh TaxResi ReasonRemark3"" ,  "
                lcQuery += " tblccmclfatcadetails.cshtaxresidencereasonremark4	  as ""Sh TaxResi ReasonRemark4"" ,  "
                lcQuery += " tblccmclfatcadetails.cshcrsflag                      as ""SH CRS Flag"" ,"
                ' Unlike the first-holder and POA declaration dates, which are formatted with
                ' to_char, the second-holder and third-holder CRS declaration dates are returned
                ' as raw dates. In the resulting DataTable those columns therefore hold date
                ' values, while the formatted ones hold strings.
                lcQuery += "  tblccmclfatcadetails.dshcrsdeclarationdt		      as ""Sh CRS Declaration Dt"" ,  "
                ' The third-holder block uses the cth-prefixed fields, apart from the city, ISD
                ' code and country of birth, which come from the csh-prefixed fields as noted for
                ' the second holder.
                lcQuery += " tblccmclfatcadetails.cthdatasource		              as ""Th Datasource"" ,   "
                lcQuery += "        decode(trim(tblccmclfatcadetails.cthaddresstype), "
                lcQuery += "               '1', "
                lcQuery += "               'Residential or Business', "
                lcQuery += "               '2', "
                lcQuery += "               'Residential', "
                lcQuery += "               '3', "
                lcQuery += "               'Business', "
                lcQuery += "               '4', "
                lcQuery += "               'Registered Office', "
                lcQuery += "               '5', "
                lcQuery += "               'Unspecified')                         as ""Th Address Type"" ,   "
                ' This column reads cshcityortownofbirth, and the country of birth comes from the
                ' tblccmkracountry7 alias, which is matched on cshcountryofbirth.
                lcQuery += " tblccmclfatcadetails.cshcityortownofbirth	          as ""Th City or TownOfBirth"" ,"
                lcQuery += " tblccmkracountry7.ccountrydesc                       as ""Th Country Of Birth"" ,"
                lcQuery += " tblccmclfatcadetails.cthplaceofbirth                 as ""Th Place of Birth"" ,"
                lcQuery += " tbllducccategory3.ctaxstatusdesc                     as ""Th FATCA Category"" ,"
                lcQuery += " tblccmkracountry26.ccountrydesc	                  as ""Th Nationality Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cshcountryisdcode		          as ""Th Country ISD Code"","
                lcQuery += " tblccmkracountry15.ccountrydesc                      as ""Th Tax Residence1 "","
                lcQuery += " tblccmclfatcadetails.cthtaxpayidnumber1		      as ""Th Tax Payidnumber1"" ,   "
                lcQuery += " tblccmkraidproof9.cidproofdesc	                      as ""Th Id Type1"" ,   "
                lcQuery += " tblccmkracountry16.ccountrydesc                      as ""Th Tax Residence2 "","
                lcQuery += " tblccmclfatcadetails.cthtaxpayidnumber2		      as ""Th Tax PayIdNumber2"" ,   "
                lcQuery += " tblccmkraidproof10.cidproofdesc                      as ""Th Id Type2"" ,   "
                lcQuery += " tblccmkracountry17.ccountrydesc                      as ""Th Tax Residence3 "","
                lcQuery += " tblccmclfatcadetails.cthtaxpayidnumber3		      as ""Th Tax PayIdNumber3"" ,   "
                lcQuery += " tblccmkraidproof11.cidproofdesc                      as ""Th Id Type3"" ,   "
                lcQuery += " tblccmkracountry18.ccountrydesc                      as ""Th Tax Residence4 "","
                lcQuery += " tblccmclfatcadetails.cthtaxpayidnumber4		      as ""Th Tax Payidnumber4"" ,   "
                lcQuery += " tblccmkraidproof12.cidproofdesc                      as ""Th Id Type4"" ,   "
                lcQuery += " tblldsourceofwealthlookup3.csourceofwealth           as ""Th Source Of Wealth"" ,"
                lcQuery += "        decode(trim(tblccmclfatcadetails.cthcorposervice), "
                lcQuery += "               '01', "
                lcQuery += "               'Foreign Exchange / Money Changer Services', "
                lcQuery += "               '02', "
                lcQuery += "               'Gaming / Gambling / Lottery Services', "
                lcQuery += "               '03', "
                lcQuery += "               'Money laundering / Pawning', "
                lcQuery += "               '04', "
                lcQuery += "               ' ')                                   as ""Th Corpo Service"" ,   "
                lcQuery += " tblccmclfatcadetails.cthtaxexemptcode		          as ""Th Tax Exempt Code"" ,"
                lcQuery += " tblccmclfatcadetails.cthffi_drnfeflag		          as ""Th FFI_DRNFE Flag"" ,   "
                lcQuery += "        decode(trim(tblccmclfatcadetails.cthgiinno), "
                lcQuery += "               'AF', "
                lcQuery += "               'Applied for', "
                lcQuery += "               'NR', "
                lcQuery += "               'Not required to apply for', "
                lcQuery += "               'NO', "
                lcQuery += "               'Not obtained - Non-participating FI')  as ""Th GIIN No"" ,"
                lcQuery += " tblccmclfatcadetails.cthsponsoringentity	           as ""Th Sponsoring Entity"" ,   "
                lcQuery += " tblccmclfatcadetails.cthgiincode			           as ""Th GIIN Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cthgiinexemcode		           as ""Th GIIN Exem Code"" ,   "
                lcQuery += " tblccmclfatcadetails.cthnffecategory		           as ""Th NFFE Category"" ,   "
                lcQuery += " tblccmclfatcadetails.cthnffeactsubcategory	           as ""Th NFFE Act SubCategory"" ,   "
                lcQuery += " tblccmclfatcadetails.cthnatureofbusiness	           as ""Th Nature Of Business"" ,   "
                lcQuery += " tblccmclfatcadetails.cthlistedcompanyname	           as ""Th Listed Company Name"" ,   "
                lcQuery += "        decode(trim(tblccmclfatcadetails.cthlistedexch), "
                lcQuery += "               'B', "
                lcQuery += "               'BSE', "
                lcQuery += "               'N', "
                lcQuery += "               'NSE', "
                lcQuery += "               'O', "
                lcQuery += "               'Others')                               as ""Th Listed Exch"" ,   "
                lcQuery += " tblccmclfatcadetails.cthholderisusresident		       as ""Th Holder is US Resident"" ,   "
                lcQuery += " tblccmclfatcadetails.cthholderisuspermanentresident   as ""Th Holder Resident"" ,"
                lcQuery += " tblccmclfatcadetails.cthholderisuscitizen             as ""Th Holder is US Citizen"" ,   "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereason1	       as ""Th Tax Residence Reason1"" ,   "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereason2	       as ""Th Tax Residence Reason2"" ,   "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereason3	       as ""Th Tax Residence Reason3"" ,   "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereason4	       as ""Th Tax Residence Reason4"" ,   "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereasonremark1     as ""Th TaxResi ReasonRemark1"" ,  "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereasonremark2     as ""Th TaxResi ReasonRemark2"" ,  "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereasonremark3     as ""Th TaxResi ReasonRemark3"" ,  "
                lcQuery += " tblccmclfatcadetails.cthtaxresidencereasonremark4     as ""Th TaxResi ReasonRemark4"" ,  "
                lcQuery += " tblccmclfatcadetails.cthcrsflag                       as ""TH CRS Flag"" ,"
                lcQuery += "  tblccmclfatcadetails.dthcrsdeclarationdt		       as ""Th CRS Declaration Dt"", "
                ' POA and guardian values come from tblccmclfatcapoagurdetails joined with no
                ' ctype filter. A client with one 'P' row and one 'G' row therefore produces two
                ' output rows, and POA Type tells which record each row came from.
                lcQuery += " tblccmclfatcapoagurdetails.ctype                        as ""POA Type"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cdatasource                  as ""POA Datasource"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.caddresstype                 as ""POA Address Type"" ,"
                ' These two values come from the ctype-filtered views tblfatcapoa and tblfatcagur.
                ' Every row of a client carries both the POA place of birth and the guardian place
                ' of birth, whatever that row's POA Type is.
                lcQuery += " tblfatcapoa.cplaceofbirth                               as ""POA Place Of Birth"","
                lcQuery += " tblfatcagur.cplaceofbirth                               as ""Gur Place Of Birth"","
                lcQuery += " tblccmkracountry10.ccountrydesc                         as ""POA Guar Country Of Birth"" ,"
                lcQuery += " tblccmkracountry19.ccountrydesc                         as ""POA Tax Residence1"","
                lcQuery += " tblccmclfatcapoagurdetails.ctaxpayidnumber1             as ""POA Tax PayId Number1"" ,"
                lcQuery += " tblccmkraidproof13.cidproofdesc                         as ""POA Id Type1"" ,"
                lcQuery += " tblccmkracountry20.ccountrydesc                         as ""POA Tax Residence2"","
                lcQuery += " tblccmclfatcapoagurdetails.ctaxpayidnumber2             as ""POA Tax PayId Number2"" ,"
                lcQuery += " tblccmkraidproof14.cidproofdesc                         as ""POA Id Type2"" ,"
                lcQuery += " tblccmkracountry21.ccountrydesc                         as ""POA Tax Residence3"","
                lcQuery += " tblccmclfatcapoagurdetails.ctaxpayidnumber3             as ""POA Tax PayId Number3"" ,"
                lcQuery += " tblccmkraidproof15.cidproofdesc                         as ""POA IdType3"" ,"
                lcQuery += " tblccmkracountry22.ccountrydesc                         as ""POA Tax Residence4"","
                lcQuery += " tblccmclfatcapoagurdetails.ctaxpayidnumber4             as ""POA Tax PayId Number4"" ,"
                lcQuery += " tblccmkraidproof16.cidproofdesc                         as ""POA Id Type4"" ,"
                lcQuery += " tblldsourceofwealthlookup4.csourceofwealth              as ""POA Source Of Wealth"" ,"
                ' Unlike the holder blocks, the POA corporate-service, GIIN and listed-exchange
                ' codes are returned raw, with no DECODE applied.
                lcQuery += " tblccmclfatcapoagurdetails.ccorposervice                as ""POA Corpo Service"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxexemptcode               as ""POA Tax Exempt Code"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cffi_drnfeflag               as ""POA FFI_DRNFE Flag"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cgiinno                      as ""POA GIIN no"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.csponsoringentity            as ""POA Sponsoring Entity"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cgiincode                    as ""POA GIIN Code"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cgiinexemcode                as ""POA GIIN Exem Code"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cnffecategory                as ""POA NFFE Category"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cnffeactsubcategory          as ""POA NFFE Act SubCategory"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cnatureofbusiness            as ""POA Nature Of Business"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.clistedcompanyname           as ""POA Listed Company Name"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.clistedexch                  as ""POA Listed Exch"" ,"
                lcQuery += " tbllducccategory4.ctaxstatusdesc                        as ""POA Fatca Category"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ccityortownofbirth           as ""POA City Or TownOfBirth"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ccountryisdcode              as ""POA Country ISD Code"" ,"
                lcQuery += " tblccmkracountry27.ccountrydesc                         as ""POA Nationality Code"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cholderisusresident          as ""POA Holder is US Resident"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cholderisuspermanentresident as ""POA Holder is US PerResi."" ,"
                lcQuery += " tblccmclfatcapoagurdetails.cholderisuscitizen           as ""POA Holder is US Citizen"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereason1         as ""POA TaxResidence Reason1"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereason2         as ""POA TaxResidence Reason2"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereason3         as ""POA TaxResidence Reason3"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereason4         as ""POA TaxResidence Reason4"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereasonremark1   as ""POA TaxResidence ReasonRemark1"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereasonremark2   as ""POA TaxResidence ReasonRemark2"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereasonremark3   as ""POA TaxResidence ReasonRemark3"" ,"
                lcQuery += " tblccmclfatcapoagurdetails.ctaxresidencereasonremark4   as ""POA TaxResidence ReasonRemark4"" ,"
                ' Formatted with the same 12-hour mask as the first-holder CRS declaration date,
                ' so this column also comes back as text.
                lcQuery += " to_char(tblccmclfatcapoagurdetails.dcrsdeclarationdt,'dd/MM/yyyy HH:MI:SS AM') as ""POA CRS Declaration Dt"", "
                ' From here on, the columns read the cnon-prefixed entity fields of
                ' tblccmclfatcadetails. They are passed through unchanged, apart from the two ISIC
                ' descriptions and the formatted signature date.
                lcQuery += "  tblccmclfatcadetails.cnoncountryofreg                  as ""Country of registration"","
                lcQuery += "  tblccmclfatcadetails.cnonffiflag                       as ""FFI Flag"","
                lcQuery += "  tblccmclfatcadetails.cnonfficategory                   as ""FFI Category"","
                lcQuery += "  tblccmclfatcadetails.cnonentity                        as ""Entity"","
                lcQuery += "  tblccmclfatcadetails.cnonentitycategory                as ""Entity Category"","
                lcQuery += "  tblccmclfatcadetails.cnongiinno                        as ""GIIN no"","
                lcQuery += "  tblccmclfatcadetails.cnonfatcastatus                   as ""FATCA status"","
                lcQuery += "  tblccmclfatcadetails.cnonw8bene                        as ""W-8BEN-E"","
                lcQuery += "  tblccmclfatcadetails.cnonusownerofpassivenffe          as ""US owner of passive NFFE"","
                lcQuery += "  tblccmclfatcadetails.cnonisiclocalcode                 as ""ISIC local code"","
                lcQuery += "  tblccmclfatcadetails.cnonisicglobalcode                as ""ISIC global code"","
                ' The local and global ISIC descriptions come from two aliases of the same remote
                ' master table, one matched on the local code and one on the global code.
                lcQuery += "  tblccmclisicmastlocal.clocalisicdesc                   as ""ISIC local Desc"","
                lcQuery += "  tblccmclisicmastglobal.cglobalisicdes                  as ""ISIC global Desc"","
                lcQuery += "  tblccmclfatcadetails.cnonentitycrs                     as ""Entity CRS"","
                lcQuery += "  tblccmclfatcadetails.cnonw9                            as ""W9"","
                lcQuery += "  tblccmclfatcadetails.cnonrecalcitrant                  as ""Recalcitrant"","
                lcQuery += "  tblccmclfatcadetails.cnondeffatca                      as ""Deferred FATCA status"","
                lcQuery += "  tblccmclfatcadetails.cnonreporttoirs                   as ""Report to IRS"","
                lcQuery += "  tblccmclfatcadetails.cnonacholdertype                  as ""Ac Holder Type"","
                lcQuery += "  tblccmclfatcadetails.cnonacholdersubtype               as ""Ac Holder subtype"","
                lcQuery += "  tblccmclfatcadetails.cnonnfesubtype                    as ""NFFE subtype"","
                ' This is the last select item, so it has no trailing comma; the next fragment
                ' starts the FROM list.
                lcQuery += "  to_char(tblccmclfatcadetails.dnonsignaturedate,'dd/MM/yyyy HH:MI:SS AM')  as ""signature date"""
                ' The FROM list uses comma joins. Every join condition sits in the WHERE clause in
                ' Oracle's (+) outer-join notation, where (+) marks the side that may have no
                ' matching row.
                lcQuery += " from "
                lcQuery += " tblclmast, tblldcldetails, tblcdslcldetails ,tblnsdlcldetails, tblldclcontactinfo, "
                lcQuery += " tblccmclfatcadetails, tblccmclfatcapoagurdetails, tblccmkracldetails, "
                ' The report uses 27 aliases of tblccmkracountry and 16 of tblccmkraidproof, each
                ' bound to exactly one code column in the WHERE clause. A new alias needs its own
                ' join line, or it would pair with every row of the table.
                lcQuery += " tblccmkracountry tblccmkracountry1,tblccmkracountry tblccmkracountry2,"
                lcQuery += " tblccmkracountry tblccmkracountry3,tblccmkracountry tblccmkracountry4,"
                lcQuery += " tblccmkracountry tblccmkracountry5,tblccmkracountry tblccmkracountry6, "
                lcQuery += " tblccmkracountry tblccmkracountry7,tblccmkracountry tblccmkracountry8,  "
                lcQuery += " tblccmkracountry tblccmkracountry9, tblccmkracountry tblccmkracountry10, "
                lcQuery += " tblccmkracountry tblccmkracountry11,tblccmkracountry tblccmkracountry12, "
                lcQuery += " tblccmkracountry tblccmkracountry13,tblccmkracountry tblccmkracountry14, "
                lcQuery += " tblccmkracountry tblccmkracountry15, tblccmkracountry tblccmkracountry16, "
                lcQuery += " tblccmkracountry tblccmkracountry17, tblccmkracountry tblccmkracountry18, "
                lcQuery += " tblccmkracountry tblccmkracountry19,tblccmkracountry tblccmkracountry20,"
                lcQuery += " tblccmkracountry tblccmkracountry21,tblccmkracountry tblccmkracountry22, "
                lcQuery += " tblccmkracountry tblccmkracountry23,tblccmkracountry tblccmkracountry24, "
                lcQuery += " tblccmkracountry tblccmkracountry25,tblccmkracountry tblccmkracountry26, "
                lcQuery += " tblccmkracountry tblccmkracountry27,"
                ' The four source-of-wealth copies and the two ISIC copies are read over the
                ' database link cmldlink from schema ldbo. If the link fails, the whole query
                ' fails and the Catch block handles it.
                lcQuery += " ldbo.tblldsourceofwealthlookup@cmldlink tblldsourceofwealthlookup1, "
                lcQuery += " ldbo.tblldsourceofwealthlookup@cmldlink tblldsourceofwealthlookup2, "
                lcQuery += " ldbo.tblldsourceofwealthlookup@cmldlink tblldsourceofwealthlookup3, "
                lcQuery += " ldbo.tblldsourceofwealthlookup@cmldlink tblldsourceofwealthlookup4, "
                lcQuery += " tblccmkraidproof tblccmkraidproof1,  tblccmkraidproof tblccmkraidproof2, "
                lcQuery += " tblccmkraidproof tblccmkraidproof3, tblccmkraidproof tblccmkraidproof4, "
                lcQuery += " tblccmkraidproof tblccmkraidproof5,  tblccmkraidproof tblccmkraidproof6, "
                lcQuery += " tblccmkraidproof tblccmkraidproof7, tblccmkraidproof tblccmkraidproof8, "
                lcQuery += " tblccmkraidproof tblccmkraidproof9,  tblccmkraidproof tblccmkraidproof10, "
                lcQuery += " tblccmkraidproof tblccmkraidproof11, tblccmkraidproof tblccmkraidproof12, "
                lcQuery += " tblccmkraidproof tblccmkraidproof13, tblccmkraidproof tblccmkraidproof14, "
                lcQuery += " tblccmkraidproof tblccmkraidproof15, tblccmkraidproof tblccmkraidproof16, "
                ' trim(ctaxstatuscode) is not null drops lookup rows whose code is blank. Oracle
                ' treats an empty string as NULL, so a code of '   ' trims to NULL and that row is
                ' excluded; only rows with a real code can match a client's category.
                lcQuery += " (select ctaxstatuscode,ctaxstatusdesc from tbllducccategory@cmldlink where trim(ctaxstatuscode) is not null)  tbllducccategory1,"
                lcQuery += " (select ctaxstatuscode,ctaxstatusdesc from tbllducccategory@cmldlink where trim(ctaxstatuscode) is not null) tbllducccategory2,"
                lcQuery += " (select ctaxstatuscode,ctaxstatusdesc from tbllducccategory@cmldlink where trim(ctaxstatuscode) is not null) tbllducccategory3,"
                lcQuery += " (select ctaxstatuscode,ctaxstatusdesc from tbllducccategory@cmldlink where trim(ctaxstatuscode) is not null) tbllducccategory4,"
                lcQuery += " ldbo.tblccmclientisicmaster@cmldlink tblccmclisicmastlocal, "
                lcQuery += " ldbo.tblccmclientisicmaster@cmldlink tblccmclisicmastglobal, "
                ' These two views split tblccmclfatcapoagurdetails by ctype: 'P' rows become
                ' tblfatcapoa and 'G' rows become tblfatcagur. That lets the POA and guardian
                ' places of birth appear side by side in the same row.
                lcQuery += " (select * from tblccmclfatcapoagurdetails where ctype= 'P' )tblfatcapoa,"
                lcQuery += " (select * from tblccmclfatcapoagurdetails where ctype= 'G' )tblfatcagur"
                lcQuery += " where "
                ' tblclmast drives the query. Every detail table is outer-joined to it on
                ' ncommonclientnumber, so a client with no FATCA, contact or depository rows is
                ' still listed, with NULLs in those columns.
                lcQuery += " tblclmast.ncommonclientnumber = tblccmclfatcadetails.ncommonclientnumber(+) "
                lcQuery += " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                lcQuery += " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+) "
                lcQuery += " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+) "
                lcQuery += " and tblclmast.ncommonclientnumber = tblldclcontactinfo.ncommonclientnumber(+) "
                lcQuery += " and tblclmast.ncommonclientnumber = tblccmclfatcapoagurdetails.ncommonclientnumber(+)  "
                lcQuery += " and tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber(+)"
                ' Each code column is outer-joined to its own lookup alias on the lookup side. An
                ' unknown or NULL code gives a NULL description instead of dropping the client.
                lcQuery += " and tblccmclfatcadetails.ctaxresidence1 = tblccmkracountry1.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.ctaxresidence2 = tblccmkracountry2.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.ctaxresidence3 = tblccmkracountry3.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.ctaxresidence4 = tblccmkracountry4.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.ccountryofbirth = tblccmkracountry5.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cfhcountryofbirth = tblccmkracountry6.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cshcountryofbirth = tblccmkracountry7.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cguardiancountryofbirth = tblccmkracountry8.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cpoacountryofbirth = tblccmkracountry9.ccountrycode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.ccountryofbirth = tblccmkracountry10.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cshtaxresidence1 = tblccmkracountry11.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cshtaxresidence2 = tblccmkracountry12.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cshtaxresidence3 = tblccmkracountry13.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cshtaxresidence4 = tblccmkracountry14.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cthtaxresidence1 = tblccmkracountry15.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cthtaxresidence2 = tblccmkracountry16.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cthtaxresidence3 = tblccmkracountry17.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cthtaxresidence4 = tblccmkracountry18.ccountrycode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.ctaxresidence1 = tblccmkracountry19.ccountrycode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.ctaxresidence2 = tblccmkracountry20.ccountrycode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.ctaxresidence3 = tblccmkracountry21.ccountrycode(+)"
                lcQuery += " and tblccmclfatcapoagurdetails.ctaxresidence4 = tblccmkracountry22.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cguardiannationalitycode = tblccmkracountry23.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cpoanationalitycode = tblccmkracountry24.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cfhnationalitycode = tblccmkracountry25.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.cshnationalitycode = tblccmkracountry26.ccountrycode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.cnationalitycode = tblccmkracountry27.ccountrycode(+) "
                lcQuery += " and tblccmclfatcadetails.csourceofwealth = tblldsourceofwealthlookup1.ccode(+) "
                lcQuery += " and tblccmclfatcadetails.csourceofwealth = tblldsourceofwealthlookup2.ccode(+) "
                lcQuery += " and tblccmclfatcadetails.csourceofwealth = tblldsourceofwealthlookup3.ccode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.csourceofwealth = tblldsourceofwealthlookup4.ccode(+) "
                ' The four category copies are matched on the first-holder, second-holder,
                ' third-holder and POA/guardian category codes in that order, which matches the
                ' Fh, Sh, Th and POA FATCA Category columns.
                lcQuery += " and tblccmclfatcadetails.cfatcacategory= tbllducccategory1.ctaxstatuscode(+)"
                lcQuery += " and tblccmclfatcadetails.cshfatcacategory= tbllducccategory2.ctaxstatuscode(+)"
                lcQuery += " and tblccmclfatcadetails.cthfatcacategory= tbllducccategory3.ctaxstatuscode(+)"
                lcQuery += " and tblccmclfatcapoagurdetails.cfatcacategory= tbllducccategory4.ctaxstatuscode(+)"
                lcQuery += " and tblccmclfatcadetails.cidtype1 = tblccmkraidproof1.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cidtype2 = tblccmkraidproof2.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cidtype3 = tblccmkraidproof3.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cidtype4 = tblccmkraidproof4.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cshidtype1 = tblccmkraidproof5.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cshidtype2 = tblccmkraidproof6.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cshidtype3 = tblccmkraidproof7.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cshidtype4 = tblccmkraidproof8.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cthidtype1 = tblccmkraidproof9.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cthidtype2 = tblccmkraidproof10.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cthidtype3 = tblccmkraidproof11.cidproofcode(+) "
                lcQuery += " and tblccmclfatcadetails.cthidtype4 = tblccmkraidproof12.cidproofcode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.cidtype1 = tblccmkraidproof13.cidproofcode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.cidtype2 = tblccmkraidproof14.cidproofcode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.cidtype3 = tblccmkraidproof15.cidproofcode(+) "
                lcQuery += " and tblccmclfatcapoagurdetails.cidtype4 = tblccmkraidproof16.cidproofcode(+) "
                ' Both sides are trimmed, with (+) placed inside trim on the lookup column. A
                ' stored code with leading or trailing spaces, such as ' 0111 ', still matches
                ' master code '0111', and the outer join keeps the client when nothing matches.
                lcQuery += " and trim(tblccmclfatcadetails.cnonisiclocalcode) = trim(tblccmclisicmastlocal.clocalisiccode(+))"
                lcQuery += " and trim(tblccmclfatcadetails.cnonisicglobalcode)= trim(tblccmclisicmastglobal.cglobalisiccode(+)) "
                ' The P and G views are keyed from tblccmclfatcapoagurdetails, not from tblclmast.
                ' When a client has no POA/guardian row at all, both place-of-birth columns are
                ' NULL as well.
                lcQuery += " and tblccmclfatcapoagurdetails.ncommonclientnumber = tblfatcapoa.ncommonclientnumber(+)"
                lcQuery += " and tblccmclfatcapoagurdetails.ncommonclientnumber = tblfatcagur.ncommonclientnumber(+)"
                ' The date range applies only when p_CheckState is exactly "0"; any other value,
                ' including "", lists every account-opening date. The to_char/to_date pair removes
                ' the time of day, which makes both bounds inclusive by calendar day. With a range
                ' of 01/04/2023 to 30/04/2023, an account opened on 30/04/2023 at 17:45 is
                ' compared as 30/04/2023 and is kept. Single quotes in the input are doubled so
                ' they stay inside the literal.
                If p_CheckState = "0" Then
                    lcQuery += " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                    lcQuery += " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                End If
                ' The branch clause is added only for branch logins, and it is whatever
                ' Branchfilter returns for TBLCLMAST.Ccommonbranchcode. In this query it is the
                ' last text appended. The FATCA query has no ORDER BY, so Oracle returns its rows
                ' in no guaranteed order.
                If gLoginType = LoginType.Branch Then
                    lcQuery += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If
            Else
                lcQuery = ""
                ' ACCOUNT TYPE comes from tblaccounttype through an inner join on naccounttype,
                ' found further down. Clients whose type has no row in tblaccounttype do not
                ' appear in this SELECT.
                lcQuery += " 	select distinct tblaccounttype.caccountdesc as ""ACCOUNT TYPE"" ,"
                lcQuery += " 	     CASE "
                ' This query groups types 2 and 3 with the tblcdsl* tables and types 4 and 5 with
                ' the tblnsdl* tables. The FATCA query instead sends 3 and 5 to the trading code.
                ' Type 1, and any other type, gets NULL here because the CASE has no ELSE.
                lcQuery += "		     WHEN TBLCLMAST.NACCOUNTTYPE IN (2,3)THEN "
                ' Within types 2 and 3, customer status code 24 takes the BOID from the
                ' tblcdslnridetails view, and every other status takes the BOID from
                ' tblcdslcldetails. For example, a type-3 client with status 24 shows the BOID
                ' from tblcdslnricldetails.
                lcQuery += " 		     decode(tblcdslcuststatus.ncustomerstatuscode,24,tblcdslnridetails.CCLIENTBOID,TBLCDSLCLDETAILS.CCLIENTBOID)"
                lcQuery += " 	      WHEN TBLCLMAST.NACCOUNTTYPE IN (4,5) THEN "
                lcQuery += "			    TBLNSDLCLDETAILS.CCLIENTBOID        "
                lcQuery += " 	      END AS ""Client ID/BOID"","
                lcQuery += " 	       CASE "
                lcQuery += " 	     WHEN TBLCLMAST.NACCOUNTTYPE IN (2,3)THEN "
                ' Both arms are converted with to_char so the CASE returns a single type. Oracle
                ' rejects a CASE whose branches mix numbers and text.
                lcQuery += " 		     to_char(tblcdslcldetails.ndpid)"
                lcQuery += " 	      WHEN TBLCLMAST.NACCOUNTTYPE IN (4,5) THEN "
                lcQuery += " 		    to_char(TBLNSDLCLDETAILS.CDPID)        "
                lcQuery += " 	      END AS ""Client DP ID"","
                ' cclientcode fills Form No, and the combined result is sorted on this column at
                ' the end of the query.
                lcQuery += " 	    TBLCLMAST.cclientcode as ""Form No"","
                lcQuery += " 	    tblldcldetails.cowncode as ""Client Code"","
                ' Type 1 takes the client category from Tblldcldpbank, and types 2–3 and 4–5 take
                ' the status description from their own remote status lookup. Other types get
                ' NULL.
                lcQuery += " 	     case "
                lcQuery += " 	     WHEN TBLCLMAST.NACCOUNTTYPE IN (1)THEN "
                lcQuery += " 		     Tblldcldpbank.Cuccclientcategory"
                lcQuery += " 	      WHEN TBLCLMAST.NACCOUNTTYPE IN (2,3) THEN "
                lcQuery += " 		   tblcdslcuststatus.ccustomerstatus"
                lcQuery += " 	     WHEN TBLCLMAST.NACCOUNTTYPE IN (4,5) THEN "
                lcQuery += " 		   tblnsdlcuststatus.ccustomerstatus"
                lcQuery += " 	     END  as ""Ben Type"","
                lcQuery += " 	     case "
                lcQuery += " 	     WHEN TBLCLMAST.NACCOUNTTYPE IN (1)THEN "
                ' In Oracle, the literal '' is NULL, so type-1 clients get a NULL sub type. The
                ' same applies to every '' column in both SELECTs.
                lcQuery += " 		     ''"
                lcQuery += " 	      WHEN TBLCLMAST.NACCOUNTTYPE IN (2,3) THEN "
                lcQuery += " 		     tblcdslcustsubstatus.ccustomerstatus"
                lcQuery += " 	     WHEN TBLCLMAST.NACCOUNTTYPE IN (4,5) THEN "
                lcQuery += " 		    tblnsdlcustsubstatus.ccustomerstatus"
                lcQuery += " 	     END as ""Ben Sub Type"","
                lcQuery += " 	    TBLCLMAST.CCLIENTNAME as ""Ben FH Name"","
                lcQuery += " 	    tblcldetails.cpannumber as ""FH Financial detail"","
                ' nvl replaces a missing address part with a single space. Callers testing these
                ' columns for blanks see ' ' rather than DBNull for clients with no value.
                lcQuery += " 	    nvl(tblcldetails.cclientAddress1, ' ') as ""FH Addr 1"","
                lcQuery += " 	    nvl(tblcldetails.cclientAddress2, ' ') as ""FH Addr 2"","
                lcQuery += " 	    nvl(tblcldetails.cclientAddress3, ' ') as ""FH Addr 3"","
                ' This column is always NULL. It keeps the column list in step with the migration
                ' SELECT, which does have a fourth address line.
                lcQuery += " 	    '' as ""FH Addr 4"","
                lcQuery += " 	    nvl(tblcldetails.cclientcity, ' ') as ""FH Addr city"","
                lcQuery += " 	    nvl(tblcldetails.cclientstate, ' ') as ""FH Addr state"","
                lcQuery += " 	    nvl(tblcldetails.cclientcountry, ' ') as ""FH Addr country"","
                lcQuery += " 	    nvl(tblcldetails.cclientpin, ' ') as ""FH Addr Pin code"","
                lcQuery += " 	    nvl(tblcldetails.CCORROSAddress1, ' ') as ""FH Corr/Foreign Addr 1"","
                lcQuery += " 	    nvl(tblcldetails.CCORROSAddress2, ' ') as ""FH Corr/Foreign Addr 2"","
                lcQuery += " 	    nvl(tblcldetails.CCORROSAddress3, ' ') as ""FH Corr/Foreign Addr 3"","
                lcQuery += " 	    '' as ""FH Corr/Foreign Addr 4"",  "
                lcQuery += " 	    nvl(tblcldetails.ccorroscity, ' ') as ""FH Corr/Foreign Addr city"","
                lcQuery += " 	    nvl(tblcldetails.ccorrosstate, ' ') as ""FH Corr/Foreign Addr state"","
                lcQuery += " 	    nvl(tblcldetails.ccorroscountry, ' ') as ""FH Corr/Foreign Addr country"","
                lcQuery += " 	    nvl(tblcldetails.cclientpin, ' ') as ""FH Corr/Foreign Addr Pin code"","
                ' Nationality comes from the tblccmkranationality row matched on the holder-1
                ' tblccmkracldetails row. Nationality Other comes from the tblccmkracountryfhNa
                ' alias, matched on cnationalityothers. Both default to a single space.
                lcQuery += " 	    nvl(tblccmkranationality.cnationalitydesc, ' ') as  ""FH Nationality"","
                lcQuery += " 	    nvl(tblccmkracountryfhNa.Ccountrydesc,' ') as  ""FH Nationality Other"","
                lcQuery += " 	    tblccmclfatcadetails.cplaceofbirth as ""FH Place of Birth"","
                lcQuery += " 	    tblccmkracountryfh.ccountrydesc as ""FH Country of Birth"","
                lcQuery += " 	    tblccmclfatcadetails.cfhcountryisdcode as ""FH Country Code"","
                lcQuery += " 	    tblcldetails.cmobilenumber as ""FH Mobile no"","
                lcQuery += " 	    tblcldetails.cofficenumber as ""Ben Holder Phone No"","
                lcQuery += " 	    tblcldetails.cfaxnumber as ""Ben Holder Fax No"","
                lcQuery += " 	    '' as ""Ben FH Corr/Foreign Phone No"","
                lcQuery += " 	    '' as ""Ben Holder Corr/Foreign Fax No"","
                lcQuery += " 	    tblccmclfatcadetails.cholderisuscitizen as ""FH US citizen"","
                lcQuery += " 	    tblccmclfatcadetails.cholderisusresident as ""FH Us Person"","
                lcQuery += " 	    tblccmclfatcadetails.cholderisuspermanentresident as ""FH Green Card holder"","
                ' The second holder's name is picked by type. Types 4–5 give only the first name.
                ' Types 2–3 join first, middle and last names with spaces; Oracle's || treats NULL
                ' as empty, so first 'ANIL', middle NULL and last 'RAO' give 'ANIL  RAO' with two
                ' spaces. All other types read CNAMEOFSH.
                lcQuery += " 	case    when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblNSDLClStHolder.Cshfirstname"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblCDSLClStHolder.Cshfirstname || ' ' ||"
                lcQuery += " 		  tblCDSLClStHolder.Cshmiddlename || ' ' ||"
                lcQuery += " 		  tblCDSLClStHolder.Cshlastname"
                lcQuery += " 		 else"
                lcQuery += " 		  TBLLDCLSHDET.CNAMEOFSH"
                lcQuery += " 	end as ""Ben SH Name"","
                lcQuery += " 	case   when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblNSDLClStHolder.Cshitpannumber"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblCDSLClStHolder.Cshitpannumber"
                lcQuery += " 		 else"
                lcQuery += " 		  TBLLDCLSHDET.CPANNUMBER"
                lcQuery += " 	end as ""SH Financial detail"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cshaddr1 "
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cshAddress1 "
                lcQuery += " 		 else"
                lcQuery += " 		  tblldclshdet.cAddress1 "
                lcQuery += " 	end as ""SH Addr line 1"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cshaddr2"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cshAddress2 "
                lcQuery += " 		 else"
                lcQuery += " 		  tblldclshdet.cAddress2 "
                lcQuery += " 	end as ""SH Addr line 2"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cshaddr3 "
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		   tblcdslclstholder.cshAddress3 "
                lcQuery += " 		 else"
                lcQuery += " 	    tblldclshdet.cAddress3 "
                lcQuery += " 	end as ""SH Addr line 3"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 	      tblnsdlclstholder.cshcity "
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 	  tblcdslclstholder.cshcity "
                lcQuery += " 		 else"
                lcQuery += " 	      tblldclshdet.ccity "
                lcQuery += " 	end as ""SH City"","
                lcQuery += " 	case"
                lcQuery += " 		 when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		   ''"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 	       tblcdslclstholder.cshstate"
                lcQuery += " 		 else"
                lcQuery += " 	   tblldclshdet.cstate "
                lcQuery += " 	end as ""SH State"","
                lcQuery += " 	case"
                lcQuery += " 		 when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 	     tblnsdlclstholder.cshpincode"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 	     tblcdslclstholder.cshpin"
                lcQuery += " 		 else"
                ' npincode is converted with to_char so this arm returns the same type as the text
                ' pin columns in the other two arms.
                lcQuery += " 	    to_char(tblldclshdet.npincode)"
                lcQuery += " 	end as ""SH Pincode"","
                lcQuery += " 	case"
                lcQuery += " 		 when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  ''"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 	      tblcdslclstholder.cshcountry "
                lcQuery += " 		 else"
                lcQuery += " 		   tblldclshdet.ccountry"
                lcQuery += " 	end as ""SH country"","
                ' These two columns come from tblccmkrashdetail, which holds only nholder 2 rows.
                ' A client with no second-holder KYC row gets a single space in each.
                lcQuery += " 	nvl(tblccmkrashdetail.cnationalitydesc, ' ') as ""SH Nationality"","
                lcQuery += " 	nvl(tblccmkrashdetail.cnationalityotherdesc , ' ') as ""SH Nationality Other"","
                lcQuery += " 	tblccmclfatcadetails.cshplaceofbirth as ""SH Place of Birth"","
                lcQuery += " 	tblccmkracountrysh.ccountrydesc as ""SH Country of Birth"","
                lcQuery += " 	tblccmclfatcadetails.cfhcountryisdcode as ""SH country code"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cshmobilenumber"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cshmobilenumber "
                lcQuery += " 	     else"
                lcQuery += " 		  tblldclshdet.ccountry"
                lcQuery += " 	end as  ""SH Mobile no"","
                lcQuery += " 	tblccmclfatcadetails.cshholderisuscitizen as ""SH US citizen"","
                lcQuery += " 	tblccmclfatcadetails.cshholderisusresident  as  ""SH Us Person"","
                lcQuery += " 	tblccmclfatcadetails.cshholderisuspermanentresident as ""SH Green Card holder"","
                ' The third-holder columns follow the same type split as the second holder. Types
                ' 2–3 again concatenate three name parts, so missing parts leave extra spaces in
                ' the name.
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then  "
                lcQuery += " 		  tblNSDLClStHolder.Cthfirstname"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblCDSLClStHolder.Cthfirstname || ' ' ||"
                lcQuery += " 		  tblCDSLClStHolder.Cthmiddlename || ' ' ||"
                lcQuery += " 		  tblCDSLClStHolder.Cthlastname"
                lcQuery += " 	     else"
                lcQuery += " 		  TBLLDCLthDET.CNAMEOFth"
                lcQuery += " 	end as ""Ben TH Name"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then  "
                lcQuery += " 		  tblNSDLClStHolder.Cthitpannumber"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblCDSLClStHolder.Cthitpannumber"
                lcQuery += " 	     else"
                lcQuery += " 		  TBLLDCLthDET.Cpannumber"
                lcQuery += " 	end as ""TH Financial detail"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cthaddr1 "
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cthAddress1"
                lcQuery += " 	     else"
                lcQuery += " 		  tblldclthdet.caddress1"
                lcQuery += " 	 end as ""TH Addr line 1"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cthaddr2"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cthaddress2"
                lcQuery += " 	     else"
                lcQuery += " 		  tblldclthdet.caddress2"
                lcQuery += " 	end as ""TH Addr line 2"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cthaddr3 "
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cthAddress3 "
                lcQuery += " 	     else"
                lcQuery += " 		  tblldclthdet.caddress3 "
                lcQuery += " 	end as ""TH Addr line 3"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cthcity "
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cthcity"
                lcQuery += " 	     else"
                lcQuery += " 		   tblldclthdet.ccity "
                ' The third-holder city, state and pin columns are named "City", "State" and "Pin
                ' code" without a TH prefix. Any caller reading the DataTable has to use these
                ' exact names.
                lcQuery += " 	end as ""City"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  ''"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		tblcdslclstholder.cthstate"
                lcQuery += " 	     else"
                lcQuery += " 		tblldclthdet.cstate "
                lcQuery += " 	end as ""State"","
                lcQuery += " 	case  when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		   tblnsdlclstholder.cthpincode"
                lcQuery += " 	      when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		   tblcdslclstholder.cthpin"
                lcQuery += " 	      else to_char(tblldclthdet.npincode)"
                lcQuery += " 	end as ""Pin code"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  ''"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cthcountry "
                lcQuery += " 	     else"
                lcQuery += " 		tblldclthdet.ccountry"
                lcQuery += " 	end as ""TH country"","
                lcQuery += " 	nvl(tblccmkrathdetail.cnationalitydesc, ' ') ""TH Nationality"","
                lcQuery += " 	nvl(tblccmkrathdetail.cnationalityotherdesc , ' ') as ""TH Nationality Other"","
                lcQuery += " 	tblccmclfatcadetails.cthplaceofbirth as ""TH Place of Birth"","
                lcQuery += " 	tblccmkracountryth.ccountrydesc as ""TH Country of Birth"","
                lcQuery += " 	tblccmclfatcadetails.cshcountryisdcode as ""TH Country Code"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclstholder.cthmobilenumber"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclstholder.cthmobilenumber "
                lcQuery += " 	     else"
                lcQuery += " 		  tblldclthdet.cmobile"
                lcQuery += " 	end as  ""TH Mobile"","
                lcQuery += " 	tblccmclfatcadetails.Cthholderisuscitizen as ""TH holder US citizen   "","
                lcQuery += " 	tblccmclfatcadetails.cthholderisusresident as ""TH Us Person"","
                lcQuery += " 	tblccmclfatcadetails.cthholderisuspermanentresident as ""TH Green Card holder"","
                ' For clients, the activation date comes from dfirsttransmitdate. The migration
                ' SELECT fills the same column from dopeningdate.
                lcQuery += " 	tblclmast.dfirsttransmitdate as ""Client’s Activation Date time"", "
                ' The trading status is filled only for types 1, 3 and 5, and it is NULL for the
                ' rest.
                lcQuery += " 	case when tblclmast.nAccounttype in (1 ,3, 5) then"
                lcQuery += " 		  tblldclcostinfo.cstatus "
                lcQuery += " 	end as  ""Ben Status Trade"","
                ' The depository status is filled for types 2–5 from the matching detail table,
                ' and it is NULL for type 1.
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlcldetails.cnsdlclstatus"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslcldetails.ccdslstatus"
                lcQuery += " 	end as  ""Ben Status Dp"","
                lcQuery += " 	case when tblclmast.nAccounttype in (1 ,3, 5) then"
                lcQuery += " 		  tblldclcontactinfo.ddateofclosure"
                lcQuery += " 	end as ""Ben Account Closure date"" ,"
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlcldetails.daccountclosingdate"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslcldetails.daccountclosingdate"
                lcQuery += " 	end as  ""Ben Account Closure date Dp"","
                ' Holding details is always NULL in both SELECTs; it only reserves the column.
                lcQuery += " 	''  as ""Holding details"","
                ' Third-party POA name, PAN, address and mobile come from tblutispecific.
                ' Nationality, birth details and US indicators come from the tblthridpartypoa
                ' view, which holds only ctype 'P' rows.
                lcQuery += " 	tblutispecific.cpoaname as ""TPOA Name"","
                lcQuery += " 	tblutispecific.cpoapan as ""TPOA PAN"","
                lcQuery += " 	tblutispecific.cpoaaddress1  as ""TPOA Addr line 1"","
                lcQuery += " 	tblutispecific.cpoaaddress2 as ""TPOA Addr line 2"","
                lcQuery += " 	tblutispecific.cpoaaddress3 as ""TPOA Addr line 3"","
                lcQuery += " 	tblutispecific.cpoacity as ""TPOA City"","
                lcQuery += " 	tblutispecific.cpoastate as ""TPOA State"","
                lcQuery += " 	tblutispecific.cpoapincode as ""TPOA Pin code"","
                lcQuery += " 	tblutispecific.cpoacountry as ""TPOA Country"","
                lcQuery += " 	tblthridpartypoa.cnationalitydesc  as ""TPOA Nationality"","
                lcQuery += " 	tblthridpartypoa.cplaceofbirth as  ""TPOA Place of Birth"","
                lcQuery += " 	tblthridpartypoa.ccountryofbirth as  ""TPOA Country of Birth"","
                lcQuery += " 	tblthridpartypoa.ccountryisdcode as  ""TPOA Country Code"","
                lcQuery += " 	tblutispecific.cpoamobile as ""TPOA Mobile no"","
                lcQuery += " 	tblthridpartypoa.cholderisuscitizen  as  ""TPOA US citizen"","
                lcQuery += " 	tblthridpartypoa.cholderisusresident  as  ""TPOA Us Person"", "
                lcQuery += " 	tblthridpartypoa.cholderisuspermanentresident as  ""TPOA Green Card holder"","
                ' The guardian address and identity columns follow the 4–5 and 2–3 type split. The
                ' tblnsdl* side has no PAN, city, state or country, so those arms give '' (NULL),
                ' and every other type gets NULL through the ELSE.
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then "
                lcQuery += " 		  tblnsdlclguardian.cguardianname"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardianname"
                lcQuery += " 	     else '' end as ""guardian name"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		   ''"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		   tblcdslclguardian.cguardianpannumber"
                lcQuery += " 	     else '' end as ""guardian pan"","
                lcQuery += " 	case  when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		   tblnsdlclguardian.cguardianaddress1"
                lcQuery += " 	      when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		   tblcdslclguardian.cguardianaddress1"
                lcQuery += " 	      else '' end as ""guardian addr line 1"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclguardian.cguardianaddress2"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardianaddress2"
                lcQuery += " 	     else '' end as ""guardian addr line 2"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclguardian.cguardianaddress3"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardianaddress3"
                lcQuery += " 	     else '' end as ""guardian addr line 3"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  ''"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardiancity"
                lcQuery += " 	     else '' end as ""guardian city"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  ''"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardianstate"
                lcQuery += " 	     else '' end as ""guardian state"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  tblnsdlclguardian.cgiardianpincode"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardianpincode"
                lcQuery += " 	     else '' end as  ""guardian pin code"","
                lcQuery += " 	case when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 		  ''"
                lcQuery += " 	     when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 		  tblcdslclguardian.cguardiancountry"
                lcQuery += " 	     else '' end as  ""guardian country"","
                ' Guardian nationality, birth details and US indicators come from the tblguardian
                ' view, which holds only ctype 'G' rows.
                lcQuery += " 	tblguardian.cnationalitydesc as  ""guardian nationality"","
                lcQuery += " 	tblguardian.cplaceofbirth as  ""guardian place of birth"","
                lcQuery += " 	tblguardian.ccountryofbirth as  ""guardian country of birth"","
                lcQuery += " 	tblguardian.ccountryisdcode as  ""guardian country code"","
                ' For types 2–3, the stored telephone text is trimmed and converted with to_number
                ' so that both arms are numeric. If any matching row holds text that is not a
                ' number, Oracle raises an invalid-number error, the whole query fails and the
                ' Catch block handles it. Other types get NULL.
                lcQuery += " 	case"
                lcQuery += " 	 when tblclmast.nAccounttype in (4, 5) then"
                lcQuery += " 	   tblnsdlclguardian.n1stguardianmobileno"
                lcQuery += " 		 when tblclmast.nAccounttype in (2, 3) then"
                lcQuery += " 	   to_number(trim(tblcdslclguardian.cguardiantelephoneno))"
                lcQuery += " 	end as  ""guardian mobile no"","
                lcQuery += " 	tblguardian.cholderisuscitizen  as  ""Guardian US citizen"","
                lcQuery += " 	tblguardian.cholderisusresident  as  ""Guardian Us Person"", "
                lcQuery += " 	tblguardian.cholderisuspermanentresident as  ""Guardian Green Card holder"", "
                ' The three W8 columns are always NULL. W9, W8 Ben E and the recalcitrant flag are
                ' read from tblccmclfatcadetails.
                lcQuery += " 	'' as  ""W8 Ben Flag"","
                lcQuery += " 	'' as  ""W8 Date"","
                lcQuery += " 	'' as  ""W8 Renewal Date"","
                lcQuery += " 	tblccmclfatcadetails.cnonw9 as  ""W9"","
                lcQuery += " 	tblccmclfatcadetails.cnonw8bene as  ""W8 Ben E"","
                lcQuery += " 	tblccmclfatcadetails.cnonrecalcitrant as  ""Recalcitrant Flag"" ,"
                ' This column has no alias, so Oracle names it CCOUNTRYDESC. The migration SELECT
                ' uses that same name for its placeholder, and the description is matched on
                ' cnoncountryofreg.
                lcQuery += " 	tblccmkracountrynonfatca.ccountrydesc"
                lcQuery += " 	from    tblclmast,"
                lcQuery += " 		tblcldetails,"
                lcQuery += " 		tblccmkracldetails,"
                lcQuery += " 		tblccmclfatcadetails,"
                lcQuery += " 		tblldcldetails,"
                lcQuery += " 		tblcdslcldetails,"
                lcQuery += " 		tblnsdlcldetails,"
                lcQuery += " 		tblcdslclstholder,"
                lcQuery += " 		tblNSDLClStHolder,"
                lcQuery += " 		tblldclshdet,"
                lcQuery += " 		tblldclthdet,"
                lcQuery += " 		tblldclcostinfo,"
                lcQuery += " 		tblutispecific,"
                lcQuery += " 		tblcdslclguardian,"
                lcQuery += " 		tblnsdlclguardian,"
                lcQuery += " 		tblccmkranationality,"
                lcQuery += " 		tblldcldpbank,"
                lcQuery += " 		tblldclcontactinfo,tblaccounttype,"
                ' The customer status and sub-status lookups are read over the links cmcdsllink
                ' and cmnsdllink from schemas dpcdsl and dpnsdl. Each depository has its own alias
                ' pair.
                lcQuery += " 		dpcdsl.tblcustomerstatuslookup@cmcdsllink tblcdslcuststatus,"
                lcQuery += " 		dpcdsl.tblcustomersubstatuslookup@cmcdsllink tblcdslcustsubstatus,"
                lcQuery += " 		dpnsdl.tblcustomerstatuslookup@cmnsdllink tblnsdlcuststatus,"
                lcQuery += " 		dpnsdl.tblcustomersubstatuslookup@cmnsdllink tblnsdlcustsubstatus ,"
                lcQuery += " 		tblccmkracountry tblccmkracountryfh,"
                lcQuery += " 		tblccmkracountry tblccmkracountrysh,"
                lcQuery += " 		tblccmkracountry tblccmkracountryth,"
                lcQuery += " 		tblccmkracountry tblccmkracountryfhNa,"
                lcQuery += " 		tblccmkracountry tblccmkracountrynonfatca,"
                ' This view inner-joins tblclmast to tblccmkracldetails for nholder 2 only. Its
                ' lookups are outer joins with nvl defaults, so each second-holder KYC row gives
                ' one row per client, even when its codes are unknown.
                lcQuery += " 	  (select tblclmast.ncommonclientnumber,"
                lcQuery += " 		       nvl(tblccmkranationality.cnationalitydesc, ' ') as cnationalitydesc,"
                lcQuery += " 		       nvl(trim(tblccmkraidproof.cidproofdesc), 'PAN') as cidproofdesc,"
                lcQuery += " 		       nvl(tblccmkraoccupation.coccupationdesc, ' ') as coccupationdesc,"
                lcQuery += " 		       nvl(tblccmkracountryshna.ccountrydesc,' ') as  cnationalityotherdesc"
                lcQuery += " 		  from tblclmast,"
                lcQuery += " 		       tblccmkracldetails,"
                lcQuery += " 		       tblccmkranationality,"
                lcQuery += " 		       tblccmkraidproof,"
                lcQuery += " 		       tblccmkraoccupation,"
                lcQuery += " 		       tblccmkracountry tblccmkracountryshna"
                lcQuery += " 		 where tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber"
                lcQuery += " 		   and tblccmkracldetails.cnationalitycode = tblccmkranationality.cnationalitycode(+)"
                lcQuery += " 		   and tblccmkracldetails.cnationalityothers = tblccmkracountryshna.ccountrycode(+)"
                lcQuery += " 		  and tblccmkracldetails.cnriproofcode = tblccmkraidproof.cidproofcode(+)"
                lcQuery += " 		   and tblccmkracldetails.coccupationcode = tblccmkraoccupation.coccupationcode(+)"
                lcQuery += " 		   and tblccmkracldetails.nholder = 2) tblccmkrashdetail,"
                ' This is the same shape as the second-holder view, but restricted to nholder 3,
                ' so its columns feed only the TH Nationality columns.
                lcQuery += " 	  (select tblclmast.ncommonclientnumber,"
                lcQuery += " 		       nvl(tblccmkranationality.cnationalitydesc, ' ') as cnationalitydesc,"
                lcQuery += " 		       nvl(trim(tblccmkraidproof.cidproofdesc), 'PAN') as cidproofdesc,"
                lcQuery += " 		       nvl(tblccmkraoccupation.coccupationdesc, ' ') as coccupationdesc,"
                lcQuery += " 		       nvl(tblccmkracountrythna.ccountrydesc, ' ') as  cnationalityotherdesc"
                lcQuery += " 		  from tblclmast,"
                lcQuery += " 		       tblccmkracldetails,"
                lcQuery += " 		       tblccmkranationality,"
                lcQuery += " 		       tblccmkraidproof,"
                lcQuery += " 		       tblccmkraoccupation,"
                lcQuery += " 		       tblccmkracountry tblccmkracountrythna"
                lcQuery += " 		 where tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber"
                lcQuery += " 		   and tblccmkracldetails.cnationalitycode = tblccmkranationality.cnationalitycode(+)"
                lcQuery += " 		   and tblccmkracldetails.cnationalityothers = tblccmkracountrythna.ccountrycode(+)"
                lcQuery += " 		   and tblccmkracldetails.cnriproofcode = tblccmkraidproof.cidproofcode(+)"
                lcQuery += " 		   and tblccmkracldetails.coccupationcode = tblccmkraoccupation.coccupationcode(+)"
                lcQuery += " 		   and tblccmkracldetails.nholder = 3) tblccmkrathdetail,"
                ' The third-party POA view takes only ctype 'P' rows of
                ' tblccmclfatcapoagurdetails, with nationality, first ID type and country of birth
                ' as descriptions. A missing country of birth becomes a single space.
                lcQuery += " 	  (select tblclmast.ncommonclientnumber,"
                lcQuery += " 		       nvl(tblccmkranationality.cnationalitydesc, ' ') as cnationalitydesc,"
                lcQuery += " 		       nvl(trim(tblccmfatcaidproof.cidproofdesc), 'PAN') as cidproofdesc ,"
                lcQuery += " 		       tblccmclfatcapoagurdetails.cplaceofbirth,"
                lcQuery += " 		       NVL(TRIM(tblccmkracountry.ccountrydesc),' ') AS ccountryofbirth ,"
                lcQuery += " 		       tblccmclfatcapoagurdetails.ccountryisdcode,"
                lcQuery += " 		       CHOLDERISUSRESIDENT,"
                lcQuery += " 		       CHOLDERISUSPERMANENTRESIDENT,"
                lcQuery += " 		       CHOLDERISUSCITIZEN"
                lcQuery += " 		  from tblclmast,"
                lcQuery += " 		       tblccmkranationality,"
                lcQuery += " 		       tblccmfatcaidproof,"
                lcQuery += " 		       tblccmclfatcapoagurdetails ,"
                lcQuery += " 		       tblccmkracountry"
                lcQuery += " 		 where  tblclmast.ncommonclientnumber = tblccmclfatcapoagurdetails.ncommonclientnumber"
                lcQuery += " 		   and tblccmclfatcapoagurdetails.Cnationalitycode = tblccmkranationality.cnationalitycode(+)"
                lcQuery += " 		  and tblccmclfatcapoagurdetails.cidtype1 = tblccmfatcaidproof.cidproofcode(+)"
                lcQuery += " 		  and tblccmclfatcapoagurdetails.ccountryofbirth = tblccmkracountry.ccountrycode(+)"
                lcQuery += " 		  and tblccmclfatcapoagurdetails.ctype = 'P')tblthridpartypoa,"
                ' This is the same view restricted to ctype 'G', and it supplies the guardian
                ' nationality, birth details and US indicators.
                lcQuery += " 	  (select tblclmast.ncommonclientnumber,"
                lcQuery += " 		       nvl(tblccmkranationality.cnationalitydesc, ' ') as cnationalitydesc,"
                lcQuery += " 		       nvl(trim(tblccmfatcaidproof.cidproofdesc), 'PAN') as cidproofdesc ,"
                lcQuery += " 		       tblccmclfatcapoagurdetails.cplaceofbirth,"
                lcQuery += " 		       NVL(TRIM(tblccmkracountry.ccountrydesc),' ') AS ccountryofbirth ,"
                lcQuery += " 		       tblccmclfatcapoagurdetails.ccountryisdcode,"
                lcQuery += " 		       CHOLDERISUSRESIDENT,"
                lcQuery += " 		       CHOLDERISUSPERMANENTRESIDENT,"
                lcQuery += " 		       CHOLDERISUSCITIZEN"
                lcQuery += " 		  from tblclmast,"
                lcQuery += " 		       tblccmkranationality,"
                lcQuery += " 		       tblccmfatcaidproof,"
                lcQuery += " 		       tblccmclfatcapoagurdetails ,"
                lcQuery += " 		       tblccmkracountry"
                lcQuery += " 		      where tblclmast.ncommonclientnumber = tblccmclfatcapoagurdetails.ncommonclientnumber"
                lcQuery += " 		   and tblccmclfatcapoagurdetails.Cnationalitycode = tblccmkranationality.cnationalitycode(+)"
                lcQuery += " 		  and tblccmclfatcapoagurdetails.cidtype1 = tblccmfatcaidproof.cidproofcode(+)"
                lcQuery += " 		  and tblccmclfatcapoagurdetails.ccountryofbirth = tblccmkracountry.ccountrycode(+)"
                lcQuery += " 		  and tblccmclfatcapoagurdetails.ctype = 'G')tblguardian ,"
                ' This view inner-joins tblcdslcldetails with tblcdslnricldetails, so it holds a
                ' BOID only for clients that have an NRI detail row. The outer join below gives
                ' NULL for the rest, and those clients' BOID column is NULL when their status is
                ' 24.
                lcQuery += " 		  (select tblcdslcldetails.ncommonclientnumber ,tblcdslnricldetails.cclientboid"
                lcQuery += " 	 from tblcdslcldetails , tblcdslnricldetails where "
                lcQuery += " 	tblcdslcldetails.ncommonclientnumber = tblcdslnricldetails.ncommonclientnumber)tblcdslnridetails"
                ' tblcldetails is joined without (+), so this SELECT lists only clients that have
                ' a tblcldetails row. The tblaccounttype join is inner as well.
                lcQuery += " 	   where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblccmclfatcadetails.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblcdslclstholder.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblNSDLClStHolder.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblldclshdet.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblldclthdet.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblldclcostinfo.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblcdslclguardian.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblnsdlclguardian.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblccmkrashdetail.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblccmkrathdetail.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblthridpartypoa.ncommonclientnumber(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber = tblguardian.ncommonclientnumber(+)"
                lcQuery += "		 and tblccmkracldetails.cnationalitycode = tblccmkranationality.cnationalitycode(+)"
                ' The country-of-birth descriptions follow the same field pairing as in the FATCA
                ' query: FH uses ccountryofbirth, SH uses cfhcountryofbirth and TH uses
                ' cshcountryofbirth.
                lcQuery += " 	     and tblccmclfatcadetails.ccountryofbirth = tblccmkracountryfh.ccountrycode(+)"
                lcQuery += " 	     and tblccmclfatcadetails.cfhcountryofbirth = tblccmkracountrysh.ccountrycode(+)"
                lcQuery += "		 and tblccmclfatcadetails.cshcountryofbirth = tblccmkracountryth.ccountrycode(+)"
                lcQuery += " 	     and tblccmkracldetails.cnationalityothers = tblccmkracountryfhNa.Ccountrycode(+)"
                lcQuery += " 	     and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber(+) "
                lcQuery += " 	     and tblclmast.ncommonclientnumber=tblldclcontactinfo.ncommonclientnumber(+) "
                lcQuery += " 	     and tblclmast.ncommonclientnumber=tblcdslnridetails.ncommonclientnumber(+)"
                ' A sub-status description needs both the status code and the sub-status code to
                ' match. A lookup row with the right sub-status code under a different status is
                ' never picked.
                lcQuery += " 	     and tblcdslcldetails.ncustomerstatuscode = tblcdslcuststatus.ncustomerstatuscode(+) "
                lcQuery += " 	     and tblcdslcldetails.ncustomerstatuscode = tblcdslcustsubstatus.ncustomerstatuscode(+) "
                lcQuery += " 	     and tblcdslcldetails.nbosubstatus = tblcdslcustsubstatus.ncustomersubstatuscode(+)"
                lcQuery += " 	     and tblnsdlcldetails.ncustomerstatuscode = tblnsdlcuststatus.ncustomerstatuscode(+) "
                lcQuery += " 	     and tblnsdlcldetails.ncustomerstatuscode = tblnsdlcustsubstatus.ncustomerstatuscode(+) "
                lcQuery += " 	     and tblnsdlcldetails.nbosubstatus = tblnsdlcustsubstatus.ncustomersubstatuscode(+) "
                lcQuery += " 	     and tblccmclfatcadetails.cnoncountryofreg = tblccmkracountrynonfatca.ccountrycode(+)"
                lcQuery += " 	     and tblclmast.naccounttype = tblaccounttype.naccounttype"
                ' Putting (+) on the constant makes nholder = 1 part of the outer join. Only the
                ' holder-1 KYC row is attached, and clients with no such row are still listed.
                ' Without the (+), those clients would be filtered out.
                lcQuery += " 	     and tblccmkracldetails.nholder(+) = 1"


                ' This filter is added only when p_cAccountType is not empty; with "" every
                ' account type is listed. Single quotes are doubled so they stay inside the
                ' literal. Because it is appended before UNION ALL, it restricts only the client
                ' SELECT.
                If p_cAccountType <> "" Then
                    lcQuery += "         and tblclmast.naccounttype = '" & Replace(p_cAccountType, "'", "''") & "'"
                End If

                ' The same "0" test and day-inclusive range as in the FATCA query are used here,
                ' but this one is measured on Dtransmitdate and applies only to the client SELECT.
                If p_CheckState = "0" Then
                    lcQuery += " and (to_date(to_char(tblclmast.Dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                    lcQuery += " and to_date(to_char(tblclmast.Dtransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                End If
                ' It is appended before UNION ALL, so the branch clause restricts the client
                ' SELECT alone. Moving it after the UNION would attach it to the migration SELECT
                ' instead.
                If gLoginType = LoginType.Branch Then
                    lcQuery += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
                End If

                ' UNION ALL keeps every row from both SELECTs with no de-duplication across them.
                ' The second SELECT must list the same number of columns in the same order with
                ' compatible types, and the column names in the result come from the first SELECT.
                lcQuery += " 	    UNION ALL"
                lcQuery += " 	    select"
                ' Every migration row gets the fixed label 'NSDL CLIENT' and the fixed DP ID
                ' literal. Form No and Client Code stay NULL, because these rows are not linked to
                ' tblclmast.
                lcQuery += " 	'NSDL CLIENT' as ""ACCOUNT TYPE"","
                ' The cimp_valuesN columns of tblnsdlmigration are mapped by position onto the
                ' report columns. A report column with no matching cimp value is filled with ''.
                lcQuery += " 	cimp_values4 as ""Client ID/BOID"","
                lcQuery += " 	'IN300100' AS ""Client DP ID"","
                lcQuery += " 	'' as ""Form No"","
                lcQuery += " 	'' as ""Client Code"","
                lcQuery += " 	tblnsdlcuststatus.ccustomerstatus as ""Ben Type"","
                lcQuery += " 	tblnsdlcustsubstatus.ccustomerstatus as ""Ben Sub Type"","
                lcQuery += " 	cimp_values10 as ""Ben FH Name"","
                lcQuery += " 	cimp_values28 as ""FH Financial detail"","
                lcQuery += " 	cimp_values13 as ""FH Addr 1"","
                lcQuery += " 	cimp_values14 as ""FH Addr 2"","
                lcQuery += " 	cimp_values15 as ""FH Addr 3"","
                lcQuery += " 	cimp_values16 as ""FH Addr 4"","
                lcQuery += " 	'' as ""FH Addr city"","
                lcQuery += " 	'' as ""FH Addr state"","
                lcQuery += " 	'' as ""FH Addr country"","
                lcQuery += " 	cimp_values17 as ""FH Addr Pin code"","
                lcQuery += " 	cimp_values59 as ""FH Corr/Foreign Addr 1"","
                lcQuery += " 	cimp_values60 as ""FH Corr/Foreign Addr 2"","
                lcQuery += " 	cimp_values61 as ""FH Corr/Foreign Addr 3"","
                lcQuery += " 	cimp_values62 as ""FH Corr/Foreign Addr 4"","
                lcQuery += " 	cimp_values63 as ""FH Corr/Foreign Addr city"","
                lcQuery += " 	'' as ""FH Corr/Foreign Addr state"","
                lcQuery += " 	'' as ""FH Corr/Foreign Addr country"","
                lcQuery += " 	'' as ""FH Corr/Foreign Addr Pin code"","
                lcQuery += " 	'' as ""FH Nationality"","
                lcQuery += " 	'' as ""FH Nationality Other"","
                lcQuery += " 	'' as ""FH Place of Birth"","
                lcQuery += " 	'' as ""FH Country of Birth"","
                lcQuery += " 	'' as ""FH Country Code"","
                lcQuery += " 	cimp_values76 as ""FH Mobile no"","
                lcQuery += " 	cimp_values18 as ""Ben Holder Phone No"","
                lcQuery += " 	cimp_values19 as ""Ben Holder Fax No"","
                lcQuery += " 	cimp_values64 as ""Ben FH Corr/Foreign Phone No"","
                lcQuery += " 	cimp_values65 as ""Ben Holder Corr/Foreign Fax No"","
                lcQuery += " 	'' as ""FH US citizen"","
                lcQuery += " 	'' as ""FH Us Person"","
                lcQuery += " 	'' as ""FH Green Card holder"","
                lcQuery += " 	cimp_values20 as ""Ben SH Name"","
                lcQuery += " 	cimp_values29 as ""SH Financial detail"","
                lcQuery += " 	'' as ""SH Addr line 1"","
                lcQuery += " 	'' as ""SH Addr line 2"","
                lcQuery += " 	'' as ""SH Addr line 3"","
                lcQuery += " 	'' as ""SH City"","
                lcQuery += " 	'' as ""SH State"","
                lcQuery += " 	'' as ""SH Pincode"","
                lcQuery += " 	'' as ""SH country"","
                lcQuery += " 	'' as ""SH Nationality"","
                lcQuery += " 	'' as ""SH Nationality Other"","
                lcQuery += " 	'' as ""SH Place of Birth"","
                lcQuery += " 	'' as ""SH Country of Birth"","
                lcQuery += " 	'' as ""SH country code"","
                lcQuery += " 	cimp_values84 as ""SH Mobile no"","
                lcQuery += " 	'' as ""SH US citizen"","
                lcQuery += " 	'' as ""SH Us Person"","
                lcQuery += " 	'' as ""SH Green Card holder"","
                lcQuery += " 	cimp_values22 as ""Ben TH Name"","
                lcQuery += " 	cimp_values30 as  ""TH Financial detail"","
                lcQuery += " 	'' as ""TH Addr line 1"","
                lcQuery += " 	'' as ""TH Addr line 2"","
                lcQuery += " 	'' as ""TH Addr line 3"","
                lcQuery += " 	'' as ""City"","
                lcQuery += " 	'' as ""State"","
                lcQuery += " 	'' as ""Pin code"","
                lcQuery += " 	'' as ""TH country"","
                lcQuery += " 	'' as ""TH Nationality"","
                lcQuery += " 	'' as ""TH Nationality Other"","
                lcQuery += " 	'' as ""TH Place of Birth"","
                lcQuery += " 	'' as ""TH Country of Birth"","
                lcQuery += " 	'' as ""TH Country Code"","
                lcQuery += " 	cimp_values91 as ""TH Mobile"","
                lcQuery += " 	'' as ""TH holder US citizen   "","
                lcQuery += " 	'' as ""TH Us Person"","
                lcQuery += " 	'' as ""TH Green Card holder"","
                ' dopeningdate fills the activation date, and the optional date range for this
                ' SELECT is measured on the same column.
                lcQuery += " 	dopeningdate as ""Client’s Activation Date time"","
                lcQuery += " 	'' as ""Ben Status Trade"","
                lcQuery += " 	cimp_values55 as ""Ben Status Dp"","
                ' to_date('') gives a NULL of date type, so this column keeps the date type of the
                ' matching column in the first SELECT; an untyped '' would be taken as text. The
                ' guardian mobile column uses to_number('') for the same reason.
                lcQuery += " 	to_date('') as ""Ben Account Closure date"","
                lcQuery += " 	dclosingdate as ""Ben Account Closure date Dp"","
                lcQuery += " 	'' as ""Holding details"","
                lcQuery += " 	'' as ""TPOA Name"","
                lcQuery += " 	'' as ""TPOA PAN"","
                lcQuery += " 	'' as ""TPOA Addr line 1"","
                lcQuery += " 	'' as ""TPOA Addr line 2"","
                lcQuery += " 	'' as ""TPOA Addr line 3"","
                lcQuery += " 	'' as ""TPOA City"","
                lcQuery += " 	'' as ""TPOA State"","
                lcQuery += " 	'' as ""TPOA Pin code"","
                lcQuery += " 	'' as ""TPOA Country"","
                lcQuery += " 	'' as ""TPOA Nationality"","
                lcQuery += " 	'' as ""TPOA Place of Birth"","
                lcQuery += " 	'' as ""TPOA Country of Birth"","
                lcQuery += " 	'' as ""TPOA Country Code"","
                lcQuery += " 	'' as ""TPOA Mobile no"","
                lcQuery += " 	'' as ""TPOA US citizen"","
                lcQuery += " 	'' as ""TPOA Us Person"","
                lcQuery += " 	'' as ""TPOA Green Card holder"","
                lcQuery += " 	'' as ""guardian name"","
                lcQuery += " 	'' as ""guardian pan"","
                lcQuery += " 	'' as ""guardian addr line 1"","
                lcQuery += " 	'' as ""guardian addr line 2"","
                lcQuery += " 	'' as ""guardian addr line 3"","
                lcQuery += " 	'' as ""guardian city"","
                lcQuery += " 	'' as ""guardian state"","
                lcQuery += " 	'' as ""guardian pin code"","
                lcQuery += " 	'' as ""guardian country"","
                lcQuery += " 	'' as ""guardian nationality"","
                lcQuery += " 	'' as ""guardian place of birth"","
                lcQuery += " 	'' as ""guardian country of birth"","
                lcQuery += " 	'' as ""guardian country code"","
                lcQuery += " 	to_number('') as ""guardian mobile no"","
                lcQuery += " 	'' as ""Guardian US citizen"","
                lcQuery += " 	'' as ""Guardian Us Person"","
                lcQuery += " 	'' as ""Guardian Green Card holder"","
                lcQuery += " 	'' as ""W8 Ben Flag"","
                lcQuery += " 	'' as ""W8 Date"","
                lcQuery += " 	'' as ""W8 Renewal Date"","
                lcQuery += " 	'' as ""W9"","
                lcQuery += " 	'' as ""W8 Ben E"","
                lcQuery += " 	'' as ""Recalcitrant Flag"","
                ' Named to match the unaliased CCOUNTRYDESC column of the client SELECT, so the
                ' result has a single column with that name.
                lcQuery += " 	'' as ""CCOUNTRYDESC"""
                lcQuery += " 	 from tblnsdlmigration , dpnsdl.tblcustomerstatuslookup@cmnsdllink tblnsdlcuststatus,"
                lcQuery += " 		dpnsdl.tblcustomersubstatuslookup@cmnsdllink tblnsdlcustsubstatus "
                ' cimp_values5 is matched to the status code and, together with cimp_values6, to
                ' the sub-status. Both joins are outer, so migration rows without a matching
                ' lookup row are still listed.
                lcQuery += " 	where tblnsdlmigration.cimp_values5 = tblnsdlcuststatus.ncustomerstatuscode(+) "
                lcQuery += " 	     and tblnsdlmigration.cimp_values5 = tblnsdlcustsubstatus.ncustomerstatuscode(+) "
                lcQuery += " 	     and tblnsdlmigration.cimp_values6 = tblnsdlcustsubstatus.ncustomersubstatuscode(+) "
                ' Migration rows are included only when p_cAccountType is exactly "4". Any other
                ' value, including "", appends 1 = 0, which is never true, so this SELECT returns
                ' no rows while the UNION stays valid. For example, account type "2" lists type-2
                ' clients only, and "4" lists type-4 clients plus every migration row in the date
                ' range.
                If p_cAccountType = "4" Then
                    lcQuery += "   and 1 = 1"
                Else
                    lcQuery += "   and 1 = 0"
                End If
                ' With p_CheckState "0", the same day-inclusive range is applied to the migration
                ' rows through dopeningdate. This is the only date filter on this SELECT.
                If p_CheckState = "0" Then
                    lcQuery += " and (to_date(to_char(tblnsdlmigration.dopeningdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
                    lcQuery += " and to_date(to_char(tblnsdlmigration.dopeningdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
                End If
                ' The ORDER BY applies to the whole UNION and must name a column from the first
                ' SELECT, quoted so it matches the mixed-case alias. Migration rows have a NULL
                ' Form No, and Oracle places NULLs last in an ascending sort, so they come after
                ' every client row.
                lcQuery += " 	ORDER BY ""Form No"""
            End If

            lodata = New DataTable
            ' The finished SQL is run with the caller's connection values. The table created just
            ' before is replaced by whatever LD_DataTable returns, and that result can be Nothing.
            lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' The run is taken as successful unless one of the two checks below finds no data.
            llrecordfound = True
            ' A Nothing result shows the same "Data Not Available" message as an empty one and
            ' clears the flag. That Nothing is still returned to the caller.
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                llrecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                llrecordfound = False
            End If

            ' The outcome is published through p_bRecordfound. Callers can check it to tell an
            ' empty or missing result from a populated table.
            p_bRecordfound = llrecordfound
            ' The table is returned in every non-exception case, including when it is empty or
            ' Nothing, so callers should test it or p_bRecordfound before using it.
            Return lodata

        Catch ex As Exception
            ' Any exception, including an Oracle error from bad date text or a failed database
            ' link, goes to CatchOperations with this instance. No Return follows, so the function
            ' ends and yields Nothing, and p_bRecordfound keeps its earlier value.
            CatchOperations(ex, Me)
        End Try


    End Function
End Class
