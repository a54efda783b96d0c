' Builds one Oracle SQL string chosen by three check boxes, runs it, binds the result to the grid
' and returns the SQL text. chkpoagurdian takes precedence, then chkFATCAxmlExport, and otherwise
' chkmodifieddata picks between the opening-date and modified-date client lists. Filter values
' come from the lookup edits leReportType, leEntityType and lefirm and from the two date pickers.
' The field moLDViewGrid is shared state: it first holds the GetDataTable result, then the
' LD_DataTable result for the same text, and that second table is bound to grvConFatcaExport. Any
' exception is handed to CatchOperations with this form.
Imports System.Web.UI

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function of Refresh"

    ''' <summary>
    ''' Returns the SQL it ran so a caller can reuse the same text. As a side effect it refreshes
    ''' moLDViewGrid and rebinds the grid. Each branch sets strQuery to "" before appending, so only
    ''' the chosen branch's text is returned.
    ''' </summary>
    Private Function GetRefreshQuery() As String
        ' A single Try covers query building, both database calls and grid binding. If any step
        ' throws, GetRefreshQuery is never assigned and the function returns Nothing instead of
        ' SQL.
        Try
            Dim strQuery As String = String.Empty
            ' strFlag is never changed in this method, so LD_DataTable always receives an empty
            ' flag from here.
            Dim strFlag As String = ""
            ' The guardian/POA list wins over every other check box. With it checked, the firm,
            ' report type, entity type and date pickers are all ignored.
            If chkpoagurdian.Checked = True Then
                strQuery = ""
                ' Lists each client that has at least one row in tblccmclfatcapoagurdetails,
                ' together with its account description. DISTINCT collapses a client with several
                ' such rows to one grid row. The constant 0 as "Select" gives every branch a
                ' Select column that starts unticked, which the end of the method turns into a
                ' check box.
                strQuery = strQuery & " SELECT distinct cclientcode as " & """" & "Client Code" & """" & ", cclientname as " & """" & "Client Name" & """" & ", tblclmast.NCOMMONCLIENTNUMBER as " & """" & "ZENSATRO No." & """" & " , tblaccounttype.caccountdesc as " & """" & "Account Type" & """" & ", 0 as " & """" & "Select" & """"
                strQuery = strQuery & " from tblclmast, tblccmclfatcapoagurdetails , tblaccounttype"
                strQuery = strQuery & " where tblclmast.ncommonclientnumber = tblccmclfatcapoagurdetails.ncommonclientnumber"
                strQuery = strQuery & " and tblaccounttype.naccounttype = tblclmast.naccounttype "
                moLDViewGrid = GeneralModule.GetDataTable(strQuery)
            Else
                ' The FATCA XML branch flattens every holder and every guardian or POA of a client
                ' into one derived table, tbl. It then rejoins tblclmast so the transmit-date
                ' filter and the account type apply to all rows alike.
                If chkFATCAxmlExport.Checked = True Then
                    strQuery = ""
                    strQuery = strQuery & "select TBLCLMAST.NCOMMONCLIENTNUMBER ,"
                    strQuery = strQuery & " tbl.ctype ,"
                    strQuery = strQuery & "tblclmast.naccounttype ,"
                    strQuery = strQuery & " tbl.""Client Code"" , 0 as ""Select"" "
                    strQuery = strQuery & " from"
                    ' The first SELECT inside tbl sets the column names and count for the whole
                    ' UNION ALL. Each later branch must return the same number of columns in the
                    ' same order with compatible types, which is why it pads unused positions with
                    ' ''.
                    strQuery = strQuery & "	 (select distinct CASE "
                    ' Client Code depends on the account type: types 1, 3 and 5 take cowncode,
                    ' type 2 takes the CDSL BOID and type 4 takes the NSDL BOID. Any other account
                    ' type falls through the CASE, so its Client Code is NULL.
                    strQuery = strQuery & "     WHEN TBLCLMAST.NACCOUNTTYPE IN (1,3,5)THEN "
                    strQuery = strQuery & "	     tblldcldetails.cowncode"
                    strQuery = strQuery & "      WHEN TBLCLMAST.NACCOUNTTYPE IN (2) THEN "
                    strQuery = strQuery & "	    TBLcdslCLDETAILS.CCLIENTBOID "
                    strQuery = strQuery & "      wHEN TBLCLMAST.NACCOUNTTYPE IN (4) THEN     "
                    strQuery = strQuery & "	   tblnsdlcldetails.cclientboid   "
                    strQuery = strQuery & "      END as ""Client Code"","
                    strQuery = strQuery & "	       tblclmast.cclientname as ""Client Name"","
                    strQuery = strQuery & "	       TBLCLdetails.Cclientfirstname,"
                    strQuery = strQuery & "	       TBLCLdetails.Cclientmiddlename,"
                    strQuery = strQuery & "	       TBLCLdetails.Cclientlastname,"
                    ' Maps holder numbers 1, 2 and 3 to the labels '1Holder', '2Holder' and
                    ' '3Holder'. Any other nholder, or a missing KRA row, leaves ctype NULL.
                    strQuery = strQuery & "           decode(tblccmkracldetails.nholder,"
                    strQuery = strQuery & "		      1,"
                    strQuery = strQuery & "		      '1Holder',"
                    strQuery = strQuery & "		      2,"
                    strQuery = strQuery & "		      '2Holder',"
                    strQuery = strQuery & "		      3,"
                    strQuery = strQuery & "		      '3Holder') as ctype,"
                    strQuery = strQuery & "	       tblclmast.naccounttype,"
                    strQuery = strQuery & "	       tblccmkracldetails.ncommonclientnumber,"
                    strQuery = strQuery & "	       tblccmkracldetails.nholder,"
                    ' The same name column is split by flag. A flag of '01' puts
                    ' cfatherhusbandname in fathername, and '02' puts it in spousename; the other
                    ' column gets a single space. For example, flag '02' with name X gives
                    ' fathername ' ' and spousename X.
                    strQuery = strQuery & "	       decode(tblccmkracldetails.cfatherspouseflag,"
                    strQuery = strQuery & "		      '01',"
                    strQuery = strQuery & "		      tblccmkracldetails.cfatherhusbandname,"
                    strQuery = strQuery & "		      ' ') as fathername,"
                    strQuery = strQuery & "	       decode(tblccmkracldetails.cfatherspouseflag,"
                    strQuery = strQuery & "	      '02',"
                    strQuery = strQuery & "	      tblccmkracldetails.cfatherhusbandname,"
                    strQuery = strQuery & "	      ' ') as spousename,"
                    strQuery = strQuery & "       tblccmkracldetails.cgendercode as CGENDERCODE,"
                    strQuery = strQuery & "       tblcldetails.cpannumber,"
                    ' The Aadhaar number is converted to text so this column has a character type.
                    ' The guardian and POA branches supply '' here, and Oracle treats '' as a
                    ' character NULL, so a number column here would clash in the UNION ALL.
                    strQuery = strQuery & "       to_char(tblccmkracldetails.nadharuidnumber) as nadharuidnumber,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cidtype1 as cidentificationtype,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cshidtype1 as cshidentificationtype,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cthidtype1 as cthidentificationtype,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.ctaxpayidnumber1 as cidentificationnumber,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cshtaxpayidnumber1 as cshidentificationnumber,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cthtaxpayidnumber1 as cthidentificationnumber,"
                    strQuery = strQuery & "		       tblccmkracldetails.coccupationcode,"
                    strQuery = strQuery & "		       tblccmkracldetails.coccupationothers,"
                    ' A missing date of birth becomes eight spaces rather than NULL. A present
                    ' date is written in YYYY-MM-DD form, so both cases yield text.
                    strQuery = strQuery & "		       nvl(to_char(tblcldetails.ddateofbirth, 'YYYY-MM-DD'),"
                    strQuery = strQuery & "			   '        ') as ddateofbirth,"
                    strQuery = strQuery & "		       tblccmkracldetails.cnationalitycode,"
                    strQuery = strQuery & "		       tblccmkracldetails.ccountryofresidenence,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cplaceofbirth,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cshplaceofbirth,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cthplaceofbirth,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.ccountryofbirth,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cfhcountryofbirth,"
                    strQuery = strQuery & "		       tblccmclfatcadetails.cshcountryofbirth,"
                    strQuery = strQuery & "		       tblccmkracldetails.ctaxidentificationno,"
                    strQuery = strQuery & "			       tblccmkracldetails.ctinissuingcountry,"
                    strQuery = strQuery & "			       tblccmclfatcadetails.caddresstype,"
                    strQuery = strQuery & "			       tblccmclfatcadetails.cshaddresstype,"
                    strQuery = strQuery & "	       tblccmclfatcadetails.cthaddresstype,"
                    strQuery = strQuery & "	       trim(tblcldetails.ccorrosaddress1) as ccorrosaddress1,"
                    strQuery = strQuery & "	       trim(tblcldetails.ccorrosaddress2) as ccorrosaddress2,"
                    strQuery = strQuery & "	       trim(tblcldetails.ccorrosaddress3) as ccorrosaddress3,"
                    strQuery = strQuery & "	       tblcldetails.ccorroscity,"
                    strQuery = strQuery & "	       tblcldetails.ccorrospin,"
                    strQuery = strQuery & "	       tblcldetails.ccorrosstate,"
                    strQuery = strQuery & "	       tblcldetails.ccorroscountry,"
                    strQuery = strQuery & "	       tblcldetails.cmobilenumber,"
                    strQuery = strQuery & "	       tblcldetails.cofficenumber as othercontactno"
                    strQuery = strQuery & "	  from tblclmast,"
                    strQuery = strQuery & "	       tblccmkracldetails,"
                    strQuery = strQuery & "	       tblcldetails,"
                    strQuery = strQuery & "	       tblccmclfatcadetails,"
                    strQuery = strQuery & "	       tblldcldetails,"
                    strQuery = strQuery & "	       tblcdslcldetails,"
                    strQuery = strQuery & "	       tblnsdlcldetails"
                    strQuery = strQuery & "	 where tblclmast.ncommonclientnumber ="
                    ' The (+) marks make the KRA, branch-detail and FATCA tables optional joins,
                    ' so the account types without a CDSL, NSDL or LD row still match.
                    ' tblcldetails has no (+), so a client without a tblcldetails row is dropped.
                    strQuery = strQuery & "	       tblccmkracldetails.ncommonclientnumber(+)"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblcldetails.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblldcldetails.ncommonclientnumber(+)"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblcdslcldetails.ncommonclientnumber(+)"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblnsdlcldetails.ncommonclientnumber(+)"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "       tblccmclfatcadetails.ncommonclientnumber(+)"
                    ' These equality tests name tblccmkracldetails columns without (+). A client
                    ' with no KRA row compares NULL and is excluded, so only clients whose KRA
                    ' rows match both selected values survive. Doubling each single quote keeps
                    ' the selected value inside one SQL literal; for example, a value O'B is
                    ' written as 'O''B'.
                    strQuery = strQuery & "   and tblccmkracldetails.cacholdertypeflag = '" & Replace(Convert.ToString(leReportType.EditValue), "'", "''") & "'"
                    strQuery = strQuery & "   and tblccmkracldetails.centitycode = '" & Replace(Convert.ToString(leEntityType.EditValue), "'", "''") & "'"
                    ' UNION ALL keeps duplicates, unlike the DISTINCT used in the holder part
                    ' above. Each guardian or POA branch therefore contributes its rows exactly as
                    ' its joins produce them.
                    strQuery = strQuery & " union all "
                    strQuery = strQuery & " select "
                    ' NSDL guardian rows reuse the NSDL BOID as Client Code and the guardian's
                    ' name as Client Name. This places each guardian under the same client number
                    ' as the account it belongs to.
                    strQuery = strQuery & "       tblnsdlcldetails.cclientboid as ""Client Code"","
                    strQuery = strQuery & "       tblnsdlclguardian.cguardianname as ""Client Name"","
                    strQuery = strQuery & "       '' as CCLIENTFIRSTNAME,"
                    strQuery = strQuery & "       '' as CCLIENTMIDDLENAME,"
                    strQuery = strQuery & "       '' as CCLIENTLASTNAME,"
                    strQuery = strQuery & "       'NSDLGuardian' as ctype,"
                    strQuery = strQuery & "       NACCOUNTTYPE,"
                    strQuery = strQuery & "       tblclmast.NCOMMONCLIENTNUMBER,"
                    ' Guardians and POAs get the fixed holder numbers 4 (NSDL guardian), 5 (CDSL
                    ' guardian) and 6 (POA). These sort after real holders 1 to 3 in the final
                    ' ORDER BY.
                    strQuery = strQuery & "       4 as nholder,"
                    strQuery = strQuery & "       '' as FATHERNAME,"
                    strQuery = strQuery & "		       '' as SPOUSENAME,"
                    strQuery = strQuery & "		       '' as CGENDERCODE,"
                    strQuery = strQuery & "		       '' as CPANNUMBER,"
                    strQuery = strQuery & "		       '' as NADHARUIDNUMBER,"
                    ' The identification fields come from the guardian/POA FATCA row. Because that
                    ' join is optional, they are NULL when no matching row exists.
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.cidtype1 as CIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "		       '' as CSHIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "		       '' as CTHIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.ctaxpayidnumber1 as CIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "		       '' as CSHIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "		       '' as CTHIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "		       '' as COCCUPATIONCODE,"
                    strQuery = strQuery & "		       '' as COCCUPATIONOTHERS,"
                    strQuery = strQuery & "		       nvl(to_char(tblnsdlclguardian.ddateofbirth, 'YYYY-MM-DD'),"
                    strQuery = strQuery & "			   '        ') as ddateofbirth,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.cnationalitycode as CNATIONALITYCODE,"
                    strQuery = strQuery & "       '' as CCOUNTRYOFRESIDENENCE,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.cplaceofbirth as CPLACEOFBIRTH,"
                    strQuery = strQuery & "       '' as CSHPLACEOFBIRTH,"
                    strQuery = strQuery & "       '' as CTHPLACEOFBIRTH,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.ccountryofbirth as CCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "       '' as CFHCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "       '' as CSHCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "       '' as CTAXIDENTIFICATIONNO,"
                    strQuery = strQuery & "       '' as CTINISSUINGCOUNTRY,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.caddresstype as CADDRESSTYPE,"
                    strQuery = strQuery & "       '' as CSHADDRESSTYPE,"
                    strQuery = strQuery & "       '' as CTHADDRESSTYPE,"
                    strQuery = strQuery & "       tblnsdlclguardian.cguardianaddress1 as CCORROSADDRESS1,"
                    strQuery = strQuery & "       tblnsdlclguardian.cguardianaddress2 as CCORROSADDRESS2,"
                    strQuery = strQuery & "       tblnsdlclguardian.cguardianaddress3 as CCORROSADDRESS3,"
                    strQuery = strQuery & "       '' as CCORROSCITY,"
                    strQuery = strQuery & "       tblnsdlclguardian.cgiardianpincode as CCORROSPIN,"
                    strQuery = strQuery & "       '' as CCORROSSTATE,"
                    strQuery = strQuery & "       '' as CCORROSCOUNTRY,"
                    ' The mobile number is converted to text for the same UNION ALL type agreement
                    ' as nadharuidnumber.
                    strQuery = strQuery & "	       to_char(tblnsdlclguardian.n1stguardianmobileno) as CMOBILENUMBER,"
                    strQuery = strQuery & "	       tblnsdlclguardian.c1stguardiantelno as OTHERCONTACTNO"
                    strQuery = strQuery & "	  from tblclmast,"
                    strQuery = strQuery & "	       tblnsdlclguardian,"
                    strQuery = strQuery & "	       tblccmclfatcapoagurdetails,"
                    strQuery = strQuery & "	       tblnsdlcldetails,"
                    strQuery = strQuery & "	       tblccmkracldetails"
                    strQuery = strQuery & "	 where tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblnsdlclguardian.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblccmkracldetails.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblnsdlcldetails.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblccmclfatcapoagurdetails.ncommonclientnumber(+)"
                    ' The guardian branches apply the same report type and entity filters as the
                    ' holder branch. This keeps a client's guardian rows consistent with its
                    ' holder rows.
                    strQuery = strQuery & "	   and tblccmkracldetails.cacholdertypeflag = '" & Replace(Convert.ToString(leReportType.EditValue), "'", "''") & "'"
                    strQuery = strQuery & "	   and tblccmkracldetails.centitycode = '" & Replace(Convert.ToString(leEntityType.EditValue), "'", "''") & "'"
                    ' Requiring KRA holder 1 joins exactly one KRA row per client here. Without
                    ' it, a client with three KRA holders would produce its guardian row three
                    ' times.
                    strQuery = strQuery & "	   and tblccmkracldetails.nholder = 1"
                    ' Because (+) sits on the type test, 'G' becomes part of the optional join
                    ' rather than a WHERE filter. A guardian whose client has no 'G' FATCA row
                    ' still appears, just with NULL FATCA fields.
                    strQuery = strQuery & "	   and tblccmclfatcapoagurdetails.ctype(+) = 'G'"
                    ' Oracle turns a trimmed all-space string into NULL, and nvl then maps both
                    ' NULL and blank names to ' '. This test therefore drops guardians whose name
                    ' is missing or only spaces.
                    strQuery = strQuery & "	   AND nvl(trim(tblnsdlclguardian.cguardianname), ' ') != ' '"
                    strQuery = strQuery & "	union all"
                    strQuery = strQuery & "	select "
                    ' The CDSL guardian branch mirrors the NSDL one. Its address, city, state,
                    ' country and PAN come from tblcdslclguardian, and it has no mobile number.
                    strQuery = strQuery & "	       tblcdslcldetails.cclientboid as ""Client Code"","
                    strQuery = strQuery & "	       tblcdslclguardian.cguardianname as ""Client Name"","
                    strQuery = strQuery & "	       '' as CCLIENTFIRSTNAME,"
                    strQuery = strQuery & "	       '' as CCLIENTMIDDLENAME,"
                    strQuery = strQuery & "	       '' as CCLIENTLASTNAME,"
                    strQuery = strQuery & "           'CDSLGuardian' as ctype,"
                    strQuery = strQuery & "	       NACCOUNTTYPE,"
                    strQuery = strQuery & "	       tblclmast.NCOMMONCLIENTNUMBER,"
                    ' CDSL guardians use holder number 5, placing them after any NSDL guardian (4)
                    ' of the same client.
                    strQuery = strQuery & "	       5 as nholder,"
                    strQuery = strQuery & "	       '' as FATHERNAME,"
                    strQuery = strQuery & "	       '' as SPOUSENAME,"
                    strQuery = strQuery & "	       '' as CGENDERCODE,"
                    strQuery = strQuery & "	       tblcdslclguardian.cguardianpannumber as CPANNUMBER,"
                    strQuery = strQuery & "	       '' as NADHARUIDNUMBER,"
                    strQuery = strQuery & "	       tblccmclfatcapoagurdetails.cidtype1 as CIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "       '' as CSHIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "       '' as CTHIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.ctaxpayidnumber1 as CIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "       '' as CSHIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "       '' as CTHIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "       '' as COCCUPATIONCODE,"
                    strQuery = strQuery & "       '' as COCCUPATIONOTHERS,"
                    ' The CDSL guardian's birth date follows the holder rule: YYYY-MM-DD text, or
                    ' eight spaces when the date is absent.
                    strQuery = strQuery & "       nvl(to_char(tblcdslclguardian.dgdob, 'YYYY-MM-DD'),"
                    strQuery = strQuery & "	   '        ') as ddateofbirth,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.cnationalitycode as CNATIONALITYCODE,"
                    strQuery = strQuery & "       '' as CCOUNTRYOFRESIDENENCE,"
                    strQuery = strQuery & "       tblccmclfatcapoagurdetails.cplaceofbirth as CPLACEOFBIRTH,"
                    strQuery = strQuery & "		       '' as CSHPLACEOFBIRTH,"
                    strQuery = strQuery & "		       '' as CTHPLACEOFBIRTH,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.ccountryofbirth as CCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "		       '' as CFHCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "		       '' as CSHCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "		       '' as CTAXIDENTIFICATIONNO,"
                    strQuery = strQuery & "		       '' as CTINISSUINGCOUNTRY,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.caddresstype as CADDRESSTYPE,"
                    strQuery = strQuery & "		       '' as CSHADDRESSTYPE,"
                    strQuery = strQuery & "		       '' as CTHADDRESSTYPE,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardianaddress1 as CCORROSADDRESS1,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardianaddress2 as CCORROSADDRESS2,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardianaddress3 as CCORROSADDRESS3,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardiancity as CCORROSCITY,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardianpincode as CCORROSPIN,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardianstate as CCORROSSTATE,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardiancountry as CCORROSCOUNTRY,"
                    strQuery = strQuery & "		       '' as CMOBILENUMBER,"
                    strQuery = strQuery & "		       tblcdslclguardian.cguardiantelephoneno as OTHERCONTACTNO"
                    strQuery = strQuery & "		  from tblclmast,"
                    strQuery = strQuery & "		       tblcdslclguardian,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails,"
                    strQuery = strQuery & "		       tblcdslcldetails,"
                    strQuery = strQuery & "		       tblccmkracldetails"
                    strQuery = strQuery & "		 where tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "		       tblcdslclguardian.ncommonclientnumber"
                    strQuery = strQuery & "		   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "		       tblccmkracldetails.ncommonclientnumber"
                    strQuery = strQuery & "		   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "		       tblcdslcldetails.ncommonclientnumber"
                    strQuery = strQuery & "		   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.ncommonclientnumber(+)"
                    strQuery = strQuery & "		   and tblccmkracldetails.cacholdertypeflag = '" & Replace(Convert.ToString(leReportType.EditValue), "'", "''") & "'"
                    strQuery = strQuery & "		   and tblccmkracldetails.centitycode = '" & Replace(Convert.ToString(leEntityType.EditValue), "'", "''") & "'"
                    strQuery = strQuery & "		   and tblccmkracldetails.nholder = 1"
                    strQuery = strQuery & "		   and tblccmclfatcapoagurdetails.ctype(+) = 'G'"
                    strQuery = strQuery & "		   AND nvl(trim(tblcdslclguardian.cguardianname), ' ') != ' '"
                    strQuery = strQuery & "		union all"
                    strQuery = strQuery & "		select "
                    ' POA rows take cowncode as Client Code and the POA's name, PAN, address and
                    ' mobile from tblutispecific. Holder number 6 places them after all holders
                    ' and guardians.
                    strQuery = strQuery & "		       tblldcldetails.cowncode as ""Client Code"","
                    strQuery = strQuery & "		       tblutispecific.cpoaname as ""Client Name"","
                    strQuery = strQuery & "	       '' as CCLIENTFIRSTNAME,"
                    strQuery = strQuery & "	       '' as CCLIENTMIDDLENAME,"
                    strQuery = strQuery & "	       '' as CCLIENTLASTNAME,"
                    strQuery = strQuery & "              '3poa' as ctype,"
                    strQuery = strQuery & "		       NACCOUNTTYPE,"
                    strQuery = strQuery & "		       tblclmast.NCOMMONCLIENTNUMBER,"
                    strQuery = strQuery & "		       6 as nholder,"
                    strQuery = strQuery & "	       '' as FATHERNAME,"
                    strQuery = strQuery & "	       '' as SPOUSENAME,"
                    strQuery = strQuery & "	       '' as CGENDERCODE,"
                    strQuery = strQuery & "	       tblutispecific.cpoapan as CPANNUMBER,"
                    strQuery = strQuery & "	       '' as NADHARUIDNUMBER,"
                    strQuery = strQuery & "	       tblccmclfatcapoagurdetails.cidtype1 as CIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "	       '' as CSHIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "	       '' as CTHIDENTIFICATIONTYPE,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.ctaxpayidnumber1 as CIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "		       '' as CSHIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "		       '' as CTHIDENTIFICATIONNUMBER,"
                    strQuery = strQuery & "		       '' as COCCUPATIONCODE,"
                    strQuery = strQuery & "		       '' as COCCUPATIONOTHERS,"
                    ' Unlike the other branches, the POA branch gives '' here, so its date of
                    ' birth is NULL rather than eight spaces.
                    strQuery = strQuery & "		       '' as ddateofbirth,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.cnationalitycode as CNATIONALITYCODE,"
                    strQuery = strQuery & "		       '' as CCOUNTRYOFRESIDENENCE,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.cplaceofbirth as CPLACEOFBIRTH,"
                    strQuery = strQuery & "		       '' as CSHPLACEOFBIRTH,"
                    strQuery = strQuery & "		       '' as CTHPLACEOFBIRTH,"
                    strQuery = strQuery & "		       tblccmclfatcapoagurdetails.ccountryofbirth as CCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "		       '' as CFHCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "		       '' as CSHCOUNTRYOFBIRTH,"
                    strQuery = strQuery & "			       '' as CTAXIDENTIFICATIONNO,"
                    strQuery = strQuery & "			       '' as CTINISSUINGCOUNTRY,"
                    strQuery = strQuery & "			       tblccmclfatcapoagurdetails.caddresstype as CADDRESSTYPE,"
                    strQuery = strQuery & "	       '' as CSHADDRESSTYPE,"
                    strQuery = strQuery & "	       '' as CTHADDRESSTYPE,"
                    strQuery = strQuery & "	       tblutispecific.cpoaaddress1 as CCORROSADDRESS1,"
                    strQuery = strQuery & "	       tblutispecific.cpoaaddress2 as CCORROSADDRESS2,"
                    strQuery = strQuery & "	       tblutispecific.cpoaaddress3 as CCORROSADDRESS3,"
                    strQuery = strQuery & "	       tblutispecific.cpoacity as CCORROSCITY,"
                    strQuery = strQuery & "	       tblutispecific.cpoapincode as CCORROSPIN,"
                    strQuery = strQuery & "	       tblutispecific.cpoastate as CCORROSSTATE,"
                    strQuery = strQuery & "	       tblutispecific.cpoacountry as CCORROSCOUNTRY,"
                    strQuery = strQuery & "	       tblutispecific.cpoamobile as CMOBILENUMBER,"
                    strQuery = strQuery & "	       '' as OTHERCONTACTNO"
                    strQuery = strQuery & "	  from tblclmast,"
                    strQuery = strQuery & "	       tblutispecific,"
                    strQuery = strQuery & "	       tblccmclfatcapoagurdetails,"
                    strQuery = strQuery & "	       tblldcldetails,"
                    strQuery = strQuery & "	       tblccmkracldetails"
                    strQuery = strQuery & "	 where tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblutispecific.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblccmkracldetails.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    ' This is an inner join on tblldcldetails, so a POA row appears only for
                    ' clients that have an LD detail row.
                    strQuery = strQuery & "	       tblldcldetails.ncommonclientnumber"
                    strQuery = strQuery & "	   and tblclmast.ncommonclientnumber ="
                    strQuery = strQuery & "	       tblccmclfatcapoagurdetails.ncommonclientnumber(+)"
                    strQuery = strQuery & "	   and tblccmkracldetails.cacholdertypeflag = '" & Replace(Convert.ToString(leReportType.EditValue), "'", "''") & "'"
                    strQuery = strQuery & "	   and tblccmkracldetails.centitycode = '" & Replace(Convert.ToString(leEntityType.EditValue), "'", "''") & "'"
                    strQuery = strQuery & "	   and tblccmkracldetails.nholder = 1"
                    ' POA rows join the guardian/POA FATCA table on type 'P', in the same optional
                    ' way guardians use 'G'.
                    strQuery = strQuery & "	   and tblccmclfatcapoagurdetails.ctype(+) = 'P'"
                    ' This line closes derived table tbl. Its last condition drops POAs whose name
                    ' is missing or only spaces.
                    strQuery = strQuery & "   AND nvl(trim(tblutispecific.cpoaname), ' ') != ' ') tbl,"
                    strQuery = strQuery & "  tblclmast"
                    ' The outer query returns client number, ctype, account type, Client Code and
                    ' Select for each row of tbl. A client therefore appears once per holder,
                    ' guardian or POA row.
                    strQuery = strQuery & "	 where tbl.ncommonclientnumber = tblclmast.ncommonclientnumber"
                    ' A date filter is added only when both pickers have text. If either one is
                    ' blank, the export covers all transmit dates.
                    If dteditStartOpening.Text.Trim.Equals(String.Empty) = False AndAlso dteditEndOpening.Text.Trim.Equals(String.Empty) = False Then
                        ' Equal start and end days use one equality test; different days use a
                        ' range that is inclusive at both ends. If the start day is after the end
                        ' day, the range matches nothing and the grid ends up empty.
                        If dteditStartOpening.DateTime.Date.Equals(dteditEndOpening.DateTime.Date) = True Then
                            ' Formatting the column with dd/MM/yyyy and parsing it back drops the
                            ' time of day, so the comparison is by calendar day. The picker date
                            ' is written as day/month/year text whatever the workstation's
                            ' regional format, so it matches the to_date mask.
                            strQuery = strQuery & " and to_date(to_char(tblclmast.Dtransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') = to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                        Else
                            ' The range bounds use the same day-only comparison and invariant
                            ' dd/MM/yyyy text as the single-day case above.
                            strQuery = strQuery & " and to_date(to_char(tblclmast.Dtransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') >= to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                            strQuery = strQuery & " and to_date(to_char(tblclmast.Dtransmitdate,'dd/MM/yyyy'),'dd/MM/yyyy') <= to_date('" & dteditEndOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                        End If
                    End If
                    ' Ordering by client number, then holder number, keeps each client's rows
                    ' together in the order holders 1 to 3, then NSDL guardian, CDSL guardian and
                    ' POA. For example, a client with two holders and a CDSL guardian sorts as
                    ' nholder 1, 2, 5.
                    strQuery = strQuery & "	 order by tbl.ncommonclientnumber, nholder"
                    moLDViewGrid = GeneralModule.GetDataTable(strQuery)
                Else
                    ' Both remaining branches build the same list of unexported active clients for
                    ' one firm. The unchecked box filters on account opening date, and the checked
                    ' box filters on dmodifieddate and adds tblcldetailsaudit to the FROM list.
                    If chkmodifieddata.Checked = False Then
                        strQuery = ""
                        ' Each client appears once thanks to DISTINCT, with code, name, client
                        ' number, account description and an unticked Select column.
                        strQuery = strQuery & " Select distinct tblclmast.cclientcode as ""Client Code"",tblClmast.cClientname as ""Client Name"", tblclmast.NCOMMONCLIENTNUMBER as ""ZENSATRO No."", tblaccounttype.caccountdesc as ""Account Type"", 0 as ""Select"""
                        ' Every listed table is an inner join. A client must have LD details,
                        ' contact, cost, DP bank, KRA and FATCA rows to be listed at all.
                        strQuery = strQuery & " From tblclmast, tblldcldetails, tblldclcontactinfo, tblaccounttype, tblldclcostinfo, tblldcldpbank, tblccmkracldetails,  tblccmclfatcadetails"
                        strQuery = strQuery & " Where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
                        strQuery = strQuery & " and tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber "
                        strQuery = strQuery & " and tblclmast.ncommonclientnumber = tblccmclfatcadetails.ncommonclientnumber "
                        ' Limiting the KRA join to holder 1 gives one KRA row per client. DISTINCT
                        ' then removes any remaining repeats.
                        strQuery = strQuery & " and tblccmkracldetails.nholder = 1 "
                        strQuery = strQuery & " and tblaccounttype.naccounttype = tblclmast.naccounttype "
                        strQuery = strQuery & " and tblldcldetails.ncommonclientnumber = tblldclcontactinfo.ncommonclientnumber "
                        ' Contact info and DP bank rows must belong to the same firm as the LD
                        ' detail row, not merely to the same client.
                        strQuery = strQuery & " and tblldcldetails.cfirmnumber = tblldclcontactinfo.cfirmnumber "
                        strQuery = strQuery & " and tblldcldetails.ncommonclientnumber = tblldclcostinfo.ncommonclientnumber "
                        strQuery = strQuery & " and tblldcldetails.ncommonclientnumber = tblldcldpbank.ncommonclientnumber "
                        strQuery = strQuery & " and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber"
                        ' Only clients whose nfatcaexport is 0 are listed, and only those whose
                        ' contact info has cactiveclient set to 'Y'.
                        strQuery = strQuery & " and tblclmast.nfatcaexport = 0 "
                        strQuery = strQuery & " and tblldclcontactinfo.cactiveclient = 'Y' "
                        ' The three helper results are appended as they are, between conditions
                        ' and before the date, firm and ORDER BY text. Each must therefore be
                        ' empty or a complete continuation of this WHERE clause.
                        strQuery = strQuery & GetModifiedDataClient()
                        strQuery = strQuery & IgnoreInActiveClient("tblldclcontactinfo.cactiveclient")
                        strQuery = strQuery & OnlyUnExportedClient()
                        If dteditStartOpening.Text.Trim.Equals(String.Empty) = False AndAlso dteditEndOpening.Text.Trim.Equals(String.Empty) = False Then
                            If dteditStartOpening.DateTime.Date.Equals(dteditEndOpening.DateTime.Date) = True Then
                                ' In this branch the date range applies to the account opening
                                ' date, compared by calendar day.
                                strQuery = strQuery & " and to_date(to_char(tblclmast.daccountopendon,'dd/MM/yyyy'),'dd/MM/yyyy') = to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                            Else
                                strQuery = strQuery & " and to_date(to_char(tblclmast.daccountopendon,'dd/MM/yyyy'),'dd/MM/yyyy') >= to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                                strQuery = strQuery & " and to_date(to_char(tblclmast.daccountopendon,'dd/MM/yyyy'),'dd/MM/yyyy') <= to_date('" & dteditEndOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                            End If
                        End If
                        ' The firm filter is always applied in these two branches. When lefirm has
                        ' no value, Convert.ToString gives an empty string and the test compares
                        ' against ''.
                        strQuery = strQuery & " and tblldcldetails.cfirmnumber =  '" & Replace(Convert.ToString(lefirm.EditValue), "'", "''") & "'"
                        ' Sorting by client name gives the list a stable alphabetical order.
                        strQuery = strQuery & " order by tblclmast.cClientname "
                        moLDViewGrid = GeneralModule.GetDataTable(strQuery)
                    Else
                        strQuery = ""
                        ' The modified-data list uses the same select list and filters as the
                        ' opening-date list. Only the extra audit table and the date column
                        ' differ.
                        strQuery = strQuery & " Select distinct tblclmast.cclientcode as ""Client Code"",tblClmast.cClientname as ""Client Name"", tblclmast.NCOMMONCLIENTNUMBER as ""ZENSATRO No."", tblaccounttype.caccountdesc as ""Account Type"", 0 as ""Select"""
                        strQuery = strQuery & " From tblclmast, tblldcldetails, tblcldetailsaudit, tblldclcontactinfo, tblaccounttype, tblldclcostinfo, tblldcldpbank, tblccmkracldetails,  tblccmclfatcadetails"
                        strQuery = strQuery & " Where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
                        strQuery = strQuery & " and tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber "
                        strQuery = strQuery & " and tblclmast.ncommonclientnumber = tblccmclfatcadetails.ncommonclientnumber "
                        strQuery = strQuery & " and tblccmkracldetails.nholder = 1 "
                        strQuery = strQuery & " and tblaccounttype.naccounttype = tblclmast.naccounttype "
                        strQuery = strQuery & " and tblldcldetails.ncommonclientnumber = tblldclcontactinfo.ncommonclientnumber "
                        strQuery = strQuery & " and tblldcldetails.cfirmnumber = tblldclcontactinfo.cfirmnumber "
                        strQuery = strQuery & " and tblldcldetails.ncommonclientnumber = tblldclcostinfo.ncommonclientnumber "
                        strQuery = strQuery & " and tblldcldetails.ncommonclientnumber = tblldcldpbank.ncommonclientnumber "
                        strQuery = strQuery & " and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber"
                        strQuery = strQuery & " and tblclmast.nfatcaexport = 0 "
                        strQuery = strQuery & " and tblldclcontactinfo.cactiveclient = 'Y' "
                        strQuery = strQuery & GetModifiedDataClient()
                        strQuery = strQuery & IgnoreInActiveClient("tblldclcontactinfo.cactiveclient")
                        strQuery = strQuery & OnlyUnExportedClient()
                        If dteditStartOpening.Text.Trim.Equals(String.Empty) = False AndAlso dteditEndOpening.Text.Trim.Equals(String.Empty) = False Then
                            If dteditStartOpening.DateTime.Date.Equals(dteditEndOpening.DateTime.Date) = True Then
                                ' Here the date pickers bound the client's dmodifieddate instead
                                ' of its opening date.
                                strQuery = strQuery & " and to_date(to_char(tblclmast.dmodifieddate,'dd/MM/yyyy'),'dd/MM/yyyy') = to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                            Else
                                strQuery = strQuery & " and to_date(to_char(tblclmast.dmodifieddate,'dd/MM/yyyy'),'dd/MM/yyyy') >= to_date('" & dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                                strQuery = strQuery & " and to_date(to_char(tblclmast.dmodifieddate,'dd/MM/yyyy'),'dd/MM/yyyy') <= to_date('" & dteditEndOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "','dd/MM/yyyy') "
                            End If
                        End If
                        strQuery = strQuery & " and tblldcldetails.cfirmnumber =  '" & Replace(Convert.ToString(lefirm.EditValue), "'", "''") & "'"
                        strQuery = strQuery & " order by tblclmast.cClientname "
                        moLDViewGrid = GeneralModule.GetDataTable(strQuery)
                    End If
                End If
            End If

            ' The GetDataTable result only decides whether to go on. A Nothing result leaves the
            ' grid's current binding untouched and still returns the SQL.
            If Not moLDViewGrid Is Nothing Then
                ' The same SQL text is run again through LD_DataTable with gcUserId, gcUserPass,
                ' gcDataString(0) and the empty flag. This second table replaces the first in
                ' moLDViewGrid and is the one the grid shows.
                moLDViewGrid = LD_DataTable(strQuery, gcUserId, gcUserPass, gcDataString(0), strFlag)
                ' The grid is always bound, so an empty result clears earlier rows from the
                ' screen.
                grvConFatcaExport.DataSource = moLDViewGrid.DefaultView
                ' Editing and the check-box editor are set only when rows exist. With zero rows
                ' the grid's Editable setting keeps whatever value it had before. Every branch
                ' returns a column named Select, so the column lookup here finds it whichever
                ' query ran.
                If moLDViewGrid.Rows.Count > 0 Then
                    grvwFatcaExport.OptionsBehavior.Editable = True
                    grvwFatcaExport.Columns("Select").ColumnEdit = Repchkselect

                End If
            End If


            ' The function returns the SQL that was built, including all filters, even when the
            ' grid was not rebound.
            GetRefreshQuery = strQuery
        Catch ex As Exception
            ' Errors from query building, either database call or grid binding end here. The
            ' function then returns Nothing instead of a query string.
            CatchOperations(ex, Me)
        End Try
    End Function

#End Region


End Class
