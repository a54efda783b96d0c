' Loads one client's address, contact and personal details into the form's address, contact and
' client detail controls. It reads the client's bank category, then builds one of two Oracle
' queries: the master tables for a Branch login with mCucat "I", or otherwise the update tables
' for the current transaction. The result is cached in moaddressconDataTable, and only its first
' row is copied into the sections whose checkboxes are ticked. The query text is built from
' CurrentCommonClientNumber, CurrentFirmNumber and CurrentTransNumber, and CurrentAccountType
' chooses which contact fields are filled, so all four must be set before the call. Option Compare
' Text makes every string comparison here case-insensitive, so "branch", "nri" or "y" match as
' well.
Option Compare Text

Imports DevExpress.Tutorials
Imports System.IO.File
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OracleClient
Imports System.Data.OleDb
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports CDOTrail.clsActiveDirectory
Imports System.Runtime

Imports CCMUpdate.Update_Module
Imports CCMService.Entity
Imports System.ServiceModel
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub ShowAddressContactdetails()
        Dim lsSql As String = ""
        Dim lldterror As String = ""
        Try
            lsSql = ""
            ' The client number is joined into the SQL unquoted, so it must be numeric. Only the
            ' first row's category is used, and later it decides the mobile number length.
            lsSql = " select CUCCCLIENTCATEGORY  from tblldcldpbank WHERE ncommonclientnumber =  " & CurrentCommonClientNumber

            Dim ldt As DataTable = GetDataTable(lsSql)
            ' When the client has no bank row, the category is left empty.
            If ldt.Rows.Count > 0 Then
                lCUCCCLIENTCATEGORY = ldt.Rows(0).Item(0).ToString.Trim
            Else
                lCUCCCLIENTCATEGORY = ""
            End If

            ' Both sides of And are always evaluated. Only a Branch login with mCucat "I" reads
            ' the master tables; every other case reads the pending update rows for
            ' CurrentTransNumber.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then

                lsSql = ""
                ' The client address columns of tblcldetails are renamed to the CPERM* names. The
                ' filling code below then reads the same column names from either query.
                lsSql = "select  tblclmast.naccounttype,tblcldetails.cclientaddress1 as CPERMADDRESS1,tblcldetails.cclientaddress2 as CPERMADDRESS2,"
                lsSql = lsSql & " tblcldetails.cclientaddress3 as CPERMADDRESS3,tblcldetails.cclientcountry as CPERMCOUNTRY,tblcldetails.cclientstate as CPERMSTATE,"
                lsSql = lsSql & " tblcldetails.cclientcity as CPERMCITY,tblcldetails.cclientpin as CPERMPIN,tblcldetails.ccorrosaddress1,tblcldetails.ccorrosaddress2,"
                lsSql = lsSql & " tblcldetails.ccorrosaddress3,tblcldetails.ccorroscountry,tblcldetails.ccorrosstate,tblcldetails.ccorroscity,tblcldetails.ccorrospin,"
                ' The gender code is decoded to a word, for example 'F' gives FEMALE. Any other
                ' code, or null, gives a single space, which the Trim calls below turn into an
                ' empty string.
                lsSql = lsSql & " tblcldetails.cmobilenumber, tblcldetails.cofficenumber,tblcldetails.cresnumber,tblcldetails.cfaxnumber ,tblcldetails.cemailaddress, decode(tblccmkracldetails.cgendercode,'M','MALE','F','FEMALE','O','OTHERS',' ') as cgendercode ,"

                lsSql = lsSql & " tblcldetails.cstdisdcode as CISDCODE,tblldcldocuments.cmasterpancode,tblldcldocuments.cmasterpanrelationship ,tblldcldocuments.cuccservicerequired ,"
                ' The family text is decoded to a number: 'Self' is 0, 'Spouse' is 1 and 'AOP/CP'
                ' is 4. An unmatched or null value gives 99. The update-table query returns
                ' CMOBILERELATION and CEMAILRELATION as they are stored.
                lsSql = lsSql & " tblldcltradessettings.neconfirmation ,to_number(decode(tblldcldetails.cemailfamily,'Self',0,'Spouse',1,'Dependent Children',2, 'Dependent Parents',3 ,'AOP/CP',4,99)) as CEMAILRELATION , to_number(decode(tblldcldetails.cmobilefamily,'Self',0,'Spouse',1,'Dependent Children',2, 'Dependent Parents',3 ,'AOP/CP',4,99)) as CMOBILERELATION ,"

                lsSql = lsSql & " tblcldetails.CPREFIX, tblcldetails.cclientfirstname as CFHFIRSTNAME, tblcldetails.cclientmiddlename as CFHMIDDILENAME,"
                ' Nationality code '01' becomes 'Indian' and '02' becomes 'Others'. The raw code
                ' is also selected, because the controls are bound to the code, not the
                ' description.
                lsSql = lsSql & " tblcldetails.cclientlastname as CFHLASTNAME, decode(tblccmkracldetails.CNATIONALITYCODE,'01','Indian','02','Others',' ') AS CNATIONALITYCODEDESC , tblccmkracldetails.CNATIONALITYCODE, tblccmkracldetails.CNATIONALITYOTHERS, TO_char(tblcldetails.ddateofbirth,'DD/MM/YYYY') as DDATEOFBIRTH ,"

                ' The marital code is trimmed before decoding, so a padded '01 ' still gives
                ' 'Married'.
                lsSql = lsSql & " tblccmkracldetails.CMARITALSTATUSCODE, DECODE(trim(CMARITALSTATUSCODE),'01','Married','02','Unmarried',' ') AS CMARITALSTATUSDESC, tblccmkracldetails.COCCUPATIONCODE,TBLCCMKRAOCCUPATION.COCCUPATIONDESC, tblccmkracldetails.COCCUPATIONOTHERS, tblccmkracldetails.cfatherorspouseprefix ,"
                lsSql = lsSql & " tblccmkracldetails.cfatherspouseflag, tblccmkracldetails.cfatherhusbandname, tblclmast.cmothersmaidenname, tblcldetails.cpannumber , tblcldetails.Cgstno , tblcldetails.Cservicestate , tblcldetails.cnameasperpan , "
                lsSql = lsSql & " tblstockspecific.ckafflag,tblstockspecific.ckrastatus as cstockkrastatus ,to_char(tblstockspecific.dkradate,'DD/MM/YYYY') as cstockkradate , tblldcldetails.CFAMILYFLAG "
                ' These are comma joins. Only tblcldetails is joined without (+), so a client with
                ' no tblcldetails row returns no row at all. The other tables are outer joined and
                ' give nulls when they have no row.
                lsSql = lsSql & " from tblclmast, tblcldetails, tblldcldetails, tblldcldocuments, tblldcltradessettings ,tblccmkracldetails,tblstockspecific,TBLCCMKRAOCCUPATION"
                lsSql = lsSql & " where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                lsSql = lsSql & " and tblclmast.ncommonclientnumber = tblccmkracldetails.ncommonclientnumber(+) AND tblccmkracldetails.COCCUPATIONCODE = TBLCCMKRAOCCUPATION.COCCUPATIONCODE(+)"
                lsSql = lsSql & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
                lsSql = lsSql & " and tblclmast.ncommonclientnumber = tblldcldocuments.ncommonclientnumber(+)"
                lsSql = lsSql & " and tblclmast.ncommonclientnumber = tblldcltradessettings.ncommonclientnumber(+)"
                lsSql = lsSql & " and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber(+)"
                ' Only the first holder's KRA row is joined; a client without one still
                ' returns its row, with the KRA columns null.
                lsSql = lsSql & " and tblccmkracldetails.nholder(+) = 1 "
                lsSql = lsSql & " and tblclmast.ncommonclientnumber =  " & CurrentCommonClientNumber

                ' Single quotes in the firm number are doubled so the SQL literal stays valid.
                ' Coalesce puts the current firm in place of a missing tblldcldetails firm, so a
                ' client with no such row still passes. A client whose row holds a different firm
                ' is excluded.
                lsSql = lsSql & " and  coalesce(tblldcldetails.cfirmnumber,  '" & Microsoft.VisualBasic.Strings.Replace(CurrentFirmNumber, "'", "''") & "') =   '" & Microsoft.VisualBasic.Strings.Replace(CurrentFirmNumber, "'", "''") & "'"

                ' The query runs only when no table is cached yet. A later call reuses the first
                ' result, so the field must be reset to Nothing before another client or
                ' transaction is shown.
                If moaddressconDataTable Is Nothing Then
                    moaddressconDataTable = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lldterror)
                End If

            Else

                lsSql = ""
                ' The update-table query reads the pending values of one modification transaction.
                ' Most columns already carry the names that the filling code expects.
                lsSql = " SELECT  TBLCLADDRESSUPDATED.NCOMMONCLIENTNUMBER,CADDRESSUPDATE,CCORROSADDRESSFLAG,CCORROSADDRESS1, "
                lsSql = lsSql & " CCORROSADDRESS2, CCORROSADDRESS3, CCORROSCOUNTRY, CCORROSSTATE, CCORROSCITY, "
                lsSql = lsSql & " CCORROSPIN, CCORROSPROOFCODE, CCORROSPROOFREFID, DCORROSPROOFDATE, DCORROSEXPIRYDATE, "
                lsSql = lsSql & " CPERMADDRESSFLAG, CPERMADDRESS1, CPERMADDRESS2, CPERMADDRESS3, CPERMCOUNTRY, "
                lsSql = lsSql & " CPERMSTATE, CPERMCITY, CPERMPIN, CPERMPROOFCODE, CPERMPROOFREFID, "
                lsSql = lsSql & " DPERMPROOFDATE, DPERMEXPIRYDATE, CCONTACTUPDATE, CMOBILENUMBER, COFFICENUMBER,"
                lsSql = lsSql & " CRESNUMBER, CFAXNUMBER, CEMAILADDRESS, TBLCLADDRESSUPDATED.CFIRMNUMBER, CMOBILENUMBER1, CEMAILADDRESSCC, CISDCODE, "
                lsSql = lsSql & " CDOCSUBMISSIONCODE, CNAMEOFPERSONDOINGIPV, "
                lsSql = lsSql & " CIPVPERSONDESIGNATION, CORGPERSONIPV, decode(tblcladdressupdated.cgendercode,'M','MALE','F','FEMALE','O','OTHERS',' ') as CGENDERCODE, CMOBILERELATION, CEMAILRELATION, "
                lsSql = lsSql & " CNOMOBILE, CNOEMAIL, CADDRESSPREFERENCEFLAG, CKRAFLAG, CGSTNO, CSERVICESTATE ,CMASTERPANCODE ,CMASTERPANRELATIONSHIP, "
                lsSql = lsSql & " TBLCLDETAILSUPDATED.NECONFIRMATION , TBLCLDETAILSUPDATED.CUCCSERVICEREQUIRED , "
                lsSql = lsSql & " tblcladdressupdated.CPREFIX, tblcldetailsupdated.CFHFIRSTNAME, tblcldetailsupdated.CFHMIDDILENAME, tblcldetailsupdated.CFHLASTNAME,decode(tblcladdressupdated.CNATIONALITYCODE,'01','Indian','02','Others',' ') AS CNATIONALITYCODEDESC ,"
                lsSql = lsSql & " tblcladdressupdated.CNATIONALITYCODE, tblcladdressupdated.CNATIONALITYOTHERS,"
                ' Date of birth is formatted as DD/MM/YYYY so that the ParseExact call below can
                ' read it back with the matching dd/MM/yyyy pattern.
                lsSql = lsSql & "  TO_char(tblcladdressupdated.DDATEOFBIRTH,'DD/MM/YYYY') as DDATEOFBIRTH  , tblcladdressupdated.CMARITALSTATUSCODE, DECODE(trim(CMARITALSTATUSCODE),'01','Married','02','Unmarried',' ') AS CMARITALSTATUSDESC, tblcladdressupdated.COCCUPATIONCODE,TBLCCMKRAOCCUPATION.COCCUPATIONDESC,"
                lsSql = lsSql & " tblcladdressupdated.COCCUPATIONOTHERS, trim(tblcladdressupdated.CFATHERORSPOUSEPREFIX) as CFATHERORSPOUSEPREFIX , trim(tblcladdressupdated.CFATHERSPOUSEFLAG) as CFATHERSPOUSEFLAG,"
                lsSql = lsSql & " tblcladdressupdated.CFATHERHUSBANDNAME, tblcladdressupdated.CMOTHERSMAIDENNAME, tblcldetailsupdated.cpannumber ,"
                lsSql = lsSql & " tblcldetailsupdated.cpromotionalsmsflag ,tblcldetailsupdated.cmargintradingflag ,tblcldetailsupdated.csebi10000retain ,"
                lsSql = lsSql & " tblcldetailsupdated.cnameasperpan ,tblcldetailsupdated.ckafflag ,tblcldetailsupdated.cstockkrastatus ,TO_char(tblcldetailsupdated.cstockkradate,'DD/MM/YYYY')  AS CSTOCKKRADATE , tblcladdressupdated.CFAMILYFLAG "
                ' tblclupdate drives the query. The address and details update tables are outer
                ' joined on both client number and transaction number, so a transaction that
                ' changed only one of them still returns a row.
                lsSql = lsSql & " from tblclupdate , tblcladdressupdated   , tblcldetailsupdated ,TBLCCMKRAOCCUPATION "
                lsSql = lsSql & " where tblclupdate.ncommonclientnumber = tblcldetailsupdated.ncommonclientnumber(+) AND tblcladdressupdated.COCCUPATIONCODE = TBLCCMKRAOCCUPATION.COCCUPATIONCODE(+) "

                lsSql = lsSql & " and tblclupdate.ntrannumber = tblcldetailsupdated.ntrannumber(+) "
                lsSql = lsSql & " and tblclupdate.ncommonclientnumber = tblcladdressupdated.ncommonclientnumber(+) "
                lsSql = lsSql & " and tblclupdate.ntrannumber = tblcladdressupdated.ntrannumber(+) "
                ' The transaction number picks exactly one pending change set for this client.
                lsSql = lsSql & " and tblclupdate.ntrannumber = " & CurrentTransNumber
                lsSql = lsSql & " and tblclupdate.ncommonclientnumber  = " & CurrentCommonClientNumber
                ' The firm is taken from the details row, or from the address row when the details
                ' row is missing. If both are null the comparison is not true, so the row is
                ' dropped.
                lsSql = lsSql & " and coalesce(tblcldetailsupdated.cfirmnumber ,tblcladdressupdated.cfirmnumber)  = '" & Microsoft.VisualBasic.Strings.Replace(CurrentFirmNumber, "'", "''") & "'"

                If moaddressconDataTable Is Nothing Then
                    moaddressconDataTable = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lldterror)
                End If

            End If

            ' If the load left the table as Nothing, reading Rows raises an exception, and the
            ' Catch block hands it to CatchOperations.
            With moaddressconDataTable
                ' With no row returned, every control keeps its previous contents.
                If .Rows.Count > 0 Then

                    ' The PAN is stored whether or not any section is checked, so it is available
                    ' even when the client section is not filled.
                    lcpannumber = .Rows(0).Item("CPANNUMBER").ToString.Trim

                    ' Each section is filled only while its checkbox is ticked. Unticked sections
                    ' are left as they were.
                    If chkAddressDetails.Checked = True Then
                        lousraddressDetails.ctxtCorrAddress1.Text = .Rows(0).Item("CCORROSADDRESS1").ToString.Trim
                        lousraddressDetails.ctxtCorrAddress2.Text = .Rows(0).Item("CCORROSADDRESS2").ToString.Trim
                        lousraddressDetails.ctxtCorrAddress3.Text = .Rows(0).Item("CCORROSADDRESS3").ToString.Trim
                        lousraddressDetails.ctxtCorrCountry.Text = .Rows(0).Item("CCORROSCOUNTRY").ToString.Trim
                        ' Lookup editors get both EditValue and Text from the same trimmed value,
                        ' so the displayed text matches the selected key even if no list item is
                        ' found.
                        lousraddressDetails.lecorrstate.EditValue = .Rows(0).Item("CCORROSSTATE").ToString.Trim
                        lousraddressDetails.lecorrstate.Text = .Rows(0).Item("CCORROSSTATE").ToString.Trim
                        lousraddressDetails.ctxtCorrCity.Text = .Rows(0).Item("CCORROSCITY").ToString.Trim
                        lousraddressDetails.ctxtCorrPincode.Text = .Rows(0).Item("CCORROSPIN").ToString.Trim
                        lousraddressDetails.ctxtPerAddress1.Text = .Rows(0).Item("CPERMADDRESS1").ToString.Trim
                        lousraddressDetails.ctxtPerAddress2.Text = .Rows(0).Item("CPERMADDRESS2").ToString.Trim
                        lousraddressDetails.ctxtPerAddress3.Text = .Rows(0).Item("CPERMADDRESS3").ToString.Trim
                        lousraddressDetails.ctxtPerCountry.Text = .Rows(0).Item("CPERMCOUNTRY").ToString.Trim
                        lousraddressDetails.lepermstate.EditValue = .Rows(0).Item("CPERMSTATE").ToString.Trim
                        lousraddressDetails.lepermstate.Text = .Rows(0).Item("CPERMSTATE").ToString.Trim
                        lousraddressDetails.ctxtPerCity.Text = .Rows(0).Item("CPERMCITY").ToString.Trim
                        lousraddressDetails.ctxtPerPincode.Text = .Rows(0).Item("CPERMPIN").ToString.Trim

                        lousraddressDetails.ctxtGstNumber.Text = .Rows(0).Item("CGSTNO").ToString.Trim

                        ' The service state is loaded from the data and then disabled, so the user
                        ' cannot edit it here.
                        lousraddressDetails.leServiceState.EditValue = .Rows(0).Item("CSERVICESTATE").ToString.Trim
                        lousraddressDetails.leServiceState.Text = .Rows(0).Item("CSERVICESTATE").ToString.Trim
                        lousraddressDetails.leServiceState.Enabled = False

                    End If

                    If chkContactDetails.Checked = True Then

                        ' NRI clients allow a 12-character mobile number and all others allow 10.
                        ' The limit is set before the number is loaded into the control.
                        If lCUCCCLIENTCATEGORY.Trim = "NRI" Then
                            loUsrcontactDetails.ctxtMobile.Properties.MaxLength = 12
                        Else
                            loUsrcontactDetails.ctxtMobile.Properties.MaxLength = 10
                        End If

                        loUsrcontactDetails.ctxtFaxNo.Text = .Rows(0).Item("CFAXNUMBER").ToString.Trim
                        loUsrcontactDetails.ctxtStdCode.Text = .Rows(0).Item("CISDCODE").ToString.Trim
                        loUsrcontactDetails.ctxtOfficeNo.Text = .Rows(0).Item("COFFICENUMBER").ToString.Trim
                        loUsrcontactDetails.ctxtRegNo.Text = .Rows(0).Item("CRESNUMBER").ToString.Trim
                        ' The unmasked mobile number is kept in AccessibleDescription, so it stays
                        ' on the control after Text is given the masked form from getmaskeddata.
                        ' The email and PAN fields below follow the same pattern.
                        loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription = .Rows(0).Item("CMOBILENUMBER").ToString.Trim
                        loUsrcontactDetails.ctxtMobile.Text = getmaskeddata("MOBILE", .Rows(0).Item("CMOBILENUMBER").ToString.Trim)
                        loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription = .Rows(0).Item("CEMAILADDRESS").ToString.Trim
                        loUsrcontactDetails.ctxtEmailId.Text = getmaskeddata("EMAIL", .Rows(0).Item("CEMAILADDRESS").ToString.Trim)

                        ' The relation, master PAN, e-confirmation, service type and family fields
                        ' are filled only for account types 1, 3 and 5. For other types these
                        ' controls keep their previous contents.
                        If CurrentAccountType = 1 Or CurrentAccountType = 3 Or CurrentAccountType = 5 Then
                            ' EditValue receives the raw column value rather than a trimmed
                            ' string. The numeric result of the decode in the master query
                            ' therefore keeps its type.
                            loUsrcontactDetails.leMobileRelation.EditValue = .Rows(0).Item("CMOBILERELATION")
                            loUsrcontactDetails.leMobileRelation.Text = .Rows(0).Item("CMOBILERELATION").ToString.Trim
                            loUsrcontactDetails.leEmailRelation.EditValue = .Rows(0).Item("CEMAILRELATION")
                            loUsrcontactDetails.leEmailRelation.Text = .Rows(0).Item("CEMAILRELATION").ToString.Trim
                            loUsrcontactDetails.leRelationship.EditValue = .Rows(0).Item("CMASTERPANRELATIONSHIP").ToString.Trim
                            loUsrcontactDetails.leRelationship.Text = .Rows(0).Item("CMASTERPANRELATIONSHIP").ToString.Trim
                            loUsrcontactDetails.ctxtMasterPan.Text = .Rows(0).Item("CMASTERPANCODE").ToString.Trim
                            ' Only the text "1" ticks e-confirmation. A null value becomes an
                            ' empty string and unticks it.
                            If .Rows(0).Item("NECONFIRMATION").ToString.Trim = "1" Then
                                loUsrcontactDetails.chkEconfirmation.Checked = True
                            Else
                                loUsrcontactDetails.chkEconfirmation.Checked = False
                            End If
                            loUsrcontactDetails.leTypeOfServices.EditValue = .Rows(0).Item("CUCCSERVICEREQUIRED").ToString.Trim
                            loUsrcontactDetails.leTypeOfServices.Text = .Rows(0).Item("CUCCSERVICEREQUIRED").ToString.Trim
                            ' Only "Y" ticks the family flag. Because of Option Compare Text, "y"
                            ' matches as well.
                            If .Rows(0).Item("CFAMILYFLAG").ToString.Trim = "Y" Then
                                loUsrcontactDetails.chkFamilyFlag.Checked = True
                            Else
                                loUsrcontactDetails.chkFamilyFlag.Checked = False
                            End If

                        End If

                    End If

                    If chkClientDetails.Checked = True Then

                        lousrClientDetails.ctxtFirstName.Text = .Rows(0).Item("CFHFIRSTNAME").ToString.Trim
                        lousrClientDetails.ctxtMiddleName.Text = .Rows(0).Item("CFHMIDDILENAME").ToString.Trim
                        lousrClientDetails.ctxtLastName.Text = .Rows(0).Item("CFHLASTNAME").ToString.Trim
                        ' The prefix, like the other lookup values in this section, is loaded as a
                        ' code into both EditValue and Text.
                        lousrClientDetails.lePrefix.EditValue = .Rows(0).Item("CPREFIX").ToString.Trim
                        lousrClientDetails.lePrefix.Text = .Rows(0).Item("CPREFIX").ToString.Trim

                        lousrClientDetails.leGender.EditValue = .Rows(0).Item("CGENDERCODE").ToString.Trim
                        lousrClientDetails.leGender.Text = .Rows(0).Item("CGENDERCODE").ToString.Trim

                        lousrClientDetails.ctxtMothersMaidenName.Text = .Rows(0).Item("CMOTHERSMAIDENNAME").ToString.Trim
                        lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription = .Rows(0).Item("CPANNUMBER").ToString.Trim
                        lousrClientDetails.ctxtPanNumber.Text = getmaskeddata("PAN", .Rows(0).Item("CPANNUMBER").ToString.Trim)

                        ' A null date converts to an empty string and is handled here. As a
                        ' result, the IsDBNull test in the next branch never sees DBNull, and that
                        ' branch always takes the ParseExact path.
                        If .Rows(0).Item("DDATEOFBIRTH").ToString.Trim = "" Then
                            lousrClientDetails.ddateofbirth.Text = ""
                        Else
                            ' The DD/MM/YYYY text produced by to_char is parsed with that exact
                            ' format before it is assigned to DateTime.
                            lousrClientDetails.ddateofbirth.DateTime = IIf(IsDBNull(.Rows(0).Item("DDATEOFBIRTH")), "  /  /    ", Date.ParseExact(.Rows(0).Item("DDATEOFBIRTH").ToString.Trim, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture))
                        End If

                        ' Marital status, nationality and occupation are bound to their codes. The
                        ' decoded descriptions selected in both queries are not used here.
                        lousrClientDetails.leMaritalStatus.EditValue = .Rows(0).Item("CMARITALSTATUSCODE").ToString.Trim
                        lousrClientDetails.leMaritalStatus.Text = .Rows(0).Item("CMARITALSTATUSCODE").ToString.Trim
                        lousrClientDetails.leNationality.EditValue = .Rows(0).Item("CNATIONALITYCODE").ToString.Trim
                        lousrClientDetails.leNationality.Text = .Rows(0).Item("CNATIONALITYCODE").ToString.Trim

                        lousrClientDetails.ctxtNationalityOther.Text = .Rows(0).Item("CNATIONALITYOTHERS").ToString.Trim
                        lousrClientDetails.leOccupation.EditValue = .Rows(0).Item("COCCUPATIONCODE").ToString.Trim
                        lousrClientDetails.leOccupation.Text = .Rows(0).Item("COCCUPATIONCODE").ToString.Trim
                        lousrClientDetails.ctxtOccupationOther.Text = .Rows(0).Item("COCCUPATIONOTHERS").ToString.Trim

                        ' The father-or-spouse prefix and flag are trimmed in SQL only in the
                        ' update-table query. The ToString.Trim here covers the master-table query
                        ' as well.
                        lousrClientDetails.lefatherprefix.EditValue = .Rows(0).Item("CFATHERORSPOUSEPREFIX").ToString.Trim
                        lousrClientDetails.lefatherprefix.Text = .Rows(0).Item("CFATHERORSPOUSEPREFIX").ToString.Trim

                        lousrClientDetails.lefatherspouse.EditValue = .Rows(0).Item("CFATHERSPOUSEFLAG").ToString.Trim
                        lousrClientDetails.lefatherspouse.Text = .Rows(0).Item("CFATHERSPOUSEFLAG").ToString.Trim
                        lousrClientDetails.ctxtFatherHusbandname.Text = .Rows(0).Item("CFATHERHUSBANDNAME").ToString.Trim
                        lousrClientDetails.ctxtNameasperpan.Text = .Rows(0).Item("CNAMEASPERPAN").ToString.Trim

                        ' The KAF flag and KRA status come from tblstockspecific in the master
                        ' query and from tblcldetailsupdated in the update query. Both queries
                        ' give them the same column names.
                        lousrClientDetails.lestockkaf.EditValue = .Rows(0).Item("CKAFFLAG").ToString.Trim
                        lousrClientDetails.lestockkaf.Text = .Rows(0).Item("CKAFFLAG").ToString.Trim
                        lousrClientDetails.lestockkrastatus.EditValue = .Rows(0).Item("CSTOCKKRASTATUS").ToString.Trim
                        lousrClientDetails.lestockkrastatus.Text = .Rows(0).Item("CSTOCKKRASTATUS").ToString.Trim
                        ' The KRA date reaches the editor as DD/MM/YYYY text, not as a Date. An
                        ' empty string is passed when the date is null.
                        lousrClientDetails.ddpstockkradate.EditValue = .Rows(0).Item("CSTOCKKRADATE").ToString.Trim

                    End If

                End If
            End With

        Catch ex As Exception
            ' Any failure in the queries or while filling controls is passed to CatchOperations.
            ' Controls filled before the failure keep their new values.
            CatchOperations(ex, Nothing)
        End Try

    End Sub

End Class
