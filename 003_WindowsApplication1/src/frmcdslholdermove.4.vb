' Resets the CDSL details user control to a blank state and reloads the fee-details grid from the
' database. The form calls clearCDSLScreens, which works through the child control's sections one
' after another: the main grids, nominees and their guardians, the address blocks, bank, guardian,
' POA and the PMS fields. The one member field, dtCDSLFeeDetails, is set to Nothing and then
' refilled by a query only when the fee grid view has no rows. Option Compare Text makes every
' plain string comparison in this class case-insensitive, including the database-type check that
' chooses whether the query is encrypted.
Option Compare Text
Imports System.IO
Imports System.IO.Compression
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.Json
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraSpellChecker.Native
Imports LdSchil.clsPublic

Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports WindowsApplication1.clscdsltpusers
Imports WindowsApplication1.UsrCDSLNomineeMod
Partial Public Class frmcdslholdermove
    Inherits XtraForm

#Region "Declaration"
    ''' <summary>
    ''' Holds the fee-details table bound to grConcdslfeesdetails through its DefaultView.
    ''' clearCDSLScreens discards it, and it is reloaded only when the fee grid view is empty, so it
    ''' can stay Nothing after the method returns.
    ''' </summary>
    Private dtCDSLFeeDetails As DataTable

#End Region

    ''' <summary>
    ''' Clears every section of loUsrCDSLDetails in order, then reloads fee details. Text boxes are
    ''' set to an empty string, check boxes to CheckState.Unchecked, and grids are unbound by
    ''' setting DataSource to Nothing. A field added to the user control must also be added here, or
    ''' its value from the previous record will remain on screen.
    ''' </summary>
    Private Sub clearCDSLScreens()
        ' The UCC grid is unbound before the shared grid setup call, so that call never works
        ' against rows from the previous record.
        loUsrCDSLDetails.grconUCCDetails.DataSource = Nothing
        ' Grid setup is handed to setCDSLGrids; the work it does on the grids is not part of this
        ' method.
        setCDSLGrids("")
        'CDSL Retail
        loUsrCDSLDetails.cmbcdslbsdaflag.Text = ""
        'CDSL Nominee Details
        loUsrCDSLDetails.grconcdslnominee.DataSource = Nothing
        ' Both nominee grids, the nominee grid and the nominee guardian grid, are unbound before
        ' their edit fields are blanked, so no grid row is left pointing at data that is being
        ' cleared.
        loUsrCDSLDetails.grconcdslnmguardian.DataSource = Nothing

        ' The first-nominee block below follows a fixed order: name, address, country, dates and
        ' minor flag, identifiers, contact details, relation, share details, status and identity
        ' documents. The second and third nominee blocks, and each guardian block, repeat the same
        ' order.
        loUsrCDSLDetails.ctxtcdslnomineefirstname.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineemiddlename.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineelastname.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineeaddress1.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineeaddress2.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineeaddress3.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineecity.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineestate.Text = ""
        ' Lookup editors get both EditValue and Text reset, which clears the stored key and the
        ' displayed text together. If only one were cleared, the other could still show or hold
        ' the old country.
        loUsrCDSLDetails.lecdslnomineecountry.EditValue = ""
        loUsrCDSLDetails.lecdslnomineecountry.Text = ""

        ' Date editors are cleared through Text, not through a date value, so the field is left
        ' empty rather than showing a default date.
        loUsrCDSLDetails.ddpcdslnomineedob.Text = ""
        ' The minor flag is forced to Unchecked. The guardian fields further down are then blank
        ' as well, so no minor-nominee state carries over to the next record.
        loUsrCDSLDetails.chkcdslnomineeminorflag.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.ddpcdslnomineesetupdt.Text = ""

        ' Properties.AccessibleDescription on the PAN and email editors is reset as well as their
        ' Text. Whatever the control keeps in that property for the previous record does not carry
        ' over.
        loUsrCDSLDetails.ctxtcdslnomineepan.Properties.AccessibleDescription = ""

        loUsrCDSLDetails.ctxtcdslnomineepan.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineepin.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineeEmail.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdslnomineeEmail.Text = ""

        loUsrCDSLDetails.ctxtcdslnomineePhone.Text = ""
        loUsrCDSLDetails.ctxtcdslnomfaxno.Text = ""
        loUsrCDSLDetails.ctxtcdslnomISDno.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineeRelId.Text = ""
        loUsrCDSLDetails.ctxtcdslnomineeuid.Text = ""
        ' The relation, residual-flag and status lookups get the same two-property reset as the
        ' country lookup, key first and then display text.
        loUsrCDSLDetails.lecdslnomrelation.EditValue = ""
        loUsrCDSLDetails.lecdslnomrelation.Text = ""
        loUsrCDSLDetails.chkcdslnomuidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.lecdslnomresidualflag.EditValue = ""
        loUsrCDSLDetails.lecdslnomresidualflag.Text = ""
        ' The percentage-of-shares text is cleared as plain text, with no numeric default, so an
        ' empty box here means no value and not zero.
        loUsrCDSLDetails.ctxtcdslnomperofshares.Text = ""
        loUsrCDSLDetails.lecdslnomstatus.EditValue = ""
        loUsrCDSLDetails.lecdslnomstatus.Text = ""

        loUsrCDSLDetails.ctxtcdslnomReasoncode.Text = ""
        loUsrCDSLDetails.ctxtNomDrivingLic.Text = ""
        loUsrCDSLDetails.ctxtNomPassportOCI.Text = ""
        loUsrCDSLDetails.Ctxtcdslnomotherrelation.Text = ""

        'CDSL Nominee Guardian Details
        loUsrCDSLDetails.ctxtcdslnmguardianfirstname.Text = ""
        ' The first nominee's guardian block mirrors the nominee block field for field, including
        ' the AccessibleDescription reset on PAN and email.
        loUsrCDSLDetails.ctxtcdslnmguardianmiddlename.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianlastname.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianaddress1.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianaddress2.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianaddress3.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardiancity.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianstate.Text = ""
        loUsrCDSLDetails.lecdslnmguardiancountry.EditValue = ""
        loUsrCDSLDetails.lecdslnmguardiancountry.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianpan.Properties.AccessibleDescription = ""

        loUsrCDSLDetails.ctxtcdslnmguardianpan.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguardianpin.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguaremail.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdslnmguaremail.Text = ""

        loUsrCDSLDetails.ctxtcdslNomGuarPhone.Text = ""
        loUsrCDSLDetails.ctxtcdslnmguarfax.Text = ""
        loUsrCDSLDetails.ctxtcdslNomGuarIsdno1.Text = ""
        loUsrCDSLDetails.ctxtcdslnomgurRelId.Text = ""
        loUsrCDSLDetails.ctxtcdslnomguruid.Text = ""
        loUsrCDSLDetails.lecdslgurrelation.EditValue = ""
        loUsrCDSLDetails.lecdslgurrelation.Text = ""
        loUsrCDSLDetails.chkcdslnmguaruidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.lecdslgurresidualflag.EditValue = ""
        loUsrCDSLDetails.lecdslgurresidualflag.Text = ""
        loUsrCDSLDetails.ctxtcdslgurperofshares.Text = ""
        loUsrCDSLDetails.lecdslnmguarstatus.EditValue = ""
        loUsrCDSLDetails.lecdslnmguarstatus.Text = ""

        loUsrCDSLDetails.ctxtcdslnmguarReasoncode.Text = ""

        ' The second nominee block follows the same order as the first. Its controls use the
        ' 2nd/sh naming, and each one must be cleared here on its own.
        loUsrCDSLDetails.ctxtcdsl2ndnomfirstname.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnommiddlename.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomlastname.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomaddress1.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomaddress2.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomaddress3.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomcity.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomstate.Text = ""
        loUsrCDSLDetails.lecdsl2ndnomcountry.EditValue = ""
        loUsrCDSLDetails.lecdsl2ndnomcountry.Text = ""

        loUsrCDSLDetails.ddpcdsl2ndnomdob.Text = ""
        loUsrCDSLDetails.chkcdsl2ndnomminor.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.ddpcdsl2ndnomsetupdt.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnompan.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl2ndnompan.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnompin.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomEmail.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomEmail.Text = ""

        loUsrCDSLDetails.ctxtcdsl2ndnomPhone.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomFax.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomIsdno.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomRelId.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomuid.Text = ""
        loUsrCDSLDetails.lecdslshnomrelation.EditValue = ""
        loUsrCDSLDetails.lecdslshnomrelation.Text = ""
        loUsrCDSLDetails.chkcdsl2ndnomuidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.lecdslshnomresidualflag.EditValue = ""
        loUsrCDSLDetails.lecdslshnomresidualflag.Text = ""

        loUsrCDSLDetails.ctxtcdslshnomperofshares.Text = ""

        loUsrCDSLDetails.lecdsl2nmstatus.EditValue = ""
        loUsrCDSLDetails.lecdsl2nmstatus.Text = ""

        loUsrCDSLDetails.ctxtcdsl2ndnomReasoncode.Text = ""
        loUsrCDSLDetails.Ctxt2ndNomDrivingLic.Text = ""
        loUsrCDSLDetails.Ctxt2ndNomPassportOCI.Text = ""
        loUsrCDSLDetails.ctxt2ndNomOtherRelation.Text = ""
        'CDSL 2nd Nominee Guardian Details
        loUsrCDSLDetails.ctxtcdsl2ndnmguarfirstname.Text = ""
        ' The second nominee's guardian fields are cleared in the same order as the first
        ' guardian's, ending with the reason code.
        loUsrCDSLDetails.ctxtcdsl2ndnmguarmiddlename.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguarlastname.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress3.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguarcity.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate.Text = ""
        loUsrCDSLDetails.lecdsl2ndnmguarcountry.EditValue = ""
        loUsrCDSLDetails.lecdsl2ndnmguarcountry.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguarpan.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguarpan.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguarpin.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomgurEmail.Properties.AccessibleDescription = ""

        loUsrCDSLDetails.ctxtcdsl2ndnomgurEmail.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomgurphone.Text = ""

        loUsrCDSLDetails.ctxtcdsl2ndnomgurFax.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomgurisdno.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomgurRelId.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnomguruid.Text = ""
        loUsrCDSLDetails.lecdslshgurrelation.EditValue = ""
        loUsrCDSLDetails.lecdslshgurrelation.Text = ""
        loUsrCDSLDetails.CHKcdsl2ndnmguruidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.lecdslshgurresidualflag.EditValue = ""
        loUsrCDSLDetails.lecdslshgurresidualflag.Text = ""
        loUsrCDSLDetails.ctxtcdslshgurperofshares.Text = ""
        loUsrCDSLDetails.lecdsl2ndnmguarstatus.EditValue = ""
        loUsrCDSLDetails.lecdsl2ndnmguarstatus.Text = ""
        loUsrCDSLDetails.ctxtcdsl2ndnmguarReasoncode.Text = ""
        'CDSL 3rd Nominee Details
        loUsrCDSLDetails.ctxtcdsl3rdnomfirstname.Text = ""
        ' The third nominee block repeats the pattern with the 3rd/th control names, covering
        ' identity documents and the other-relation text.
        loUsrCDSLDetails.ctxtcdsl3rdnommiddlename.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomlastname.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomaddress1.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomaddress2.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomaddress3.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomcity.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomstate.Text = ""
        loUsrCDSLDetails.lecdsl3rdnomcountry.EditValue = ""
        loUsrCDSLDetails.lecdsl3rdnomcountry.Text = ""
        loUsrCDSLDetails.ddpcdsl3rdnomdob.Text = ""
        loUsrCDSLDetails.chkcdsl3rdnomminor.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.ddpcdsl3rdnomsetupdt.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnompan.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl3rdnompan.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnompin.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomEmail.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomEmail.Text = ""

        loUsrCDSLDetails.ctxtcdsl3rdnomPhone.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomFax.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomISDno.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomRelId.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomuid.Text = ""
        loUsrCDSLDetails.lecdslthnomrelation.EditValue = ""
        loUsrCDSLDetails.lecdslthnomrelation.Text = ""
        loUsrCDSLDetails.chkcdsl3rdnomuidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.lecdslthnomresidualflag.EditValue = ""
        loUsrCDSLDetails.lecdslthnomresidualflag.Text = ""
        loUsrCDSLDetails.ctxtcdslthnomperofshares.Text = ""
        loUsrCDSLDetails.lecdsl3rdnmstatus.EditValue = ""
        loUsrCDSLDetails.lecdsl3rdnmstatus.Text = ""

        loUsrCDSLDetails.ctxtcdsl3rdnomReasoncode.Text = ""
        loUsrCDSLDetails.ctxt3rdNomDrivingLic.Text = ""
        loUsrCDSLDetails.ctxt3rdPassportOCI.Text = ""
        loUsrCDSLDetails.ctxt3rdNomOtherRelation.Text = ""
        'CDSL 3rd Nominee Guardian Details
        loUsrCDSLDetails.ctxtcdsl3rdnmguarfirstname.Text = ""
        ' The third nominee's guardian block closes the nominee sections. After it, every nominee
        ' and guardian editor on the control has been reset.
        loUsrCDSLDetails.ctxtcdsl3rdnmguarmiddlename.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguarlastname.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress1.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress2.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguaraddress3.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguarcity.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguardianstate.Text = ""
        loUsrCDSLDetails.lecdsl3rdnmguarcountry.EditValue = ""
        loUsrCDSLDetails.lecdsl3rdnmguarcountry.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguarpan.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguarpan.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguarpin.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomgurEmail.Properties.AccessibleDescription = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomgurEmail.Text = ""

        loUsrCDSLDetails.ctxtcdsl3rdnomgurPhone.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomgurFax.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomgurISDno.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomgurRelId.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnomguruid.Text = ""
        loUsrCDSLDetails.lecdslthgurrelation.EditValue = ""
        loUsrCDSLDetails.lecdslthgurrelation.Text = ""
        loUsrCDSLDetails.chkcdsl3rdnomguruidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.lecdslthgurresidualflag.EditValue = ""
        loUsrCDSLDetails.lecdslthgurresidualflag.Text = ""
        loUsrCDSLDetails.ctxtcdslthgurperofshares.Text = ""
        loUsrCDSLDetails.lecdsl3rdnmguarstatus.EditValue = ""
        loUsrCDSLDetails.lecdsl3rdnmguarstatus.Text = ""
        loUsrCDSLDetails.ctxtcdsl3rdnmguarReasoncode.Text = ""

        'CDSL Corresspondence Details
        loUsrCDSLDetails.ctxtcdslcorraddress1.Text = ""
        ' The correspondence address is reset with Text first and then EditValue on the country
        ' lookup. Both end up empty whichever order is used.
        loUsrCDSLDetails.ctxtcdslcorraddress2.Text = ""
        loUsrCDSLDetails.ctxtcdslcorraddress3.Text = ""
        loUsrCDSLDetails.lecdslcorrcountry.Text = ""
        loUsrCDSLDetails.lecdslcorrcountry.EditValue = ""
        loUsrCDSLDetails.ctxtcdslcorrstate.Text = ""
        loUsrCDSLDetails.ctxtcdslcorrcity.Text = ""
        loUsrCDSLDetails.ctxtcdslcorrpincode.Text = ""
        loUsrCDSLDetails.ctxtcdslIsdNo1.Text = ""
        loUsrCDSLDetails.ctxtcdslcorrtelephone.Text = ""
        loUsrCDSLDetails.ctxtcdslcorremail.Text = ""
        loUsrCDSLDetails.ctxtcdslcorrfax.Text = ""
        ' On this smart-registration check box only its Text is reset; its CheckState is not
        ' changed by this method.
        loUsrCDSLDetails.chkSmartRegIndicatoe.Text = ""
        'CDSL Permanent Address Details
        loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = ""
        ' The permanent address is cleared, then the foreign address fields. The foreign country
        ' here is a plain text box, so only Text is reset.
        loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = ""
        loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = ""
        loUsrCDSLDetails.lecdslpermanentcountry.Text = ""
        loUsrCDSLDetails.lecdslpermanentcountry.EditValue = ""
        loUsrCDSLDetails.ctxtcdslpermanentstate.Text = ""
        loUsrCDSLDetails.ctxtcdslpermanentcity.Text = ""
        loUsrCDSLDetails.ctxtcdslpermanentpin.Text = ""
        loUsrCDSLDetails.ctxtcdslperfax.Text = ""

        ' Every foreign address field is a text box, so a single Text reset is enough for each.
        loUsrCDSLDetails.ctxtcdslforeignaddress1.Text = ""
        loUsrCDSLDetails.ctxtcdslforeignaddress2.Text = ""
        loUsrCDSLDetails.ctxtcdslforeignaddress3.Text = ""
        loUsrCDSLDetails.ctxtcdslforeigncountry.Text = ""
        loUsrCDSLDetails.ctxtcdslforeigncity.Text = ""
        loUsrCDSLDetails.ctxtcdslforeignstate.Text = ""
        loUsrCDSLDetails.ctxtcdslforeignzip.Text = ""
        loUsrCDSLDetails.ctxtcdslforeignphone.Text = ""
        loUsrCDSLDetails.ctxtcdslforeignfax.Text = ""

        'CDSL Holder Details
        loUsrCDSLDetails.grConcdslfeesdetails.DataSource = Nothing
        ' The fee grid is unbound and the cached table dropped before the row-count test below.
        ' The test therefore looks at the grid view after the grid has been detached from the old
        ' table.
        loUsrCDSLDetails.grConcdslholder.DataSource = Nothing
        ' Setting the field to Nothing means that, if the reload below does not run, no table from
        ' the previous record stays referenced by the form.
        dtCDSLFeeDetails = Nothing
        ' Fee details are reloaded only when the grid view reports no rows. If it still reports
        ' rows, the block is skipped and the grid stays unbound.
        If loUsrCDSLDetails.grvwcdslfeesdetails.RowCount = 0 Then
            ' strError is kept local to this block and passed to GetDataTable with the query.
            ' Nothing reads it after the call, so any error text it receives is dropped.
            Dim strQuery, strError As String
            strQuery = ""
            strError = ""
            strQuery = ""
            strQuery += ""
            strQuery += ""
            ' The global company id is converted with CStr and added to the query text, so the fee
            ' rows fetched depend on the current gCompanyId.
            strQuery = strQuery & "" & CStr(gCompanyId) & ""
            ' Because of Option Compare Text, this comparison of the database type is
            ' case-insensitive. When it matches, the query is extended with a random key, logged
            ' and then encrypted before it runs; otherwise the plain query goes straight to
            ' GetDataTable.
            If gstrDatabaseType = "" Then
                ' Dim bytRandom(3) declares upper bound 3, so the array holds four bytes, exactly
                ' what BitConverter.ToUInt32 reads from offset 0.
                Dim bytRandom(3) As Byte
                ' The bytes come from the cryptographic RandomNumberGenerator. The Using block
                ' disposes the generator once the four bytes are filled.
                Using rngRandom As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rngRandom.GetBytes(bytRandom)
                End Using
                ' Shifting the 32-bit value right by 8 keeps its top 24 bits, giving 0 to
                ' 16777215; dividing by 16777216 maps that to a fraction from 0 up to just below
                ' 1. For example, if ToUInt32 yields 2147483648, the shift gives 8388608 and the
                ' division gives 0.5. The result is narrowed with CSng, turned to text and stored
                ' in the global gstrRandomKey, which is shared outside this method.
                gstrRandomKey = CStr(CSng((BitConverter.ToUInt32(bytRandom, 0) >> 8) / 16777216.0))
                ' The random key is added to the query only on this path, so it is part of the
                ' text that gets encrypted.
                strQuery = strQuery & "" & gstrRandomKey
                ' The query is logged at Debug level before encryption and again after it, so both
                ' forms can be compared in the log.
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
                ' CommonCryptoEngine.EncryptSql replaces strQuery with its encrypted form, and
                ' GetDataTable receives that form whenever this branch runs.
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "")
                Logger.WriteLog(LogCategory.Debug, "" & strQuery)
            End If
            ' The first entry of gstrDatabaseNames and the global connection settings are used.
            ' gstrDatabaseType is passed along too, which lets GetDataTable tell the encrypted
            ' query form from the plain one.
            dtCDSLFeeDetails = GetDataTable(strQuery, gstrConnectionString, gstrUserName, gstrDatabaseNames(0), strError, gstrDatabaseType)
            ' The grid is bound to the table's DefaultView rather than the table itself, so
            ' sorting and filtering applied in the grid act on that view.
            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtCDSLFeeDetails.DefaultView
        End If

        ' The BO AS names grid and the grid of multiple references for NRI are unbound the same
        ' way as the earlier grids.
        loUsrCDSLDetails.grConcdslboasnames.DataSource = Nothing
        loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = Nothing
        ' Further blanking is handed to blanksomefields; what it clears is not part of this
        ' method.
        Call blanksomefields("")
        ' The dividend bank fields are cleared next. The bank name is a label, so resetting its
        ' Text is all that is needed there, while the account-type, currency and status lookups
        ' get both properties reset.
        loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ""
        loUsrCDSLDetails.lblcdsldivibankname.Text = ""
        loUsrCDSLDetails.lecdsldivibankactype.Text = ""
        loUsrCDSLDetails.lecdsldivibankactype.EditValue = ""
        loUsrCDSLDetails.ctxtcdsldivibankacnumber.Text = ""
        loUsrCDSLDetails.lecdslcurrency.Text = ""
        loUsrCDSLDetails.lecdslcurrency.EditValue = ""
        loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ""
        loUsrCDSLDetails.ctxtcdsldivibankid.Text = ""
        loUsrCDSLDetails.ctxtcdsldividendflag.Text = ""
        loUsrCDSLDetails.ctxtcdsldivibankecsflag.Text = ""
        loUsrCDSLDetails.ctxtcdslchargebkcode.Text = ""
        loUsrCDSLDetails.lecdslbankstatus.Text = ""
        loUsrCDSLDetails.lecdslbankstatus.EditValue = ""
        loUsrCDSLDetails.ctxtcdslnachid.Text = ""
        loUsrCDSLDetails.ctxtcdslupiid.Text = ""

        ' The holder's guardian block is cleared, including its relationship and status lookups
        ' and its UID-verify check box.
        loUsrCDSLDetails.ctxtcdslguardianname.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianaddress1.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianaddress2.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianaddress3.Text = ""
        loUsrCDSLDetails.lecdslguardiancountry.Text = ""
        loUsrCDSLDetails.lecdslguardiancountry.EditValue = ""
        loUsrCDSLDetails.ctxtcdslguardianpincode.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianstate.Text = ""
        loUsrCDSLDetails.ctxtcdslguardiancity.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianISDno.Text = ""
        loUsrCDSLDetails.ctxtcdslguardiantelephone.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianemail.Text = ""
        loUsrCDSLDetails.lecdslguardianrelationship.Text = ""
        loUsrCDSLDetails.lecdslguardianrelationship.EditValue = ""
        loUsrCDSLDetails.ddpcdslguardiandob.Text = ""
        loUsrCDSLDetails.ctxtcdslguardianpannumber.Text = ""
        loUsrCDSLDetails.lecdslguarstatus.Text = ""
        loUsrCDSLDetails.lecdslguarstatus.EditValue = ""
        loUsrCDSLDetails.ctxtcdslguarReasoncode.Text = ""
        loUsrCDSLDetails.chkcdslguardianuidverify.CheckState = CheckState.Unchecked
        loUsrCDSLDetails.ctxtcdslguardianfax.Text = ""
        loUsrCDSLDetails.ctxtcdslguarRelId.Text = ""

        ' The POA fields are cleared as plain text, dates included, and then the master POA grid
        ' is unbound.
        loUsrCDSLDetails.ctxtcdslpoaid.Text = ""
        loUsrCDSLDetails.ddpcdslpoasetupdate.Text = ""
        loUsrCDSLDetails.ctxtcdslsetuppoaid.Text = ""
        loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Text = ""
        loUsrCDSLDetails.ddpcdslpoaeffectiveupto.Text = ""
        loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Text = ""
        loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Text = ""
        loUsrCDSLDetails.ctxtcdslpoaoremarks.Text = ""
        loUsrCDSLDetails.grConcdslmasterpoa.DataSource = Nothing

        ' The PMS block starts with the title lookup, whose EditValue is cleared before its Text,
        ' like the other lookups.
        loUsrCDSLDetails.lepmstitle.EditValue = ""
        loUsrCDSLDetails.lepmstitle.Text = ""
        loUsrCDSLDetails.ctxtpmsfname.Text = ""
        loUsrCDSLDetails.ctxtpmsmname.Text = ""
        loUsrCDSLDetails.ctxtpmslname.Text = ""
        loUsrCDSLDetails.ctxtpmsFatherhusbandname.Text = ""
        loUsrCDSLDetails.ctxtpmsaddress1.Text = ""
        loUsrCDSLDetails.ctxtpmsaddress2.Text = ""
        loUsrCDSLDetails.ctxtpmsaddress3.Text = ""
        loUsrCDSLDetails.lepmscountry.EditValue = ""
        loUsrCDSLDetails.lepmscountry.Text = ""
        loUsrCDSLDetails.ctxtpmspin.Text = ""
        loUsrCDSLDetails.ctxtpmsstate.Text = ""
        loUsrCDSLDetails.ctxtpmscity.Text = ""
        loUsrCDSLDetails.ctxtpmspan.Text = ""
        loUsrCDSLDetails.ctxtPmsaadhar.Text = ""
        loUsrCDSLDetails.ctxtpmssuffix.Text = ""
        loUsrCDSLDetails.ddppmsdob.Text = ""
        loUsrCDSLDetails.ctxtpmsisd.Text = ""
        loUsrCDSLDetails.ctxtpmsMobile.Text = ""
        loUsrCDSLDetails.ctxtpmsemail.Text = ""
        loUsrCDSLDetails.ctxtpmsFax.Text = ""
        loUsrCDSLDetails.ctxtpmsitcircle.Text = ""

        ' The five PMS data fields are the last controls reset. Once they are cleared, the control
        ' is ready to be filled for another record.
        loUsrCDSLDetails.ctxtpmsdata1.Text = ""
        loUsrCDSLDetails.ctxtpmsdata2.Text = ""
        loUsrCDSLDetails.ctxtpmsdata3.Text = ""
        loUsrCDSLDetails.ctxtpmsdata4.Text = ""
        loUsrCDSLDetails.ctxtpmsdata5.Text = ""

    End Sub

End Class
