' Fills the institutional-client settings on this form from the ledger tables for one account. It
' builds a SELECT that joins LEDGERINFO and LEDGERINFOL1 on account code and filters by code and
' PAN, and encrypts the query text when the global flag asks for it. It runs the query through the
' shared gobj executor with the global connection settings, then copies the first row into
' checkboxes, text boxes and lookup editors. Option Compare Text makes every string comparison in
' this file ignore case, including the flag tests and the Select Case on the printing code.
' Failures go to gobjErrorLog and are not raised.
Option Compare Text

Imports System.Data.OleDb

Imports CCMService.Common
Imports TORVEDOR.B2BServiceProxy
Imports CCMService.Entity

Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Model.History
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars

Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Methods"
    ''' <summary>
    ''' Reads one account's row and pushes its values into the controls. Both parameters are ByVal,
    ''' so the later reassignment of Clentcode from AC_Code and of Pan from AC_NAME changes only
    ''' local copies, never the caller's values. CompName stays empty and is passed as-is to the
    ''' executor.
    ''' </summary>
    Private Sub LoadsectionA0(ByVal Clentcode As Integer, ByVal Pan As String)
        Try
            Dim Ds As New DataTable
            Dim StrSql As String = ""
            Dim CompName As String = ""

            StrSql = ""
            ' Each fragment is prefixed with a tab, and that tab is the only separator between
            ' tokens, because many fragments have no trailing space; dropping Chr(9) would run
            ' names together, e.g. "SELECT" and "LI.AC_CODE" into one word.
            StrSql = StrSql + Chr(9) + "SELECT  "
            StrSql = StrSql + Chr(9) + "LI.AC_CODE"
            StrSql = StrSql + Chr(9) + ",LI.AC_NAME"
            StrSql = StrSql + Chr(9) + ",li.AC_ADDRESS1 "
            StrSql = StrSql + Chr(9) + ",li.ac_address2 "
            StrSql = StrSql + Chr(9) + ",li.AC_address3 "
            StrSql = StrSql + Chr(9) + ",li.AC_city"
            StrSql = StrSql + Chr(9) + ",li.ac_state"
            StrSql = StrSql + Chr(9) + ",li.ac_country"
            StrSql = StrSql + Chr(9) + ",li.ac_pin "
            StrSql = StrSql + Chr(9) + ",li.ac_tel_no1 "
            StrSql = StrSql + Chr(9) + ",li.AC_MOBILE_NO "
            StrSql = StrSql + Chr(9) + ",li.AC_EMAIL_ID "
            StrSql = StrSql + Chr(9) + ",LI.AC_EMAIL_ID_INSTA "
            StrSql = StrSql + Chr(9) + ",li.AC_contact_per1 "
            StrSql = StrSql + Chr(9) + ",li.AC_mobile_no1 "
            StrSql = StrSql + Chr(9) + ",li.ac_email_id1 "
            StrSql = StrSql + Chr(9) + ",lil.BA_BROACH  "
            StrSql = StrSql + Chr(9) + ",lil.BA_BOARD_OR_INVESTOR  "
            StrSql = StrSql + Chr(9) + ",lil.BA_TREATMENT_PLAN  "
            StrSql = StrSql + Chr(9) + ",LI.AC_BASECURRENCY "
            StrSql = StrSql + Chr(9) + ",LI.AC_BASECURRENCYOPBAL "
            StrSql = StrSql + Chr(9) + ",LI.AC_FOCURRENCY "
            StrSql = StrSql + Chr(9) + ",LI.AC_FOCURRENCYOPBAL "
            StrSql = StrSql + Chr(9) + ",LI.AC_TradelinkCODE "
            StrSql = StrSql + Chr(9) + ",lil.LD_OWNTRADINGAC"
            StrSql = StrSql + Chr(9) + ",lil.LD_INSTITUTAIONALCLIENT"
            StrSql = StrSql + Chr(9) + ",lil.LD_FIICLIENT"
            StrSql = StrSql + Chr(9) + ",lil.LDWAREHOUSINGCLIENT"
            StrSql = StrSql + Chr(9) + ",lil.LDSERVICETAX"
            StrSql = StrSql + Chr(9) + ",LIL.LDTURNOVERCHARGES"
            StrSql = StrSql + Chr(9) + ",LIL.LDSTAMPCHARGES"
            StrSql = StrSql + Chr(9) + ",LIL.LDOTHERCHARGES"
            StrSql = StrSql + Chr(9) + ",LIL.LDSTT"
            StrSql = StrSql + Chr(9) + ",LI.AC_INSTACONTCODE"
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTRACT_HEADERLINE_1 "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTRACT_HEADERLINE_2 "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTRACT_HEADERLINE_3 "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTRACT_HEADERLINE_4 "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTRACT_HEADERLINE_5 "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTI_CONTRACT_PRT "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTI_CONTRACTNOTE_PRT "
            StrSql = StrSql + Chr(9) + ",LI.AC_BANK_LOCATION "
            StrSql = StrSql + Chr(9) + ",lil.LDCustodianBSE "
            StrSql = StrSql + Chr(9) + ",lil.LDCustodianNSE "
            StrSql = StrSql + Chr(9) + ",lil.LDCustodianMCX "
            StrSql = StrSql + Chr(9) + ",LI.AC_stpprovider "
            StrSql = StrSql + Chr(9) + ",LI.AC_self_clientStatus "
            StrSql = StrSql + Chr(9) + ",LI.AC_MemberCode  "
            StrSql = StrSql + Chr(9) + ",LI.AC_CUSTODIANCODE  "
            StrSql = StrSql + Chr(9) + ",LI.AC_SEBIREGISTERATIONNO  "
            StrSql = StrSql + Chr(9) + ",lil.NSEFOCustodian "
            StrSql = StrSql + Chr(9) + ",lil.BSEFOCustodian "
            StrSql = StrSql + Chr(9) + ",lil.MCXFOCustodian  "
            StrSql = StrSql + Chr(9) + ",LI.AC_CTCL_ID "
            StrSql = StrSql + Chr(9) + ",LI.ldclientba_exchangecode "
            StrSql = StrSql + Chr(9) + ",LI.ldclientba_fundsmanagercode "
            StrSql = StrSql + Chr(9) + ",LI.ldclientba_custodiansebi "
            StrSql = StrSql + Chr(9) + ",LI.AC_CONTRACT_DELIVERY_PRT "
            StrSql = StrSql + Chr(9) + ",LI.ac_banksortcode "
            StrSql = StrSql + Chr(9) + ",LI.AC_6A_7A_TAX_ON "
            StrSql = StrSql + Chr(9) + ",LI.AC_SEBI_REGISTERATION_NO "
            StrSql = StrSql + Chr(9) + ",LI.ACTradeRegister "
            ' These brokerage and print columns have no table alias, so the database resolves them
            ' by name. The reads below use a different letter case (e.g. "LDnsefobroreage"), which
            ' works because DataRow column lookup by name falls back to a case-insensitive match.
            StrSql = StrSql + Chr(9) + ",Ldnsefobroreage "
            StrSql = StrSql + Chr(9) + ",ldnsefobroreagedelivery "
            StrSql = StrSql + Chr(9) + ",Ldnsefobroreageturnover "
            StrSql = StrSql + Chr(9) + ",Ldnsefobroreageturnoverfut "
            StrSql = StrSql + Chr(9) + ",LDINSTITUTAIONALCLIENTPRINT "
            StrSql = StrSql + Chr(9) + ",LDINSTITUTAIONALCLIENTBRCPRINT "
            StrSql = StrSql + Chr(9) + ",lil.LDINSTITUTAIONALCLIENTINCLUSIVEGST "
            ' Comma-joined tables with the join condition in the WHERE clause act as an inner
            ' join, so an account missing from either table returns no row.
            StrSql = StrSql + Chr(9) + " FROM LEDGERINFO LI "
            StrSql = StrSql + Chr(9) + " ,LEDGERINFOL1 lil"


            StrSql = StrSql + Chr(9) + " WHERE LI.AC_Code = LIL.AC_Code "
            ' Clentcode is an Integer and is concatenated as bare digits. The PAN is embedded as a
            ' quoted literal with each single quote doubled, so an input AB'C becomes 'AB''C'.
            StrSql = StrSql + Chr(9) + " and  LI.AC_Code  = " & Clentcode & " "
            StrSql = StrSql + Chr(9) + " and li.AC_pan1  = '" & Replace(Pan, "'", "''") & "'"

            ' When encryption is on, a random number is stored in the shared gstrRandomNo and
            ' appended as a "--" SQL comment after the PAN literal. It does not change the filter,
            ' but it makes the text differ between calls. The SQL is logged before and after
            ' encryption.
            If gstrEncryptSql = "Y" Then
                gstrRandomNo = CStr(Rnd())
                StrSql = StrSql + "--" + gstrRandomNo
                Logger.WriteLog(LogCategory.Debug, "SQL before encryption : " + StrSql)
                StrSql = CommonCryptoEngine.EncryptSql(StrSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "SQL after encryption : " + StrSql)
            End If

            ' The encryption flag is passed along so the executor can tell whether StrSql is plain
            ' or encrypted; the query runs against the first entry of gstrDatabase.
            Ds = gobj.ExecDsReturnSQL(StrSql, gconnConnection, gstrDbType, gstrDatabase(0), CompName, gstrEncryptSql)

            ' With no matching row nothing is cleared, so every control keeps whatever it showed
            ' before. With several rows, only the first is used.
            If Ds.Rows.Count > 0 Then
                Clentcode = Ds.Rows(0).Item("AC_Code").ToString
                ' A flag column is checked only when its text equals gcI. A NULL column becomes an
                ' empty string through ToString and so leaves the box unchecked.
                chkldOwntradingac.Checked = IIf(Ds.Rows(0).Item("LD_OWNTRADINGAC").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldInstitutaionalclient.Checked = IIf(Ds.Rows(0).Item("LD_INSTITUTAIONALCLIENT").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldFiiclient.Checked = IIf(Ds.Rows(0).Item("LD_FIICLIENT").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldWarehousingclient.Checked = IIf(Ds.Rows(0).Item("LDWAREHOUSINGCLIENT").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldServicetax.Checked = IIf(Ds.Rows(0).Item("LDSERVICETAX").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldTurnover.Checked = IIf(Ds.Rows(0).Item("LDTURNOVERCHARGES").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldStampcharges.Checked = IIf(Ds.Rows(0).Item("LDSTAMPCHARGES").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldOthercharges.Checked = IIf(Ds.Rows(0).Item("LDOTHERCHARGES").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkldSTTtax.Checked = IIf(Ds.Rows(0).Item("LDSTT").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                ' Pan now holds the account name. This affects only the local copy and is not read
                ' again in this method.
                Pan = Ds.Rows(0).Item("AC_NAME").ToString().Trim
                ctxtcontractheaderline1.Text = Trim(Ds.Rows(0).Item("AC_CONTRACT_HEADERLINE_1").ToString())
                ctxtcontractheaderline2.Text = Trim(Ds.Rows(0).Item("AC_CONTRACT_HEADERLINE_2").ToString())
                ctxtcontractheaderline3.Text = Trim(Ds.Rows(0).Item("AC_CONTRACT_HEADERLINE_3").ToString())
                ctxtcontractheaderline4.Text = Trim(Ds.Rows(0).Item("AC_CONTRACT_HEADERLINE_4").ToString())
                ctxtcontractheaderline5.Text = Trim(Ds.Rows(0).Item("AC_CONTRACT_HEADERLINE_5").ToString())
                ctxtbsecustodian.Text = Trim(Ds.Rows(0).Item("LDCustodianBSE").ToString())
                ctxtnsecustodian.Text = Trim(Ds.Rows(0).Item("LDCustodianNSE").ToString())
                ctxtMCXCash.Text = Trim(Ds.Rows(0).Item("LDCustodianMCX").ToString())
                ctxtNseFoCustodian.Text = Trim(Ds.Rows(0).Item("NSEFOCustodian").ToString())
                ctxtBseFoCustodian.Text = Trim(Ds.Rows(0).Item("BSEFOCustodian").ToString())
                ctxtMCXFoCustodian.Text = Trim(Ds.Rows(0).Item("MCXFOCustodian").ToString())
                chkPrintbranchcontract.Checked = IIf(Ds.Rows(0).Item("LDINSTITUTAIONALCLIENTPRINT").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                chkPrintbranchbill.Checked = IIf(Ds.Rows(0).Item("LDINSTITUTAIONALCLIENTBRCPRINT").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                ' The lookup gets the trimmed stored code as its EditValue, so it shows an entry
                ' only if that code exists in the lookup's own data.
                leldstpprovider.EditValue = Trim(Ds.Rows(0).Item("AC_stpprovider").ToString())
                ctxtldclientexchangecode.Text = Trim(Ds.Rows(0).Item("ldclientba_exchangecode").ToString())
                ctxtldfundsmanagercode.Text = Trim(Ds.Rows(0).Item("ldclientba_fundsmanagercode").ToString())
                ctxtldcustodiansebi.Text = Trim(Ds.Rows(0).Item("ldclientba_custodiansebi").ToString())
                ' Maps the stored three-letter printing code to its display text and sets both
                ' EditValue and Text. Under Option Compare Text, "con" matches "CON" as well. A
                ' code that matches no Case leaves the editor showing its previous value.
                Select Case Ds.Rows(0).Item("AC_CONTI_CONTRACT_PRT").ToString.Trim
                    Case "CON"
                        leContractdelivery.EditValue = "Contract level printing"
                        leContractdelivery.Text = "Contract level printing"
                    Case "CLI"
                        leContractdelivery.EditValue = "Client level printing"
                        leContractdelivery.Text = "Client level printing"
                    Case "BOT"
                        leContractdelivery.EditValue = "Buy and Sell Order Level"
                        leContractdelivery.Text = "Buy and Sell Order Level"
                    Case "SCR"
                        leContractdelivery.EditValue = "Scrip Level Printing"
                        leContractdelivery.Text = "Scrip Level Printing"
                    Case "NET"
                        leContractdelivery.EditValue = "Network Position Printing"
                        leContractdelivery.Text = "Network Position Printing"
                    Case ""
                        leContractdelivery.EditValue = ""
                        leContractdelivery.Text = ""
                End Select
                ' Bank sort code and SEBI number are copied trimmed; the tax-inclusive box below
                ' tests its column against the literal "Y" rather than gcI.
                ctxt6A7Abankcode.Text = Trim(Ds.Rows(0).Item("ac_banksortcode").ToString())
                ctxt6A7Ataxesinclusive.Checked = IIf(Ds.Rows(0).Item("AC_6A_7A_TAX_ON").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                ctxtSEBIregistration.Text = Trim(Ds.Rows(0).Item("AC_SEBI_REGISTERATION_NO").ToString())
                ' The same LDINSTITUTAIONALCLIENTINCLUSIVEGST column drives two checkboxes: this
                ' one is tested against gcI, while the later chkInclusivegst line tests it against
                ' "Y". Both end up checked only for a value that passes each comparison.
                Chkldinstitutionalpagebreak.Checked = IIf(Ds.Rows(0).Item("LDINSTITUTAIONALCLIENTINCLUSIVEGST").ToString = gcI, CheckState.Checked, CheckState.Unchecked)
                ' The four brokerage values are shown as trimmed text exactly as stored; no
                ' numeric parsing or formatting happens here.
                ctxtonesidebrokerage.Text = Trim(Ds.Rows(0).Item("LDnsefobroreage").ToString())
                ctxtdeliverybrokerage.Text = Trim(Ds.Rows(0).Item("LDnsefobroreagedelivery").ToString())
                ctxtturnoverbrokerage.Text = Trim(Ds.Rows(0).Item("LDnsefobroreageturnover").ToString())
                ctxtfoturnoverbrokerage.Text = Trim(Ds.Rows(0).Item("LDnsefobroreageturnoverfut").ToString())
                chkInclusivegst.Checked = IIf(Ds.Rows(0).Item("LDINSTITUTAIONALCLIENTINCLUSIVEGST").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                ' The table reference is released only on the path that found a row.
                Ds = Nothing
            End If

        Catch ex As Exception

            ' The exception is handed to LogError as an Object through a temporary and then cast
            ' back. Nothing is rethrown, so the caller returns normally even if only some controls
            ' were filled before the failure.
            Dim objTmp As Object = ex
            gobjErrorLog.LogError(objTmp, Me)
            ex = CType(objTmp, Exception)
        End Try
    End Sub
#End Region

End Class
