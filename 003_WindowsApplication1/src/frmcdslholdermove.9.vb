' Loads one client record into this holder move form, using the sequence number in ccomclno and
' the company code in mscompanycode. ShowGeneralinfo builds an Oracle select over the temporary
' client master and its step tables. When CommonModule.Cdslstring is "Y" it salts and encrypts
' that select, then fetches it through DbAccess1 and copies the first row into controls on
' loUsrGenInfo and loUsrKRADetails. When mbmodifyrecord is True, a second query fills the three
' holder deletion checkboxes, reasons and dates on the form itself. The method depends on form
' fields set before it is called: ccomclno, mscompanycode, mbmodifyrecord, mbholdermodify and
' msclientcode. Option Compare Text makes every string comparison here ignore case, so "c" matches
' "C" in the PAN test and "y" matches "Y" for Cdslstring.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmcdslholdermove
	Inherits DevExpress.XtraEditors.XtraForm


	''' <summary>
	''' Fills the form from the database in a fixed order. First the general-info row, then the
	''' holder deletion row when mbmodifyrecord is True, then the client code box and the cleared
	''' images and data sources. Any exception goes to the single Catch at the end, so controls
	''' filled before the failure keep their new values and the later steps are skipped.
	''' </summary>
	Public Sub ShowGeneralinfo()
		Dim stquery As String = ""
		' Passed empty to both FetchRecord calls.
		Dim lsvalue As String = ""
		Dim ds As DataTable = Nothing
		Dim ds2 As DataTable = Nothing
		' Set only by the FHKRA test on the cliinitialdisavailflag column.
		Dim lbFhisdeleted As Boolean = False
		Try
			' Both branches build the select into stquery, which is still empty at this point.
			' mbmodifyrecord matters later, because it decides whether the holder deletion record
			' is also read.
			If mbmodifyrecord = False Then
				stquery = ""

				' Reads one client from tmpclientmaster (alias c). It is joined to the step two
				' checker data (a), the step three checker data (b), tmpclientstepthree (d) and
				' the branch table lmasbrancdscl (cc). Each lmasref subquery turns a stored code
				' into its refstname text for one refcategory. Several such results replace the
				' code under the same alias, for example clinomauthmode and clientityfreezetype.
				' Each CASE folds a numeric flag into letters: nvl(flag,0)=1 gives 'Y' (or 'A'),
				' and anything else, including null, gives 'N' (or 'D').
				stquery = stquery + "select c.clisequenceno,c.clisname,c.clibenfname,c.clibenmname,c.clibenlname,c.cliochmobileno," +
						  " c.cliochisdstdno,c.climapinid, " +
						  " c.cliochofficeno,c.clioffresiresino,c.cliochcorraddrline1,c.cliochcorraddrline2,c.cliochcorraddrline3," +
						   "c.cliochcorrcity,c.cliochcorrpin,c.cliochcorrcountry,c.cliochcorremailid,c.cliochcorrfaxno," +
						  " (select refstname from lmasref where refcategory='State' and refslno=c.cliochcorrstate)as corrstatename ," +
						  " c.cliregddno,c.cliregddate,c.cliregbankcode,c.cliregbrancode," +
						   "c.cliregbankacno,c.cliregacnoupdatedate,c.cliregacnotype,c.cliregaccountname,c.cliregaadharno,c.clientitytype,c.clientitysubtype," +
						  "c.cliochresiaddrline1,c.cliochresiaddrline2,c.cliochresiaddrline3," +
						  "c.cliochresicity,c.cliochresipin,c.cliochresicountry," +
						   "(select refstname from lmasref where refcategory='State' and refslno=c.cliochresistate)as permstatename,c.clifathername," +
						  " c.climothermaidname,c.clioccupationcode,c.cliannualinccode,c.clioffemailid,c.clinomineename," +
						  "c.clinomineerelationshipcode,c.clinominorflag,c.clinomineraddrline1,c.clinomineraddrline2," +
						  " c.clinomineraddrline3,c.clinomineracity,c.clinomineramobileno, c.clinomineraemailid ," +
						  " c.cliglpcode,c.clientitysubtype,(select refstname from lmasref where refcategory='CdslEntityCate' and refslno =c.clientitysubtype ) as entitysubtype ," +
						  " c.cli2ndname,c.cli2ndpanno,c.cli3rdname,c.cli3rdpanno," +
						  " c.clinomapinid,c.clinompanno,c.clinomphysicalholding,c.clinomelectronicholding,c.clinomemaphysicalholding,c.clinomemalectronicholding," +
						  " (select refstname from lmasref where refcategory='EntityStatus' and refslno =c.cliaccountstatus ) as Accountstatus ," +
						  " (select refstname from lmasref where refcategory='FailReason' and refslno =c.clientityfailuredesc ) as clientityfailuredesc ," +
						  " (select refstname from lmasref where refcategory='HoldStatus' and refslno =c.clienttityholdflag ) as clienttityholdflag ," +
						  " (select refstname from lmasref where refcategory='Freezestatus' and refslno =c.clientityfreezetype ) as clientityfreezetype," +
						  " c.clibano,c.clibacnopanins,c.clibacnoaadharins,c.cliallowbulkapproveflag,c.cliallowselfcertflag,c.clitodefaultgst,c.clifrdefaultgst," +
						  " c.clitxdefaultgst,c.cliinxdefaultgst,c.cliFfacctopeningbranchcode,c.cliholdediciondetails,c.clidefaultedattopfield," +
						  " c.clipreparedbystaffname as preparename,c.clipreparebystaffcode,c.clipreparedbystaffdesig," +
						  "c.cliverifiedbystaffname as verifiedname,c.cliverifiedbystaffcode,c.cliverifiedbystaffdesig," +
						  "c.clireccheckbystaffname as recverifyname,c.clireccheckbystaffcode,c.clireccheckbystaffdesig , " +
						  "(select refstname from lmasref where refcategory='RejectReasons' and refslno=c.clicdsldefrejectreasoncode)as clicdsldefrejectreasonname ," +
						  "c.clicentericflag," +
						  "c.clifhkraentity,(select refstname from lmasref where refcategory='Prefix' and refslno= c.clientitysubtype ) as Prefixname," +
						  " c.cligstregnumber   ,c.clirequestraisedflexinfo1,c.clirequestfulfiledflexinfo2,c.cliservingbranchcode    ," +
						  "c.clinriflag," +
						  "    (select refstname from lmasref where refcategory='AuthenticationMode' and refslno=c.clinomauthmode) as clinomauthmode," +
						  "    (case when nvl(c.cliinitialdisavailflag,0) = 1 then 'A' when nvl(c.cliinitialdisavailflag,0) = 0 then 'D' when nvl(c.cliinitialdisavailflag,0) = '' then 'D' else 'D' end) as cliinitialdisavailflag," +
						  "c.cliclientcode,c.cliregelectronicholding,c.cliregphysicalholding,a.empastcode asin1,b.empastcode asin2," +
						  " (select refstname from lmasref where refcategory='CdslEntityCategory' and refslno=c.clientitytype) as clientitytypename," +
						  " (select refstname from lmasref where refcategory='EntityGrouping' and refslno=c.clientitygroup) as clientitygroupname," +
						  "c.clicdslclientgrade," +
						  "c.cliclientapprovedon,c.cliclientapprovedby,c.clilatitude,c.cliglongitude," +
						  "((select usrgenfirstname from tmasuserdetl where usrgencode=c.cliapprovedstaffcode)||' '||(select usrgenmiddlename from tmasuserdetl where usrgencode= c.cliapprovedstaffcode)||' '||(select usrgenlastname from tmasuserdetl where usrgencode= c.cliapprovedstaffcode))as clistaffname,c.clisignblockflag," +
						  "c.ciicpvcpflag,c.ciicpvcpdate,c.ciicpvcpstaffempcode,c.ciicpvcpstaffempdesig," +
						  "    (case when nvl(c.OPERIMPSCHOLATION,0) = 1 then 'Y' when nvl(c.OPERIMPSCHOLATION,0) = 0 then 'N' when nvl(c.OPERIMPSCHOLATION,0) = '' then 'N' else 'N' end) as OPERIMPSCHOLATION, " +
						  "    (case when nvl(C.CLIACKGENINFO,0) = 1 then 'Y' when nvl(C.CLIACKGENINFO,0) = 0 then 'N' when nvl(C.CLIACKGENINFO,0) = '' then 'N' else 'N' end) as CLIACKGENINFO, " +
						  "c.HOLDERMAPINREQ ,CLIEXEMPTFLAG,CLIEXEMPTREASON,CLIEXEMPTREASONOTHER,CLIEXEMPTEFFDATE," +
						  "CLIEXEMPTCATEG,CLIEXEMPTSUBCATEG,CLIEXEMPTNATTYPE,CLIDOBINCDATE,CC.CENTERDESC," +
						  "c.CLISTAFFCODEATP,c.CLISTAFFNAMEATP," +
						  "c.CLISTAFFDESIGATP,c.CLISTAFFPLACEATP,c.CLISTAFFDATEATP," +
						  "c.CLIERRORCODE,c.clioperation,c.cliapprovedstaffcode,d.cliclientcode,C.CLIREGCDSLPOACODE,c.CLIINVERIFYFLAG ," +
						  "(case when nvl(c.NOMDEMATSAMEASCLIENT,0) = 1 then 'Y' when nvl(c.NOMDEMATSAMEASCLIENT,0) = 0 then 'N' when nvl(c.NOMDEMATSAMEASCLIENT,0) = '' then 'N' else 'N' end) as NOMDEMATSAMEASCLIENT, " + vbCrLf +
						  "c.CLICHEQUEDDUPLOAD," +
						  "c.ACCWCHQUPLOAD," +
						  "c.OPTONOMSAMEASCLIFALG," +
						  "(case when nvl(c.CLISIGNATUREFLAG ,0) = 1 then 'Y' when nvl(c.CLISIGNATUREFLAG,0) = 0 then 'N' when nvl(c.CLISIGNATUREFLAG ,0) = '' then 'N' else 'N' end) as CLISIGNATUREFLAG," +
						 " c.CLIREGELEMODE,c.LOCATIONCODE,a.CHECKERSCODE,b.RECCHECKERSCODE," +
						 " (select refstname from lmasref where refcategory='OptOnlineOnfflag' and refslno=c.cliregmode) as cliregmodename," +
						 " C.CLIREGPROACCTYPE as regproacctype,C.CLIREGPROACCNO as regproacno,C.CLIREGPROACCNAME  as regproaccname,C.CLIREGPROADDDETL as regproaccadd," +
						 " (case when nvl(c.custodianProConFlag,0) = 1 then 'Y' when nvl(c.custodianProConFlag,0) = 0 then 'N' when nvl(c.custodianProConFlag,0) = '' then 'N' else 'N' end) as custodianProConFlag," +
						 " C.CUSTODIANPRONAME as custodianproname,C.CUSTODIANPROCODE as custodianprocode ," +
						 "     (case when nvl(c.nultimateBenflag,0) = 1 then 'Y' when nvl(c.nultimateBenflag,0) = 0 then 'N' when nvl(c.nultimateBenflag,0) = '' then 'N' else 'N' end) as nultimateBenflag," +
						 " C.ULTIMATEBENCATEG as  ubcateg,C.ULTIMATEBENSUBCATEG as ubsubcateg, C.ULTIMATEBENTANBO as ubTanbo,c.CLIREGGSTSTATECODE," +
						 " C.AADHARXMLDOWNLOADPATH aadharxmlpath,clisubcategory_Cdsl as clisubcategory " +
						   ", (case when c.CLIADHARVERIFIEDFLAGCDSL = 1 then 'Y' when c.CLIADHARVERIFIEDFLAGCDSL = 0 then 'N' else 'N' end) as CLIADHARVERIFIEDFLAGCDSL, c.AADHARXMLDOWNLOADPATH ,c.AADHARXMLREFNO ,c.AADHDOB_CDSL ,c.AADHNAME_CDSL ,c.AADHGENDER_CDSL, " +
						 " c.clicdslggiflag as clicdslggiflag , c.cliadd1 , c.cliadd2 , c.cliadd3,clidematstate, " +
						 " c.CLIGGIAUTHNO,c.CLIGGIAUTHDATE,c.CLIGGIIMAGENAME,c.CLIGGIIMAGEPATH,c.CLIAADHARCONSENTFLAG,(case when nvl(c.CLINSDLBOSIGN,0) = 1 then 'Y' when nvl(c.CLINSDLBOSIGN,0) = 0 then 'N' when nvl(c.CLINSDLBOSIGN,0) = '' then 'N' else 'N' end) as CLINSDLBOSIGN,c.CLINSDLBOSIGNIMAGEPATH from tmpclientmaster c , " +
						 "(select clisequenceno,empastcode ,clicheckerscode as CHECKERSCODE from temp_tmpclientsteptwo) a , " +
						 "(select clisequenceno,empastcode ,clicheckerapprovedby as RECCHECKERSCODE from temp_tmpclientstepthree) b," +
						 "tmpclientstepthree d ,lmasbrancdscl cc " +
						 "where  c.clisequenceno = '" + Replace(ccomclno, "'", "''") + "' "
				' This compares two columns that come from outer joins, and a comparison with NULL
				' is never true. So a row is returned only when both step tables hold a row for
				' this sequence number and their checker codes are equal. The (+) marks on the
				' next line do not keep unmatched clients.
				stquery = stquery + "and a.CHECKERSCODE=b.RECCHECKERSCODE "
				' Oracle (+) outer joins. A sequence number missing from the step two or step
				' three table would get NULL in its columns instead of dropping the row, were it
				' not for the filter above.
				stquery = stquery + "and c.clisequenceno =a.clisequenceno (+) and c.clisequenceno =b.clisequenceno(+)  "
				' The branch description (cc.CENTERDESC) and d.cliclientcode are optional. A
				' client whose opening branch code or client code has no match still comes back,
				' with NULL in those columns.
				stquery = stquery + "and cc.centercode(+) =c.cliFfacctopeningbranchcode and d.cliclientcode(+)=c.cliclientcode  "
				' Each value placed in the SQL text has its single quotes doubled, so a code such
				' as AB'C becomes 'AB''C' and stays inside the string literal.
				stquery = stquery + "and c.clicomcode='" + Replace(mscompanycode, "'", "''") + "' "
				' Users at Branch access level get an extra condition from GetBranchCondition,
				' applied to the account opening branch column. Other levels see every branch of
				' the company.
				If CommonModule.UserAccessLevel = CommonModule.AccessLevel.Branch Then stquery = stquery + CommonModule.GetBranchCondition("", "cliFfacctopeningbranchcode")

			Else

				' This text matches the select in the first branch apart from spacing, so a change
				' to the columns, joins or filters there needs the same change here.
				stquery = stquery + "select c.clisequenceno,c.clisname,c.clibenfname,c.clibenmname,c.clibenlname,c.cliochmobileno," +
					   " c.cliochisdstdno,c.climapinid, " +
					   " c.cliochofficeno,c.clioffresiresino,c.cliochcorraddrline1,c.cliochcorraddrline2,c.cliochcorraddrline3," +
						"c.cliochcorrcity,c.cliochcorrpin,c.cliochcorrcountry,c.cliochcorremailid,c.cliochcorrfaxno," +
					   " (select refstname from lmasref where refcategory='State' and refslno=c.cliochcorrstate)as corrstatename ," +
					   " c.cliregddno,c.cliregddate,c.cliregbankcode,c.cliregbrancode," +
						"c.cliregbankacno,c.cliregacnoupdatedate,c.cliregacnotype,c.cliregaccountname,c.cliregaadharno,c.clientitytype,c.clientitysubtype," +
					   "c.cliochresiaddrline1,c.cliochresiaddrline2,c.cliochresiaddrline3," +
					   "c.cliochresicity,c.cliochresipin,c.cliochresicountry," +
						 "(select refstname from lmasref where refcategory='State' and refslno=c.cliochresistate)as permstatename,c.clifathername," +
					   " c.climothermaidname,c.clioccupationcode,c.cliannualinccode,c.clioffemailid,c.clinomineename," +
					   "c.clinomineerelationshipcode,c.clinominorflag,c.clinomineraddrline1,c.clinomineraddrline2," +
					   " c.clinomineraddrline3,c.clinomineracity,c.clinomineramobileno, c.clinomineraemailid ," +
					   " c.cliglpcode,c.clientitysubtype,(select refstname from lmasref where refcategory='CdslEntityCate' and refslno =c.clientitysubtype ) as entitysubtype ," +
					   " c.cli2ndname,c.cli2ndpanno,c.cli3rdname,c.cli3rdpanno," +
					 " c.clinomapinid,c.clinompanno,c.clinomphysicalholding,c.clinomelectronicholding,c.clinomemaphysicalholding,c.clinomemalectronicholding," +
					   " (select refstname from lmasref where refcategory='EntityStatus' and refslno =c.cliaccountstatus ) as Accountstatus ," +
					   " (select refstname from lmasref where refcategory='FailReason' and refslno =c.clientityfailuredesc ) as clientityfailuredesc ," +
					   " (select refstname from lmasref where refcategory='HoldStatus' and refslno =c.clienttityholdflag ) as clienttityholdflag ," +
					   " (select refstname from lmasref where refcategory='Freezestatus' and refslno =c.clientityfreezetype ) as clientityfreezetype," +
					 " c.clibano,c.clibacnopanins,c.clibacnoaadharins,c.cliallowbulkapproveflag,c.cliallowselfcertflag,c.clitodefaultgst,c.clifrdefaultgst," +
					   " c.clitxdefaultgst,c.cliinxdefaultgst,c.cliFfacctopeningbranchcode,c.cliholdediciondetails,c.clidefaultedattopfield," +
					 " c.clipreparedbystaffname as preparename,c.clipreparebystaffcode,c.clipreparedbystaffdesig," +
					  "c.cliverifiedbystaffname as verifiedname,c.cliverifiedbystaffcode,c.cliverifiedbystaffdesig," +
						  "c.clireccheckbystaffname as recverifyname,c.clireccheckbystaffcode,c.clireccheckbystaffdesig , " +
						  "(select refstname from lmasref where refcategory='RejectReasons' and refslno=c.clicdsldefrejectreasoncode)as clicdsldefrejectreasonname ," +
						  "c.clicentericflag," +
							"c.clifhkraentity,(select refstname from lmasref where refcategory='Prefix' and refslno= c.clientitysubtype ) as Prefixname," +
						  " c.cligstregnumber  ,c.clirequestraisedflexinfo1,c.clirequestfulfiledflexinfo2,c.cliservingbranchcode      ," +
						  "c.clinriflag," +
							  "    (select refstname from lmasref where refcategory='AuthenticationMode' and refslno=c.clinomauthmode) as clinomauthmode," +
							  "    (case when nvl(c.cliinitialdisavailflag,0) = 1 then 'A' when nvl(c.cliinitialdisavailflag,0) = 0 then 'D' when nvl(c.cliinitialdisavailflag,0) = '' then 'D' else 'D' end) as cliinitialdisavailflag," +
							  "c.cliclientcode ,c.cliregelectronicholding,c.cliregphysicalholding,a.empastcode asin1,b.empastcode asin2," +
						  " (select refstname from lmasref where refcategory='CdslEntityCategory' and refslno=c.clientitytype) as clientitytypename," +
						  " (select refstname from lmasref where refcategory='EntityGrouping' and refslno=c.clientitygroup) as clientitygroupname," +
						  "c.clicdslclientgrade," +
						  "c.cliclientapprovedon,c.cliclientapprovedby,c.clilatitude,c.cliglongitude," +
						  "((select usrgenfirstname from tmasuserdetl where usrgencode=c.cliapprovedstaffcode)||' '||(select usrgenmiddlename from tmasuserdetl where usrgencode= c.cliapprovedstaffcode)||' '||(select usrgenlastname from tmasuserdetl where usrgencode= c.cliapprovedstaffcode))as clistaffname,c.clisignblockflag," +
						  "c.ciicpvcpflag,c.ciicpvcpdate,c.ciicpvcpstaffempcode,c.ciicpvcpstaffempdesig," +
						  "    (case when nvl(c.OPERIMPSCHOLATION,0) = 1 then 'Y' when nvl(c.OPERIMPSCHOLATION,0) = 0 then 'N' when nvl(c.OPERIMPSCHOLATION,0) = '' then 'N' else 'N' end) as OPERIMPSCHOLATION, " +
						  "    (case when nvl(C.CLIACKGENINFO,0) = 1 then 'Y' when nvl(C.CLIACKGENINFO,0) = 0 then 'N' when nvl(C.CLIACKGENINFO,0) = '' then 'N' else 'N' end) as CLIACKGENINFO, " +
						  "c.HOLDERMAPINREQ ,CLIEXEMPTFLAG,CLIEXEMPTREASON,CLIEXEMPTREASONOTHER,CLIEXEMPTEFFDATE," +
						  "CLIEXEMPTCATEG,CLIEXEMPTSUBCATEG,CLIEXEMPTNATTYPE,CLIDOBINCDATE,CC.CENTERDESC," +
						  "c.CLISTAFFCODEATP,c.CLISTAFFNAMEATP," +
						  "c.CLISTAFFDESIGATP,c.CLISTAFFPLACEATP,c.CLISTAFFDATEATP," +
						  "c.CLIERRORCODE,c.clioperation,c.cliapprovedstaffcode,d.cliclientcode,C.CLIREGCDSLPOACODE,c.CLIINVERIFYFLAG," +
						  "(case when nvl(c.NOMDEMATSAMEASCLIENT,0) = 1 then 'Y' when nvl(c.NOMDEMATSAMEASCLIENT,0) = 0 then 'N' when nvl(c.NOMDEMATSAMEASCLIENT,0) = '' then 'N' else 'N' end) as NOMDEMATSAMEASCLIENT, " + vbCrLf +
						   "c.CLICHEQUEDDUPLOAD," +
						   "c.ACCWCHQUPLOAD," +
						   "c.OPTONOMSAMEASCLIFALG," +
						   "(case when nvl(c.CLISIGNATUREFLAG ,0) = 1 then 'Y' when nvl(c.CLISIGNATUREFLAG,0) = 0 then 'N' when nvl(c.CLISIGNATUREFLAG ,0) = '' then 'N' else 'N' end) as CLISIGNATUREFLAG," +
						  " c.CLIREGELEMODE,c.LOCATIONCODE,a.CHECKERSCODE,b.RECCHECKERSCODE," +
						  " (select refstname from lmasref where refcategory='OptOnlineOnfflag' and refslno=c.cliregmode) as cliregmodename," +
						  " C.CLIREGPROACCTYPE as regproacctype,C.CLIREGPROACCNO as regproacno,C.CLIREGPROACCNAME  as regproaccname,C.CLIREGPROADDDETL as regproaccadd," +
						  " (case when nvl(c.custodianProConFlag,0) = 1 then 'Y' when nvl(c.custodianProConFlag,0) = 0 then 'N' when nvl(c.custodianProConFlag,0) = '' then 'N' else 'N' end) as custodianProConFlag," +
						  " C.CUSTODIANPRONAME as custodianproname,C.CUSTODIANPROCODE as custodianprocode ," +
						  "     (case when nvl(c.nultimateBenflag,0) = 1 then 'Y' when nvl(c.nultimateBenflag,0) = 0 then 'N' when nvl(c.nultimateBenflag,0) = '' then 'N' else 'N' end) as nultimateBenflag," +
						  " C.ULTIMATEBENCATEG as  ubcateg,C.ULTIMATEBENSUBCATEG as ubsubcateg, C.ULTIMATEBENTANBO as ubTanbo,c.CLIREGGSTSTATECODE," +
						 " C.AADHARXMLDOWNLOADPATH aadharxmlpath,clisubcategory_Cdsl as clisubcategory " +
						   ", (case when c.CLIADHARVERIFIEDFLAGCDSL = 1 then 'Y' when c.CLIADHARVERIFIEDFLAGCDSL = 0 then 'N' else 'N' end) as CLIADHARVERIFIEDFLAGCDSL, c.AADHARXMLDOWNLOADPATH ,c.AADHARXMLREFNO ,c.AADHDOB_CDSL ,c.AADHNAME_CDSL ,c.AADHGENDER_CDSL, " +
						 " c.clicdslggiflag as clicdslggiflag , c.cliadd1 , c.cliadd2 , c.cliadd3,clidematstate, " +
						 " c.CLIGGIAUTHNO,c.CLIGGIAUTHDATE,c.CLIGGIIMAGENAME,c.CLIGGIIMAGEPATH,c.CLIAADHARCONSENTFLAG,(case when nvl(c.CLINSDLBOSIGN,0) = 1 then 'Y' when nvl(c.CLINSDLBOSIGN,0) = 0 then 'N' when nvl(c.CLINSDLBOSIGN,0) = '' then 'N' else 'N' end) as CLINSDLBOSIGN,c.CLINSDLBOSIGNIMAGEPATH from tmpclientmaster c , " +
						 "(select clisequenceno,empastcode ,clicheckerscode as CHECKERSCODE from temp_tmpclientsteptwo) a , " +
						 "(select clisequenceno,empastcode ,clicheckerapprovedby as RECCHECKERSCODE from temp_tmpclientstepthree) b," +
						 "tmpclientstepthree d ,lmasbrancdscl cc " +
						 "where  c.clisequenceno = '" + Replace(ccomclno, "'", "''") + "' "
				stquery = stquery + "and a.CHECKERSCODE=b.RECCHECKERSCODE "
				stquery = stquery + "and c.clisequenceno =a.clisequenceno (+) and c.clisequenceno =b.clisequenceno(+) "
				stquery = stquery + "and cc.centercode(+) =c.cliFfacctopeningbranchcode and d.cliclientcode(+)=c.cliclientcode "
				stquery = stquery + "and c.clicomcode='" + Replace(mscompanycode, "'", "''") + "' "
				' Same branch restriction as in the first branch, on the same column.
				If CommonModule.UserAccessLevel = CommonModule.AccessLevel.Branch Then stquery = stquery + CommonModule.GetBranchCondition("", "cliFfacctopeningbranchcode")

			End If
			' In Cdslstring mode, a random fraction from Rnd() is stored in CommonModule.QuerySalt
			' and appended to the query text. The query is logged at Debug level before and after
			' encryption, and EncryptSql replaces it. The same Cdslstring value is passed to
			' FetchRecord along with the query.
			If CommonModule.Cdslstring = "Y" Then
				CommonModule.QuerySalt = CStr(Rnd())
				stquery = stquery + "" + CommonModule.QuerySalt
				Logger.WriteLog(LogCategory.Debug, "" + stquery)
				stquery = CommonCryptoEngine.EncryptSql(stquery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
				Logger.WriteLog(LogCategory.Debug, "" + stquery)
			End If

			' The query always goes to the first entry of CommonModule.ServerList. Only row 0 of
			' the result is read below, so any extra rows from the joins are ignored.
			ds = DbAccess1.FetchRecord(stquery, CommonModule.ConnectionString, CommonModule.ProviderName, CommonModule.ServerList(0), lsvalue, CommonModule.Cdslstring)
			With ds
				' With no matching row, no general-info control is changed. The holder deletion
				' load and the clean-up steps after this block still run.
				If .Rows.Count > 0 Then

					' A full general-info load happens only when mbholdermodify is False. In
					' holder modify mode only the serving branch lookup is refreshed, in the Else
					' part below.
					If mbholdermodify = False Then
						' The name boxes take clisname, clibenfname and clibenmname in that order.
						' Each value is converted with ToString, so a DBNull column shows as an
						' empty box.
						loUsrGenInfo.ctxtGenfirstname.Text = ds.Rows(0)("clisname").ToString().Trim()
						loUsrGenInfo.ctxtGenmiddlename.Text = ds.Rows(0)("clibenfname").ToString().Trim()
						loUsrGenInfo.ctxtGenlastname.Text = ds.Rows(0)("clibenmname").ToString().Trim()
						' The value as stored goes to AccessibleDescription and the decrypted
						' value goes to Text. The PAN test below reads the decrypted form.
						loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription = ds.Rows(0)("clibenlname").ToString().Trim()
						loUsrGenInfo.ctxtGenmobileno.Text = CommonModule.GetDecrytedString("", ds.Rows(0)("clibenlname").ToString().Trim())
						loUsrGenInfo.ctxtGenisdstdno.Text = ds.Rows(0)("climapinid").ToString().Trim()
						loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ds.Rows(0)("cliglpcode").ToString().Trim()
						loUsrGenInfo.ctxtGenpan.Text = CommonModule.GetDecrytedString("", ds.Rows(0)("cliglpcode").ToString().Trim())
						If (loUsrGenInfo.ctxtGenpan.Text.Trim() <> "") Then
							' Substring(3, 1) needs at least four characters, so a decrypted value of
							' one to three characters throws and the outer Catch abandons the rest
							' of the load. The test reads the decrypted text in the box, not the
							' stored value held in AccessibleDescription. A fourth
							' character of "C" selects the entity label.
							If (loUsrGenInfo.ctxtGenpan.Text.Substring(3, 1) = "C") Then
								loUsrGenInfo.lblcdslfirmnameforld.Text = "Constitution of the Entity"
							Else
								loUsrGenInfo.lblcdslfirmnameforld.Text = "Firm Name (If Applicable)"
							End If
						End If

						' Plain columns are copied trimmed with no decryption. Only the fields
						' paired with an AccessibleDescription above and below go through
						' GetDecrytedString.
						loUsrGenInfo.ctxtGenofficeno.Text = ds.Rows(0)("cliochofficeno").ToString().Trim()
						loUsrGenInfo.ctxtGenresidence.Text = ds.Rows(0)("clioffresiresino").ToString().Trim()
						loUsrGenInfo.ctxtGenfax.Text = ds.Rows(0)("cliochcorrfaxno").ToString().Trim()
						loUsrGenInfo.ctxtGencorreline1.Text = ds.Rows(0)("cliochcorraddrline1").ToString().Trim()
						loUsrGenInfo.ctxtGencorreline2.Text = ds.Rows(0)("cliochcorraddrline2").ToString().Trim()
						loUsrGenInfo.ctxtGencorreline3.Text = ds.Rows(0)("cliochcorraddrline3").ToString().Trim()
						loUsrGenInfo.ctxtGencorrecity.Text = ds.Rows(0)("cliochcorrcity").ToString().Trim()
						loUsrGenInfo.ctxtGencorrepin.Text = ds.Rows(0)("cliochcorrpin").ToString().Trim()
						loUsrGenInfo.ctxtGencorrecountry.Text = ds.Rows(0)("cliochcorrcountry").ToString().Trim()
						loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription = ds.Rows(0)("cliochcorremailid").ToString().Trim()
						loUsrGenInfo.ctxtGencorreemail.Text = CommonModule.GetDecrytedString("", ds.Rows(0)("cliochcorremailid").ToString().Trim())
						loUsrGenInfo.ctxtGenpermline1.Text = ds.Rows(0)("cliochresiaddrline1").ToString().Trim()
						loUsrGenInfo.ctxtGenpermline2.Text = ds.Rows(0)("cliochresiaddrline2").ToString().Trim()
						loUsrGenInfo.ctxtGenpermline3.Text = ds.Rows(0)("cliochresiaddrline3").ToString().Trim()
						loUsrGenInfo.ctxtGenpermcity.Text = ds.Rows(0)("cliochresicity").ToString().Trim()
						loUsrGenInfo.ctxtGenpermpin.Text = ds.Rows(0)("cliochresipin").ToString().Trim()
						loUsrGenInfo.ctxtGenpermcountry.Text = ds.Rows(0)("cliochresicountry").ToString().Trim()
						loUsrGenInfo.ctxtGenmothermaidenname.Text = ds.Rows(0)("climothermaidname").ToString().Trim()
						loUsrGenInfo.ctxtGenfathername.Text = ds.Rows(0)("clifathername").ToString().Trim()
						loUsrGenInfo.ctxtGenCommonBranch.Text = ds.Rows(0)("cliFfacctopeningbranchcode").ToString().Trim()
						loUsrGenInfo.ntxtgenisdno.Text = ds.Rows(0)("clinomapinid").ToString().Trim()
						' Only the exact text "1" checks the box. NULL, "0" or any other value
						' leaves it unchecked.
						If (ds.Rows(0)("clinominorflag").ToString() = "1") Then
							loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked
						Else
							loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
						End If
						' cliallowselfcertflag drives chkalbkclient. Its value is trimmed before
						' the comparison with "1".
						If (ds.Rows(0)("cliallowselfcertflag").ToString().Trim() = "1") Then
							loUsrGenInfo.chkalbkclient.Checked = True
						Else
							loUsrGenInfo.chkalbkclient.Checked = False
						End If
						' DBNull is handled before the comparison with 1, which is late bound on
						' the Object value. Any non-null value other than 1 leaves
						' chkNomineeObtain unchecked.
						If (IsDBNull(ds.Rows(0)("ciicpvcpflag"))) Then
							loUsrGenInfo.chkNomineeObtain.CheckState = CheckState.Unchecked
						Else
							loUsrGenInfo.chkNomineeObtain.CheckState = IIf(ds.Rows(0)("ciicpvcpflag") = 1, CheckState.Checked, CheckState.Unchecked)
						End If
						' HOLDERMAPINREQ drives chkNomineeOptout under the same rule: NULL or
						' anything but 1 means unchecked.
						If (IsDBNull(ds.Rows(0)("HOLDERMAPINREQ"))) Then
							loUsrGenInfo.chkNomineeOptout.CheckState = CheckState.Unchecked
						Else
							loUsrGenInfo.chkNomineeOptout.CheckState = IIf(ds.Rows(0)("HOLDERMAPINREQ") = 1, CheckState.Checked, CheckState.Unchecked)
						End If

						If mbholdermodify = False Then
							If (IsDBNull(ds.Rows(0)("clidobincdate")) = False) Then
								loUsrGenInfo.ddpgendob.DateTime = ds.Rows(0)("clidobincdate")
							Else
								loUsrGenInfo.ddpgendob.Text = ""
							End If
						End If
						' DBNull.ToString() returns an empty string, so a null birth or
						' incorporation date takes the first branch and blanks the date box. The
						' second branch therefore receives only non-null values.
						If (ds.Rows(0)("clidobincdate").ToString().Trim() = "") Then
							loUsrGenInfo.ddpgendob.Text = ""
						Else
							loUsrGenInfo.ddpgendob.DateTime = IIf(IsDBNull(ds.Rows(0)("clidobincdate")), "01/jan/1900", ds.Rows(0)("clidobincdate"))
						End If


						' The lookup selects its row by setting EditValue to the raw column value
						' as a key. Text is then set to the same raw value, so a key that is
						' missing from the lookup's list still shows as text.
						loUsrGenInfo.leGencorrestate.EditValue = ds.Rows(0)("clioffemailid").ToString().Trim()
						loUsrGenInfo.leGencorrestate.Text = ds.Rows(0)("clioffemailid").ToString().Trim()

						' fetch state details in editvalue property
						loUsrGenInfo.leGenpermstate.EditValue = ds.Rows(0)("clinomineerelationshipcode").ToString().Trim()
						loUsrGenInfo.leGenpermstate.Text = ds.Rows(0)("clinomineerelationshipcode").ToString().Trim()
						' leGenprefix takes the clientitysubtype code, the same code that the
						' Prefix and CdslEntityCate subqueries in the select look up.
						loUsrGenInfo.leGenprefix.EditValue = ds.Rows(0)("clientitysubtype").ToString().Trim()
						loUsrGenInfo.leGenprefix.Text = ds.Rows(0)("clientitysubtype").ToString().Trim()
						loUsrGenInfo.ctxtgstnumber.Text = ds.Rows(0)("cligstregnumber").ToString.Trim
						' The serving branch is set in the same way in both the full load and the
						' holder modify path.
						loUsrGenInfo.leservicebranch.EditValue = ds.Rows(0)("cliservingbranchcode").ToString().Trim()
						loUsrGenInfo.leservicebranch.Text = ds.Rows(0)("cliservingbranchcode").ToString().Trim()

						' clinriflag "1" checks chkInstitutionClient. Any other value, including
						' NULL, clears it.
						If (ds.Rows(0)("clinriflag").ToString().Trim() = "1") Then
							loUsrGenInfo.chkInstitutionClient.Checked = True
						Else
							loUsrGenInfo.chkInstitutionClient.Checked = False
						End If

						' The select already turned NOMDEMATSAMEASCLIENT into 'Y' or 'N', so only
						' "Y" checks the box, and a null flag arrives as 'N'.
						If (ds.Rows(0)("NOMDEMATSAMEASCLIENT").ToString().Trim() = "Y") Then
							loUsrGenInfo.chkGenSameasCorresp.Checked = True
						Else
							loUsrGenInfo.chkGenSameasCorresp.Checked = False
						End If
					Else

						' In holder modify mode, the serving branch is the only general-info field
						' reloaded. Every other control keeps whatever it held before this call.
						loUsrGenInfo.leservicebranch.EditValue = ds.Rows(0)("cliservingbranchcode").ToString().Trim()
						loUsrGenInfo.leservicebranch.Text = ds.Rows(0)("cliservingbranchcode").ToString().Trim()


					End If

					If ds.Rows(0)("cliinitialdisavailflag").ToString() = "FHKRA" Then
						lbFhisdeleted = True
					End If
					' From here on the fields are filled whatever the value of mbholdermodify, as
					' long as a row was found.
					loUsrKRADetails.ctxtfhkraentity.Text = ds.Rows(0)("clifhkraentity").ToString().Trim()
					loUsrGenInfo.ctxtLocationCode.Text = ds.Rows(0)("LOCATIONCODE").ToString().Trim()

					' clinomauthmode in the result is the refstname text from the
					' AuthenticationMode subquery, not the stored code, so the lookup's EditValue
					' receives that text.
					loUsrGenInfo.leNomAuthMode.EditValue = ds.Rows(0)("clinomauthmode").ToString().Trim()
					' clientityfreezetype in the result is the refstname text looked up under the
					' Freezestatus category, not the stored freeze code. NULL leaves the box
					' unchecked.
					If (IsDBNull(ds.Rows(0)("clientityfreezetype"))) Then
						loUsrGenInfo.chkFreezeaccount.CheckState = CheckState.Unchecked
					Else
						loUsrGenInfo.chkFreezeaccount.CheckState = IIf(ds.Rows(0)("clientityfreezetype") = 1, CheckState.Checked, CheckState.Unchecked)
					End If

					' The IP address box is filled from clioffresiresino, the same column already
					' shown in ctxtGenresidence in the full load.
					loUsrGenInfo.ctxtIPaddress.Text = ds.Rows(0)("clioffresiresino").ToString().Trim()
					loUsrGenInfo.ctxtLongitude.Text = ds.Rows(0)("cliglongitude").ToString().Trim()
					loUsrGenInfo.ctxtLatitude.Text = ds.Rows(0)("clilatitude").ToString().Trim()

				End If
			End With
			' The deletion record is read only when the form is modifying an existing record. It
			' comes from temp_tmpholderdeletion, keyed by the same sequence number with the same
			' quote doubling.
			If mbmodifyrecord = True Then
				stquery = ""
				' Each deletion date comes back as text: an empty string when the stored date is
				' null, otherwise to_char with a day/month-name/year mask. The text is converted
				' back into a date when it is assigned to the date control.
				stquery = stquery + "select clisequenceno,chkdeletefhholder,ctxtreasonfstholder," +
						  "  (case when nvl(ddpdateoffstholder,0)= 0  then '' else to_char(ddpdateoffstholder,'dd/Mon/YYYy') end)  as ddpdateoffstholder," +
						  "  chkdeleteshholder,ctxtreason2ndhoolder," +
						  "  (case when nvl(ddpdateof2ndholder,0)= 0  then '' else to_char(ddpdateof2ndholder,'dd/Mon/YYYy') end)  as ddpdateof2ndholder," +
						  "  chkdeletethholder ,ctxtreasonthholder," +
						  "  (case when nvl(ddpdateofthirdholder,0)= 0  then '' else to_char(ddpdateofthirdholder,'dd/Mon/YYYy') end)  as ddpdateofthirdholder," +
						  "  clicomcode,clirectype from temp_tmpholderdeletion where clisequenceno= '" + Replace(ccomclno, "'", "''") + "' "
				' The same salt, logging and encryption step as for the main query, driven by the
				' same Cdslstring flag. It overwrites CommonModule.QuerySalt again.
				If CommonModule.Cdslstring = "Y" Then
					CommonModule.QuerySalt = CStr(Rnd())
					stquery = stquery + "" + CommonModule.QuerySalt
					Logger.WriteLog(LogCategory.Debug, "" + stquery)
					stquery = CommonCryptoEngine.EncryptSql(stquery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
					Logger.WriteLog(LogCategory.Debug, "" + stquery)
				End If

				ds2 = DbAccess1.FetchRecord(stquery, CommonModule.ConnectionString, CommonModule.ProviderName, CommonModule.ServerList(0), lsvalue, CommonModule.Cdslstring)
				With ds2
					' With no deletion row, the three checkboxes, reasons and dates keep their
					' current values.
					If .Rows.Count > 0 Then
						If (ds2.Rows(0)("chkdeletefhholder").ToString().Trim() = "1") Then
							chkdeletefhholder.Checked = True
						Else
							chkdeletefhholder.Checked = False
						End If
						ctxtreasonfstholder.Text = ds2.Rows(0)("ctxtreasonfstholder").ToString().Trim()
						' An empty date string, which is what the query returns for a null date,
						' blanks the control. Any other text is converted implicitly to a date
						' when DateTime is assigned.
						If (ds2.Rows(0)("ddpdateoffstholder").ToString().Trim() = "") Then
							ddpdateoffstholder.Text = ""
						Else
							ddpdateoffstholder.DateTime = IIf(IsDBNull(ds2.Rows(0)("ddpdateoffstholder")), "01/jan/1900", ds2.Rows(0)("ddpdateoffstholder"))
						End If

						' The second holder uses the same pattern as the first: a "1" flag checks
						' the box, the reason is copied trimmed, and an empty date text blanks the
						' date control.
						If (ds2.Rows(0)("chkdeleteshholder").ToString().Trim() = "1") Then
							chkdeleteshholder.Checked = True
						Else
							chkdeleteshholder.Checked = False
						End If
						ctxtreason2ndhoolder.Text = ds2.Rows(0)("ctxtreason2ndhoolder").ToString().Trim()
						If (ds2.Rows(0)("ddpdateof2ndholder").ToString().Trim() = "") Then
							ddpdateof2ndholder.Text = ""
						Else
							ddpdateof2ndholder.DateTime = IIf(IsDBNull(ds2.Rows(0)("ddpdateof2ndholder")), "01/jan/1900", ds2.Rows(0)("ddpdateof2ndholder"))
						End If

						' The third holder follows the same pattern, with its own columns.
						If (ds2.Rows(0)("chkdeletethholder").ToString().Trim() = "1") Then
							chkdeletethholder.Checked = True
						Else
							chkdeletethholder.Checked = False
						End If
						ctxtreasonthholder.Text = ds2.Rows(0)("ctxtreasonthholder").ToString().Trim()
						If (ds2.Rows(0)("ddpdateofthirdholder").ToString().Trim() = "") Then
							ddpdateofthirdholder.Text = ""
						Else
							ddpdateofthirdholder.DateTime = IIf(IsDBNull(ds2.Rows(0)("ddpdateofthirdholder")), "01/jan/1900", ds2.Rows(0)("ddpdateofthirdholder"))
						End If

					End If
				End With

			End If
			' The client code box stays editable only when msclientcode holds a value. It is never
			' re-enabled here, so an earlier disable persists.
			If (msclientcode = "") Then
				ctxtclientcode.Enabled = False
			End If
			ds = Nothing
			' The CDSL picture, the NSDL BO signature image and the CDSL POA signature image are
			' cleared on every successful run, including when no client row was found.
			loUsrCDSLDetails.PictureEdit1.Image = Nothing
			loUsrNSDLDetails.imgnsdlbosign.Image = Nothing
			loUsrCDSLDetails.picCDSLPOASign.Image = Nothing
			' blank the data sources to avoid a duplicate async error
			loUsrFATCADet.leFatcaUccCategory.Properties.DataSource = Nothing
			' The second and third holder FATCA category lookups are cleared in the same way as
			' the first.
			loUsrFATCADet.leFatcaSHUccCategory.Properties.DataSource = Nothing
			loUsrFATCADet.leFatcaTHUccCategory.Properties.DataSource = Nothing

		Catch ex As Exception
			' Every failure in the load, such as a database error, a decrypt problem or a
			' too-short PAN, ends here and is shown through CommonModule.ShowException. Nothing is
			' rethrown, so the caller cannot tell that the load stopped partway.
			CommonModule.ShowException(ex, Nothing)

		End Try
	End Sub
End Class
