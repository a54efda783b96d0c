' Loads one client's general record from the master database into the address-change form. It
' fills the permanent and correspondence addresses, contact numbers, emails, verification flags,
' parents' names and income details. It also resets the original-value fields held at class level.
' Option Compare Text makes every "=" string test in this code case-insensitive, so a stored "y"
' counts the same as "Y".
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.LookAndFeel
Imports CCMService.Entity


Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Decalaration"

    ''' <summary>
    ''' Entity id passed to the query builder together with the client code, so the lookup is scoped
    ''' to this entity.
    ''' </summary>
    Private ENTITY_ID As Integer
    Private mstrUserLoginID As String
    Private OrgKnowledgeFlag As Char
    Private OrgMutualFundFlag As Char
    Private OrgCurrencyFlag As Char
    Private OrgCommodityFlag As Char
    Private OrgDematFlag As Char
    Private OrgderivativeFlag As Char
    ''' <summary>
    ''' Prime bank as read from the client record on the last successful load; empty until a record
    ''' is found.
    ''' </summary>
    Private OrgClientPrimeBank As String
    ''' <summary>
    ''' Must be assigned before PopulateClientinfo runs, otherwise the call at the query step fails
    ''' and the error is only logged.
    ''' </summary>
    Dim objClient As TORVEDOR.clsClientMaster

#End Region

#Region "Function Declaration"


