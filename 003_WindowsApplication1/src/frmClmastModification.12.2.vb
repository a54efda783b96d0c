' Loads the bank, DP, proxy and nominee details of the client being modified into the form's user
' controls. Each loader picks its source the same way: a Branch login with mCucat "I" reads the
' live LD tables, and any other case reads the "updated" tables for CurrentTransNumber. Each
' result is kept in a form-level DataTable and fetched only while that field is Nothing, so a
' reload needs the field cleared first. When a loader finds nothing, or finds no POA or proxy, it
' raises poachkentry or proxychkentry and enables and ticks chkCheckEntry. Option Compare Text
' makes every "=" and "<>" string test below case-insensitive.
Option Compare Text

Imports WindowsApplication1.ModuleFunctions


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Fills the bank grid. It queries the source for the current login and client category, falls
    ''' back to one blank placeholder row when nothing is found, and then sets up the grid's lookup
    ''' editors.
    ''' </summary>
    Private Sub showbankdetails()
        Dim sSql As String = ""
        Dim sStat As String = ""
        Try

            ' Because of Option Compare Text, a login type of "BRANCH" or "branch" also takes the
            ' live-table path. And evaluates both operands.
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                sSql = ""
                sSql &= " select CBANKCODE  ,CBANKNAME,CBANKACCOUNTNUMBER,NBANKACCOUNTTYPE,CBRANCHCODE,"
                ' In the live table the default flag is derived from the row's transaction number.
                ' A row with NTRANNUMBER 1 shows 'Y' and every other row shows 'N'.
                sSql &= " CBANKMICRCODE,CRTGSNAME,CIFSCCODE,trim(CDEFAULTMODE) as CDEFAULTMODE, NPRODUCTCODE , CPOAGIVEN , CWMSFIELD , case when TBLLDCLBANKDETAILS.NTRANNUMBER = 1 then 'Y' else 'N' end as ""CDEFAULTFLAG""  , CNACHUMRN from tblldclbankdetails"
                sSql &= " where ncommonclientnumber = " & CurrentCommonClientNumber
                ' Embedded quotes are doubled so the firm number stays one SQL literal: A'B
                ' becomes 'A''B'.
                sSql &= " and cfirmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                ' The query runs only when no table is cached yet. A table loaded by an earlier
                ' call is reused even though sSql was rebuilt.
                If mobankdetailsdatatable Is Nothing Then
                    mobankdetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sStat)
                End If

            Else
                sSql = ""
                sSql = ""
                ' rpad pads the bank name with spaces to 30 characters, or truncates it to that
                ' length.
                sSql &= " select CBANKCODE  ,rpad(CBANKNAME,30,' ')  as CBANKNAME,CBANKACCOUNTNUMBER,NBANKACCOUNTTYPE,CBRANCHCODE,"
                ' The updated table stores the default as 1 or other values, and this maps it to
                ' the same 'Y'/'N' text the live path produces.
                sSql &= " CBANKMICRCODE,CRTGSNAME,CIFSCCODE , trim(CDEFAULTMODE) as CDEFAULTMODE , NPRODUCTCODE, CPOAGIVEN ,CWMSFIELD , case when CDEFAULTFLAG = 1 then 'Y' else 'N' end as ""CDEFAULTFLAG""  , CNACHUMRN  from  tblclbankupdated"
                sSql &= " where ncommonclientnumber = " & CurrentCommonClientNumber
                sSql &= " and NTRANNUMBER = " & CurrentTransNumber
                sSql &= "and cfirmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                If mobankdetailsdatatable Is Nothing Then
                    mobankdetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sStat)
                End If

            End If

            With mobankdetailsdatatable
                ' Binding goes ahead only when rows exist. Otherwise the cached table is dropped
                ' and replaced by a placeholder, so a later call queries the database again.
                If .Rows.Count > 0 Then
                    lousrBankDetails.grConBankDetails.DataSource = mobankdetailsdatatable
                    ' The bank code column stays in the data source but is hidden from the user.
                    lousrBankDetails.grvwldbankdetails.Columns("CBANKCODE").Visible = False


                Else
                    Me.mobankdetailsdatatable = Nothing
                    sSql = ""
                    ' Builds one blank row from DUAL with the same column names. This gives the
                    ' grid an editable line whose default mode is 'Cheque', whose flags are 'N'
                    ' and whose product code is 0.
                    sSql = " SELECT ' ' AS CBANKCODE , rpad(' ',30,' ') AS ""CBANKNAME"",' ' as ""CBANKACCOUNTNUMBER"", "
                    sSql &= " ' ' as ""NBANKACCOUNTTYPE"",' ' as ""CBRANCHCODE"", ' ' as ""CBANKMICRCODE"" ,  "
                    sSql &= " ' ' as ""CRTGSNAME"", ' ' as ""CIFSCCODE"",'Cheque'  as ""CDEFAULTMODE"", 0 as ""NPRODUCTCODE"",'N'  AS ""CPOAGIVEN"", "
                    sSql &= " 'N' as ""CWMSFIELD"", 'N' as ""CDEFAULTFLAG"" "
                    sSql &= " FROM DUAL "
                    mobankdetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sStat)
                    lousrBankDetails.grConBankDetails.DataSource = mobankdetailsdatatable
                    lousrBankDetails.grvwldbankdetails.Columns("CBANKCODE").Visible = False

                End If
                ' The lookups are configured after the data source is bound, on both paths. Bank
                ' name, product and default-mode lookups are scoped to CurrentFirmNumber, and
                ' account type is given a blank.
                lousrBankDetails.SetRepoGridLookupEdit("Repoleldbankname", CurrentFirmNumber, "N")
                lousrBankDetails.SetRepoGridLookupEdit("Repoleldbankactype", " ", "N")
                lousrBankDetails.SetRepoGridLookupEdit("Repoleldproddesc", CurrentFirmNumber, "N")

                lousrBankDetails.SetRepoGridLookupEdit("Repoleldbankdefaultmode", CurrentFirmNumber, "N")
            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the DP grid and decides whether check entry must be forced. Check entry is forced when
    ''' no loaded DP row has POA given.
    ''' </summary>
    Private Sub showdpdetails()
        Dim sSql As String = ""
        Dim sStat As String = ""
        Dim lotempdpdatatable As DataTable = Nothing
        Dim mcdefault As String
        Dim i As Int32
        Try


            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                sSql = ""
                ' This is a separate existence check for any live DP row with POA given. It sets
                ' poaExist when one exists and poachkentry "Y" otherwise. The check is not
                ' filtered by firm or delete flag.
                sSql &= "select ncommonclientnumber from tblLDClDpDetails "
                sSql &= "where tblLDClDpDetails.ncommonclientnumber = " & CurrentCommonClientNumber & " and cpoagiven = 'Y' "
                lotempdpdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sStat)
                If lotempdpdatatable.Rows.Count > 0 Then
                    poaExist = True
                Else
                    poachkentry = "Y"
                End If

                sSql = ""

                sSql &= " Select tblLDClDpDetails.cdpcode,tblLDClDpDetails.cdpid,tblLDClDpDetails.cbenificiaryaccount,tblLDClDpDetails.cexchangecode,tblLDClDpDetails.cbenaccount,"
                sSql &= " tblLDClDpDetails.cpoagiven,tblLDClDpDetails.crestrict,tblLDClDpDetails.NPRODUCTIONCODE,tblLDClDpDetails.cmarginbenifit, "
                sSql &= " cdeleteflag  AS ""CDELETEFLAG"", tblLDClDpDetails.NTRANNUMBER as ""NTRANNUMBER"" , tblldcldpdetails.cdefault as ""CDEFAULT"" "
                ' COLDRECORD is fixed to 'Y', so every row from the live table is marked as an
                ' existing record.
                sSql &= " ,tblLDClDpDetails.CWMSField as ""CWMSFIELD"", tblLDClDpDetails.Cdprecoveryflag AS ""CDPRECOVERYFLAG"" , tblLDClDpDetails.DDPRECOVERYDATE ,'Y' as COLDRECORD  "

                ' The product information table is read through the cmldlink database link. The
                ' join keeps only DP rows whose production code matches a product of the same
                ' firm.
                sSql &= " from tblLDClDpDetails,ldbo.tblproductinformation@cmldlink "
                sSql &= " where ncommonclientnumber = " & CurrentCommonClientNumber
                sSql &= " and tblLDClDpDetails.nproductioncode=ldbo.tblproductinformation.nproductcode "
                sSql &= " and ldbo.tblproductinformation.cfirmnumber='" & Replace(CurrentFirmNumber, "'", "''") & "'  "
                sSql &= " and tblLDClDpDetails.cfirmnumber='" & Replace(CurrentFirmNumber, "'", "''") & "'  "
                sSql &= " and tblLDClDpDetails.cdeleteflag<>'Y' "
                ' Default rows sort first, because 'Y' sorts above 'N' in descending order, and
                ' then by transaction number.
                sSql &= " order by tblLDClDpDetails.Cdefault desc,NTRANNUMBER "
                If modpdetailsdatatable Is Nothing Then
                    modpdetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sStat)
                End If
            Else
                sSql = ""
                sSql = ""
                ' cdefaultflag is aliased to CDEFAULT so both sources give the grid the same
                ' column names.
                sSql &= " select ntrannumber,ncommonclientnumber,cdpcode,cdpid,cdefaultflag as CDEFAULT,cdeleteflag as cdeleteflag ,cfirmnumber,cnewrec,"
                sSql &= " cbenificiaryaccount , cexchangecode,cbenaccount,cpoagiven,crestrict,cmarginbenifit,cwmsfield,nproductioncode,CDPRECOVERYFLAG,DDPRECOVERYDATE,COLDRECORD from  tblcldpupdated "
                sSql &= " where ncommonclientnumber = " & CurrentCommonClientNumber
                sSql &= " and NTRANNUMBER = " & CurrentTransNumber
                sSql &= "and cfirmnumber = '" & Replace(CurrentFirmNumber, "'", "''") & "' "
                If modpdetailsdatatable Is Nothing Then
                    modpdetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sStat)
                End If

            End If
            With modpdetailsdatatable
                ' mcdefault ends as "Y" only if at least one grid row has POA given.
                mcdefault = "N"
                If .Rows.Count > 0 Then
                    ' The grid layout is applied before the data source is assigned.
                    lousrDpDetails.setLDGrids("LDDPDETAILS")
                    lousrDpDetails.grConDpDetails.DataSource = modpdetailsdatatable

                    ' The scan reads rows through the grid view rather than the DataTable, so it
                    ' sees the rows the view currently exposes. It stops at the first 'Y'.
                    For i = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                        If (lousrDpDetails.grVwdpdetails.GetRowCellValue(i, "CPOAGIVEN")).ToString.Trim = "Y" Then
                            mcdefault = "Y"
                            Exit For
                        End If
                    Next i
                Else
                    ' With no rows the layout is still applied but no data source is assigned, and
                    ' mcdefault stays "N".
                    lousrDpDetails.setLDGrids("LDDPDETAILS")

                End If

                ' For example, two DP rows whose CPOAGIVEN are both 'N', or no rows at all, leave
                ' mcdefault at "N". Check entry is then enabled and ticked.
                If mcdefault = "N" Then
                    poachkentry = "Y"
                    chkCheckEntry.Enabled = True
                    chkCheckEntry.Checked = True
                End If


                ' Exchange, Y/N and check lookups get a blank parameter, and only the product
                ' lookup is scoped to the firm.
                lousrDpDetails.SetRepoGridLookupEdit("Repolelddpexch", " ", "N")
                lousrDpDetails.SetRepoGridLookupEdit("Repoleldbankproddesc", CurrentFirmNumber, "N")
                lousrDpDetails.SetRepoGridLookupEdit("repoleYorN", " ", "N")

                lousrDpDetails.SetRepoGridLookupEdit("repochkld", " ", "N")



            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the first proxy row into the proxy detail controls, or forces check entry when no
    ''' proxy row exists.
    ''' </summary>
    Private Sub showproxydetails()
        Dim sSql As String = ""
        Dim sstat As String = ""
        Try
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                sSql = ""
                ' decode turns the stored gender code into a word. M, F and O become MALE, FEMALE
                ' and OTHERS, and any other value becomes a single space.
                sSql &= " Select CPROXYREFNO,CPROXYNAME,CPROXYRELATION,decode(CPROXYGENDER,'M','MALE','F','FEMALE','O','OTHERS',' ') as CPROXYGENDER,CPROXYPAN,"
                sSql &= " CPROXYCONTACT,CPROXYDOB,CPROXYADDRESS1,CPROXYADDRESS2,CPROXYADDRESS3,CPROXYSTATE,"
                ' The live proxy query is filtered only by client number. No firm or transaction
                ' filter is applied.
                sSql &= " CPROXYCITY,CPROXYCOUNTRY,CPROXYPINCODE from tblstockspecific"
                sSql &= " where ncommonclientnumber = " & CurrentCommonClientNumber
                If moproxydetailsdatatable Is Nothing Then
                    moproxydetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sstat)
                End If
            Else
                sSql = ""
                sSql &= " Select CPROXYREFNO,CPROXYNAME,CPROXYRELATION,decode(CPROXYGENDER,'M','MALE','F','FEMALE','O','OTHERS',' ') as CPROXYGENDER,CPROXYPAN,"
                sSql &= " CPROXYCONTACT,CPROXYDOB,CPROXYADDRESS1,CPROXYADDRESS2,CPROXYADDRESS3,CPROXYSTATE,"
                sSql &= " CPROXYCITY,CPROXYCOUNTRY,CPROXYPINCODE from tblclproxyupdated"
                sSql &= " where ncommonclientnumber = " & CurrentCommonClientNumber
                If moproxydetailsdatatable Is Nothing Then
                    moproxydetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sstat)
                End If

            End If

            With moproxydetailsdatatable

                ' Only row 0 is used, even if the query returns more rows.
                If .Rows.Count > 0 Then
                    ' The name box is tested before row 0 is copied into it below. The result
                    ' therefore depends on what the control held before this call, and the test
                    ' applies only to Branch logins.
                    If gLoginType.ToString.Trim = "Branch" Then
                        If lousrproxyDetails.ctxtproxyname.Text.ToString.Trim <> "" Then
                            proxyExist = True
                        Else
                            proxychkentry = "Y"
                            chkCheckEntry.Enabled = True
                            chkCheckEntry.Checked = True
                        End If
                    End If
                    lousrproxyDetails.ctxtproxyrefno.Text = .Rows(0)("CPROXYREFNO").ToString.Trim
                    lousrproxyDetails.ctxtproxyname.Text = .Rows(0)("CPROXYNAME").ToString.Trim
                    lousrproxyDetails.leProxyRelation.Text = .Rows(0)("CPROXYRELATION").ToString.Trim
                    lousrproxyDetails.ctxtproxyaddress1.Text = .Rows(0)("CPROXYADDRESS1").ToString.Trim
                    lousrproxyDetails.ctxtproxyaddress2.Text = .Rows(0)("CPROXYADDRESS2").ToString.Trim
                    lousrproxyDetails.ctxtproxyaddress3.Text = .Rows(0)("CPROXYADDRESS3").ToString.Trim
                    lousrproxyDetails.ctxtproxycity.Text = .Rows(0)("CPROXYCITY").ToString.Trim
                    lousrproxyDetails.leproxystate.Text = .Rows(0)("CPROXYSTATE").ToString.Trim
                    lousrproxyDetails.ctxtproxycountry.Text = .Rows(0)("CPROXYCOUNTRY").ToString.Trim
                    lousrproxyDetails.ctxtproxypin.Text = .Rows(0)("CPROXYPINCODE").ToString.Trim
                    lousrproxyDetails.ctxtproxycontact.Text = .Rows(0)("CPROXYCONTACT").ToString.Trim
                    lousrproxyDetails.ctxtproxypan.Text = .Rows(0)("CPROXYPAN").ToString.Trim

                    ' The decoded gender word is assigned both as EditValue and as Text, so the
                    ' lookup shows it even if it is not among the lookup's keys.
                    lousrproxyDetails.leproxygender.EditValue = .Rows(0)("CPROXYGENDER").ToString.Trim
                    lousrproxyDetails.leproxygender.Text = .Rows(0)("CPROXYGENDER").ToString.Trim
                    ' DOB is set only when a value is present. CType converts the text with the
                    ' current culture, and the date is then shown in the short-date format.
                    If .Rows(0)("CPROXYDOB").ToString.Trim <> "" Then
                        lousrproxyDetails.ddpproxydob.Text = FormatDateTime(CType(.Rows(0)("CPROXYDOB").ToString.Trim, Date), DateFormat.ShortDate)
                    End If
                Else
                    ' With no proxy row, proxychkentry is raised and check entry is enabled and
                    ' ticked.
                    proxychkentry = "Y"
                    chkCheckEntry.Enabled = True
                    chkCheckEntry.Checked = True
                End If


            End With

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the first nominee and guardian row into the nominee controls. Both dates are parsed
    ''' day first.
    ''' </summary>
    Private Sub showNomineedetails()
        Dim sSql As String = ""
        Dim sstat As String = ""

        Try
            If gLoginType.ToString.Trim = "Branch" And mCucat = "I" Then
                sSql = ""
                sSql &= " Select  tblldclnominee.cnameofnominee as cnomineename,"
                ' Dates come back as DD/MM/YYYY text and are read back day first below.
                sSql &= " tblldclnominee.crelationship as cnmrelationship, tblldclnominee.cpannumber as cnmpannumber, to_char(tblldclnominee.ddateofbirth,'DD/MM/YYYY') as dnmdateofbirth, "
                sSql &= " tblldclnominee.caddress1 as cnmaddress1, tblldclnominee.caddress2 as cnmaddress2, tblldclnominee.caddress3 as cnmaddress3, tblldclnominee.ccity as cnmcity, tblldclnominee.cstate as cnmstate, "
                sSql &= " tblldclnominee.npincode as nnmpincode, tblldclnominee.ccountry as cnmcountry, tblldclnominee.ctelephone1 as cnmtelephone1 , tblldclnominee.cfaxnumber as cnmfaxnumber, tblldclnominee.cmobile as cnmmobile , tblldclnominee.nminorflag  as nminorflag , "
                sSql &= " tblldclguardian.cnameofguardian as cguardianname ,tblldclguardian.cpannumber as cgurpannumber  ,TO_CHAR(tblldclguardian.ddateofbirth,'DD/MM/YYYY') as dgurdateofbirth , "
                sSql &= " tblldclguardian.caddress1 as cguraddress1 ,tblldclguardian.caddress2 as cguraddress2,tblldclguardian.caddress3 as cguraddress3 , "
                sSql &= " tblldclguardian.ccity as cgurcity ,tblldclguardian.cstate as cgurstate ,tblldclguardian.npincode as ngurpincode , "
                sSql &= " tblldclguardian.ccountry as cgurcountry,tblldclguardian.ctelephone1 as cgurtelephone1 ,tblldclguardian.cfaxnumber as cgurfaxnumber,tblldclguardian.cmobile as cgurmobile "
                ' The (+) outer joins start from tblclmast. A client without a nominee or guardian
                ' still returns one row with null nominee and guardian columns.
                sSql &= " from tblclmast ,tblldclnominee , tblldclguardian "
                sSql &= " where tblclmast.ncommonclientnumber = tblldclnominee.ncommonclientnumber(+) "
                sSql &= " and tblclmast.ncommonclientnumber = tblldclguardian.ncommonclientnumber(+) "
                sSql &= " and tblclmast.ncommonclientnumber = " & CurrentCommonClientNumber

                If monomineedetailsdatatable Is Nothing Then
                    monomineedetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sstat)
                End If
            Else
                sSql = ""
                ' The updated table holds nominee and guardian data in the same row, aliased to
                ' the column names the live query produces.
                sSql &= " select nominee.cnomineename,nominee.cnomineeflag,nominee.cnmrelationship,nominee.cnmpannumber,TO_CHAR(nominee.dnmdateofbirth,'DD/MM/YYYY') AS dnmdateofbirth ,"
                sSql &= " nominee.cnmaddress1,nominee.cnmaddress2,nominee.cnmaddress3,nominee.cnmcity,nominee.cnmstate,"
                sSql &= " nominee.nnmpincode,nominee.cnmcountry,nominee.cnmtelephone1,nominee.cnmfaxnumber,nominee.cnmmobile,"
                sSql &= " nominee.nminorflag,nominee.cnomineeemail,nominee.cguardianflag,nominee.cguardianname,nominee.cgurrelationship,"
                sSql &= " nominee.cgurpannumber,TO_CHAR(nominee.dgurdateofbirth,'DD/MM/YYYY') AS dgurdateofbirth ,nominee.cguraddress1,nominee.cguraddress2,nominee.cguraddress3,"
                sSql &= " nominee.cgurcity,nominee.cgurstate,nominee.ngurpincode,nominee.cgurcountry,nominee.cgurtelephone1,"
                sSql &= " nominee.cgurfaxnumber,nominee.cgurmobile from tblclnomineeupdated nominee "
                sSql &= "  where ncommonclientnumber = " & CurrentCommonClientNumber
                sSql &= " and NTRANNUMBER = " & CurrentTransNumber
                If monomineedetailsdatatable Is Nothing Then
                    monomineedetailsdatatable = ModDataCall.LD_DataTable(sSql, gcUserId, gcUserPass, gcDataString(0), sstat)
                End If

            End If
            With monomineedetailsdatatable
                ' When no row exists, the controls keep whatever they held before.
                If .Rows.Count > 0 Then


                    lousrNomineeDetails.ctxtNomName.Text = .Rows(0)("CNOMINEENAME").ToString.Trim
                    lousrNomineeDetails.ctxtNomRelation.Text = .Rows(0)("CNMRELATIONSHIP").ToString.Trim
                    lousrNomineeDetails.ctxtNomPan.Text = .Rows(0)("CNMPANNUMBER").ToString.Trim
                    ' A null date comes back as DBNull, and its ToString is empty, so the date box
                    ' is cleared instead of being parsed.
                    If .Rows(0)("DNMDATEOFBIRTH").ToString.Trim = "" Then
                        lousrNomineeDetails.ddpNomDOB.Text = ""
                    Else
                        ' The date is parsed exactly with the invariant culture, so "05/03/1990"
                        ' becomes 5 March 1990 whatever the machine's regional settings are.
                        lousrNomineeDetails.ddpNomDOB.DateTime = Date.ParseExact(.Rows(0)("DNMDATEOFBIRTH").ToString.Trim, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    lousrNomineeDetails.ctxtNomAdd1.Text = .Rows(0)("CNMADDRESS1").ToString.Trim
                    lousrNomineeDetails.ctxtNomAdd2.Text = .Rows(0)("CNMADDRESS2").ToString.Trim
                    lousrNomineeDetails.ctxtNomAdd3.Text = .Rows(0)("CNMADDRESS3").ToString.Trim
                    lousrNomineeDetails.ctxtNomCity.Text = .Rows(0)("CNMCITY").ToString.Trim
                    lousrNomineeDetails.lenomstate.Text = .Rows(0)("CNMSTATE").ToString.Trim
                    lousrNomineeDetails.ctxtNomCountry.Text = .Rows(0)("CNMCOUNTRY").ToString.Trim
                    lousrNomineeDetails.ntxtNomPinCode.Text = .Rows(0)("NNMPINCODE").ToString.Trim
                    lousrNomineeDetails.cTxtNomineeFax.Text = .Rows(0)("CNMFAXNUMBER").ToString.Trim
                    lousrNomineeDetails.ntxtNomResNo.Text = .Rows(0)("CNMTELEPHONE1").ToString.Trim
                    lousrNomineeDetails.ntxtNomMobNo.Text = .Rows(0)("CNMMOBILE").ToString.Trim
                    ' A minor flag of "1" ticks the minor box and enables the guardian group, and
                    ' any other value disables that group. In both cases the box itself is
                    ' disabled, so it cannot be toggled here.
                    If .Rows(0)("NMINORFLAG").ToString.Trim = "1" Then
                        lousrNomineeDetails.chkIsMinor.Checked = True
                        lousrNomineeDetails.chkIsMinor.Enabled = False
                        lousrNomineeDetails.LayoutControlGroup3.Enabled = True
                    Else
                        lousrNomineeDetails.chkIsMinor.Checked = False
                        lousrNomineeDetails.chkIsMinor.Enabled = False
                        lousrNomineeDetails.LayoutControlGroup3.Enabled = False

                    End If
                    ' Guardian fields are filled whatever the minor flag says, even when their
                    ' layout group is disabled.
                    lousrNomineeDetails.ctxtGuarName.Text = .Rows(0)("CGUARDIANNAME").ToString.Trim
                    lousrNomineeDetails.ctxtGuarPan.Text = .Rows(0)("CGURPANNUMBER").ToString.Trim
                    If .Rows(0)("DGURDATEOFBIRTH").ToString.Trim = "" Then
                        lousrNomineeDetails.ddpGuarDOB.Text = ""
                    Else
                        lousrNomineeDetails.ddpGuarDOB.DateTime = Date.ParseExact(.Rows(0)("DGURDATEOFBIRTH").ToString.Trim, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    lousrNomineeDetails.ctxtGuarAdd1.Text = .Rows(0)("CGURADDRESS1").ToString.Trim
                    lousrNomineeDetails.ctxtGuarAdd2.Text = .Rows(0)("CGURADDRESS2").ToString.Trim
                    lousrNomineeDetails.ctxtGuarAdd3.Text = .Rows(0)("CGURADDRESS3").ToString.Trim
                    lousrNomineeDetails.ctxtGuarCity.Text = .Rows(0)("CGURCITY").ToString.Trim
                    lousrNomineeDetails.legurnomstate.Text = .Rows(0)("CGURSTATE").ToString.Trim
                    lousrNomineeDetails.ctxtGuarCountry.Text = .Rows(0)("CGURCOUNTRY").ToString.Trim
                    lousrNomineeDetails.ntxtGuarPinCode.Text = .Rows(0)("NGURPINCODE").ToString.Trim
                    lousrNomineeDetails.ntxtGuarResNo.Text = .Rows(0)("CGURTELEPHONE1").ToString.Trim
                    lousrNomineeDetails.ntxtGuarFaxNo.Text = .Rows(0)("CGURFAXNUMBER").ToString.Trim
                    lousrNomineeDetails.ntxtGuarMobNo.Text = .Rows(0)("CGURMOBILE").ToString.Trim


                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