#Region "Populate Info"

    ''' <summary>
    ''' Reads the first row only; if the query returns no row the form is refreshed instead, and any
    ''' exception is logged rather than raised, leaving the controls filled up to the point of
    ''' failure.
    ''' </summary>
    Private Sub PopulateClientinfo(ByVal pstrClientCode As String)
        Try
            Dim dtGeneral As New DataTable
            Dim strQuery As String = ""
            Dim strXML As String = ""

            ' VB treats Nothing and "" as equal here, so an empty code also returns without
            ' querying.
            If pstrClientCode = Nothing Then
                Exit Sub
            End If

            ' The query text comes from the client object; it is keyed on the code box text and
            ' run against the master connection on the next line.
            strQuery = objClient.getgeneralinfo(GE_SOURCE, 2, ctxtclientcode.Text.Trim, ENTITY_ID, ConnString_Master)
            dtGeneral = POMasterReturnsDataTable(strQuery, ConnString_Master)

            If dtGeneral.Rows.Count > 0 Then

                ctxtGenpermline1.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permline1").ToString)
                ctxtGenpermline2.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permline2").ToString)
                ctxtGenpermline3.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permline3").ToString)
                ' Each state lookup gets both its key and its display text from the same column,
                ' so the state shows even if the lookup list lacks that value.
                leGenpermstate.EditValue = Trim(dtGeneral.Rows(0).Item("clientgen_permstate").ToString)
                leGenpermstate.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permstate").ToString)
                ctxtGenpermcity.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permcity").ToString)
                ctxtGenpermcountry.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permcountry").ToString)
                ctxtGenpermpin.Text = Trim(dtGeneral.Rows(0).Item("clientgen_permpin").ToString)

                ctxtGencorreline1.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_line1").ToString)
                ctxtGencorreline2.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_line2").ToString)
                ctxtGencorreline3.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_line3").ToString)

                leGencorrestate.EditValue = Trim(dtGeneral.Rows(0).Item("clientgen_cor_state").ToString)
                leGencorrestate.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_state").ToString)
                ctxtGencorrecity.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_city").ToString)
                ctxtGencorrecountry.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_country").ToString)
                ctxtGencorrepin.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_pin").ToString)

                'Emails
                ctxtGencorreemail.Text = Trim(dtGeneral.Rows(0).Item("clientgen_cor_email").ToString)
                ctxtGenResno.Text = Trim(dtGeneral.Rows(0).Item("clientgen_resno").ToString)
                ctxtGenMobileNo.Text = Trim(dtGeneral.Rows(0).Item("clientgen_mobileno").ToString)
                ctxtGenOfficeno.Text = Trim(dtGeneral.Rows(0).Item("clientgen_officeno").ToString)
                ctxtGenisdstdno.Text = Trim(dtGeneral.Rows(0).Item("clientgen_isdstdno").ToString)
                ctxtGenFax.Text = Trim(dtGeneral.Rows(0).Item("clientgen_faxno").ToString)
                ctxtldccemailaddress.Text = Trim(dtGeneral.Rows(0).Item("cltgen_ldccemailaddress").ToString)
                ctxtldbccemailaddress.Text = Trim(dtGeneral.Rows(0).Item("cltgen_ldbccemailaddress").ToString)
                ctxtGenReferredby.Text = Trim(dtGeneral.Rows(0).Item("cltgen_referredby").ToString)

                ' Only "Y" (any case, because of Option Compare Text) ticks the box; any other
                ' value, including NULL or blank, leaves it clear.
                chkldMobileVerifyFlag.Checked = IIf(dtGeneral.Rows(0).Item("ClientGen_Ldmobileverifyflag").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldEmailVerifyFlag.Checked = IIf(dtGeneral.Rows(0).Item("ClientGen_Ldemailverifyflag").ToString = "Y", CheckState.Checked, CheckState.Unchecked)


                'populate fhkr information 
                lefhkraAnnualIncome.EditValue = Trim(dtGeneral.Rows(0).Item("cltgen_fhkranualincome").ToString)
                lefhkraAnnualIncome.Text = Trim(dtGeneral.Rows(0).Item("fhkraincomedesc").ToString)

                leFatherSpouseFlag.EditValue = dtGeneral.Rows(0).Item("Clientgen_Fatherspouseflag").ToString.Trim
                leFatherSpouseFlag.Text = dtGeneral.Rows(0).Item("fhkrafatherspouseflag").ToString.Trim
                leFatherSpousePrefix.EditValue = dtGeneral.Rows(0).Item("Clientgen_Fatherspouseprefix").ToString.Trim
                leFatherSpousePrefix.Text = dtGeneral.Rows(0).Item("Clientgen_Fatherspouseprefix").ToString.Trim

                ctxtmothername.Text = dtGeneral.Rows(0).Item("clientgen_mother").ToString.Trim
                ctxtGenfathername.Text = dtGeneral.Rows(0).Item("clientgen_father").ToString.Trim

                ' NULL is tested first because comparing DBNull with 0 would throw; only a
                ' non-zero value ticks e-confirmation, so NULL and 0 both give unchecked.
                If IsDBNull(dtGeneral.Rows(0).Item("ClientGen_Econfirmation")) Then
                    chkldeconfirmation.CheckState = CheckState.Unchecked
                ElseIf dtGeneral.Rows(0).Item("ClientGen_Econfirmation") = 0 Then
                    chkldeconfirmation.CheckState = CheckState.Unchecked
                Else
                    chkldeconfirmation.CheckState = CheckState.Checked
                End If


                ' A NULL date clears the editor's text instead of assigning DBNull to DateTime,
                ' which would throw.
                If IsDBNull(dtGeneral.Rows(0).Item("Clientgen_fhkraupdateddate")) Then
                    ddpfhkranetworthdt.Text = ""
                Else
                    ddpfhkranetworthdt.DateTime = dtGeneral.Rows(0).Item("Clientgen_fhkraupdateddate")
                End If
                ctxtnetworth.Text = Trim(dtGeneral.Rows(0).Item("clientgen_networth").ToString)

                If IsDBNull(dtGeneral.Rows(0).Item("Clientgen_incomedate")) Then
                    ddincomedate.Text = ""
                Else
                    ddincomedate.DateTime = dtGeneral.Rows(0).Item("Clientgen_incomedate")
                End If

                Dim strIndividualFlag As String = ""
                strIndividualFlag = dtGeneral.Rows(0).Item("Clientgen_subtypeid").ToString.Trim
                ' Family email and mobile fields load only for subtype ids 1, 21, 22 and 23; for
                ' any other subtype these controls keep whatever they already held.
                If strIndividualFlag = "1" Or strIndividualFlag = "21" Or strIndividualFlag = "22" Or strIndividualFlag = "23" Then

                    leldEmailFamily.EditValue = dtGeneral.Rows(0).Item("clientGen_Ldemailfamily").ToString.Trim
                    leldEmailFamily.Text = dtGeneral.Rows(0).Item("clientGen_Ldemailfamily").ToString.Trim
                    leldmobilefamily.EditValue = dtGeneral.Rows(0).Item("clientGen_ldmobilefamily").ToString.Trim
                    leldmobilefamily.Text = dtGeneral.Rows(0).Item("clientGen_ldmobilefamily").ToString.Trim
                    chkldFamilyFlag.Checked = IIf(dtGeneral.Rows(0).Item("ClientGen_Ldfamilyflag").ToString = "Y", CheckState.Checked, CheckState.Unchecked)

                End If

                ctxtmobileauthperson.Text = dtGeneral.Rows(0).Item("ClientGen_mobileverifyauth").ToString()
                ctxtemailauthperson.Text = dtGeneral.Rows(0).Item("ClientGen_emailverifyauth").ToString()

                OrgClientPrimeBank = dtGeneral.Rows(0).Item("Clientgen_primebank").ToString()
                ' Every segment flag is reset to "N" on each load, whatever the record holds; only
                ' the prime bank is taken from the row.
                OrgKnowledgeFlag = "N"c
                OrgMutualFundFlag = "N"c
                OrgDematFlag = "N"c
                OrgCurrencyFlag = "N"c
                OrgCommodityFlag = "N"c
                OrgderivativeFlag = "N"c


            Else
                Call DeclarationRefresh()
            End If
            ' The table is released once the controls are filled; the values already copied into
            ' the controls stay.
            dtGeneral.Dispose()
            dtGeneral = Nothing

        Catch ex As Exception
            Call LogErrorDetails(ex, Me)
        End Try
    End Sub

#End Region


#End Region

End Class
