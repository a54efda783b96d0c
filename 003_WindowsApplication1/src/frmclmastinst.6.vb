' Loads one institutional client's settings into the form's editors. refreshgrid asks
' objClientMast for query text in mode 7 and runs it through sqlConnectClass.getDataTable. It then
' copies the first row's columns into check boxes, text boxes, lookup editors and a date editor.
' When the firm does not use GST, a second mode 8 query, keyed by the firm and the code in
' ctxtLDowncode, fills the IVR code. Option Compare Text makes every string "=" test in the file
' case-insensitive, so "y" and "ps" count the same as "Y" and "PS".
Option Compare Text

#Region "Imports"

Imports System
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid
Imports System.Security.Principal

#End Region

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

#Region "refreshgrid"
    ''' <summary>
    ''' The id is passed as the fourth argument of the mode 7 query, and the selected firm comes
    ''' from leldfirmname.EditValue. Nothing is cleared beforehand, so when no row comes back the
    ''' editors keep whatever they showed before.
    ''' </summary>
    Private Sub refreshgrid(id As Integer)
        Try
            Dim mrsrefresh As New DataTable
            Dim sqlsrt As String = ""
            Dim sqlwhere As String = ""

            ' getInstitutionalClientMast returns SQL text, not data, and getDataTable executes it
            ' against the first configured database. sqlwhere stays empty for both queries.
            sqlsrt = objClientMast.getInstitutionalClientMast(gstruid, 7, "", id, leldfirmname.EditValue, "", "", "", "", "", "", "", "", gsCompany)
            mrsrefresh = sqlConnectClass.getDataTable(sqlsrt, sqlSprConnectionStr, sqlSprProvider, gsDatabaseNames(0), sqlwhere, gsCompany)


            ' Only row 0 is read, so any further rows are ignored. With zero rows the whole load
            ' is skipped.
            If mrsrefresh.Rows.Count > 0 Then

                lelduccclientcategory.EditValue = Trim(mrsrefresh.Rows(0).Item("CCCategoryCode").ToString)
                lelduccclientcategory.EditValue = Trim(mrsrefresh.Rows(0).Item("CCCategoryCode").ToString)

                ' Text flags stored as "Y" become Checked and any other value becomes Unchecked. A
                ' DBNull column gives an empty string through ToString, so it also comes out
                ' Unchecked.
                chkldInstitutaionalclient.Checked = IIf(mrsrefresh.Rows(0).Item("ccinstclientyn").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldonesidebrok.Checked = IIf(mrsrefresh.Rows(0).Item("contractonesideBroY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldFiiclient.Checked = IIf(mrsrefresh.Rows(0).Item("ccfiiclienyn").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chklddeliverybrok.Checked = IIf(mrsrefresh.Rows(0).Item("contractDelBroY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldWarehousingclient.Checked = IIf(mrsrefresh.Rows(0).Item("ccwarehousingyn").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldcashturnbrok.Checked = IIf(mrsrefresh.Rows(0).Item("contractcashturBroY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldnriclient.Checked = IIf(mrsrefresh.Rows(0).Item("ccnriyn").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldfoturnover.Checked = IIf(mrsrefresh.Rows(0).Item("contractFoTurBroY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                ' Numeric flags use 1 as their true value. IsDBNull is tested first and AndAlso
                ' short-circuits, so a null column never reaches the comparison with 1 and simply
                ' leaves the box unchecked.
                chkldmarginclient.Checked = IIf(Not IsDBNull(mrsrefresh.Rows(0).Item("ccmarginY")) AndAlso mrsrefresh.Rows(0).Item("ccmarginY") = 1, CheckState.Checked, CheckState.Unchecked)
                chkldstorenetretain4.Checked = IIf(Not IsDBNull(mrsrefresh.Rows(0).Item("storonetoret4Y")) AndAlso mrsrefresh.Rows(0).Item("storonetoret4Y") = 1, CheckState.Checked, CheckState.Unchecked)
                chkldportfolio.Checked = IIf(mrsrefresh.Rows(0).Item("portfolioY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldinstpagebreak.Checked = IIf(mrsrefresh.Rows(0).Item("instpagebreakY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldServicetax.Checked = IIf(mrsrefresh.Rows(0).Item("ldServicetaxofbillY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldTurnovertax.Checked = IIf(mrsrefresh.Rows(0).Item("ldTurnovertaxofbillY").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldStampcharges.Checked = IIf(mrsrefresh.Rows(0).Item("ldstampduty").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldOthercharges.Checked = IIf(mrsrefresh.Rows(0).Item("ldothercharg").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkldSTTtax.Checked = IIf(mrsrefresh.Rows(0).Item("ldSTTtax").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                ' Some flags use "PS" as their marker instead of "Y". Here a stored "PS" checks
                ' the box, while "Y" leaves it unchecked, and the same holds for the other "PS"
                ' tests below.
                chkldpassonlotbrok.Checked = IIf(mrsrefresh.Rows(0).Item("CCpassonalloutbrok").ToString = "PS", CheckState.Checked, CheckState.Unchecked)


                ctxtcontractheaderline1.Text = Trim(mrsrefresh.Rows(0).Item("contractheaderline1").ToString)
                ctxtcontractheaderline2.Text = Trim(mrsrefresh.Rows(0).Item("contractheaderline2").ToString)
                ctxtcontractheaderline3.Text = Trim(mrsrefresh.Rows(0).Item("contractheaderline3").ToString)
                ctxtcontractheaderline4.Text = Trim(mrsrefresh.Rows(0).Item("contractheaderline4").ToString)
                ctxtcontractheaderline5.Text = Trim(mrsrefresh.Rows(0).Item("contractheaderline5").ToString)

                ' The STP provider is written to both EditValue and Text. The text then shows the
                ' stored code even if it is not among the lookup's items.
                leldstpprovider.EditValue = Trim(mrsrefresh.Rows(0).Item("STPProvider").ToString)
                leldstpprovider.Text = Trim(mrsrefresh.Rows(0).Item("STPProvider").ToString)

                chkldstptradebreakup.Checked = IIf(mrsrefresh.Rows(0).Item("STPTradeBreakup").ToString = "Y", CheckState.Checked, CheckState.Unchecked)
                chkParentscheme.Checked = IIf(Not IsDBNull(mrsrefresh.Rows(0).Item("ChkParentSch")) AndAlso mrsrefresh.Rows(0).Item("ChkParentSch") = 1, CheckState.Checked, CheckState.Unchecked)
                ctxt6A7Abankcode.Text = Trim(mrsrefresh.Rows(0).Item("ccabankcode").ToString)
                ctxt6A7Ataxesinclusive.Checked = IIf(mrsrefresh.Rows(0).Item("ccataxinclusiveY").ToString = "PS", CheckState.Checked, CheckState.Unchecked)

                ctxtomgeoAcronym.Text = Trim(mrsrefresh.Rows(0).Item("ccOmgeoAcronym").ToString)
                chkomgeoClient.Checked = IIf(Not IsDBNull(mrsrefresh.Rows(0).Item("ccOmgeoclientY")) AndAlso mrsrefresh.Rows(0).Item("ccOmgeoclientY") = 1, CheckState.Checked, CheckState.Unchecked)
                ctxtbsecustodian.Text = Trim(mrsrefresh.Rows(0).Item("BSECustodian").ToString)
                ctxtnsecustodian.Text = Trim(mrsrefresh.Rows(0).Item("NseCustodian").ToString)
                ctxtMCXCash.Text = Trim(mrsrefresh.Rows(0).Item("MCXCashcustodian").ToString)

                ctxtNseFoCustodian.Text = Trim(mrsrefresh.Rows(0).Item("NseFoCustodian").ToString)
                ctxtBseFoCustodian.Text = Trim(mrsrefresh.Rows(0).Item("BseFoCustodian").ToString)
                ctxtMCXFoCustodian.Text = Trim(mrsrefresh.Rows(0).Item("MCXFoCustodian").ToString)


                ctxtldclientexchangecode.Text = Trim(mrsrefresh.Rows(0).Item("CCClientExchangeCode").ToString)
                ctxtSEBIregistration.Text = Trim(mrsrefresh.Rows(0).Item("SEBIRegNo").ToString)
                ctxtldfundsmanagercode.Text = Trim(mrsrefresh.Rows(0).Item("FundsManagerName").ToString)
                ctxtldcustodiansebi.Text = Trim(mrsrefresh.Rows(0).Item("CustodianSebiReg").ToString)
                ' The back office count is shown as trimmed text, with no numeric conversion.
                ctxtldinstBackofficecode.Text = Trim(mrsrefresh.Rows(0).Item("CCBackOfficeCount").ToString)
                ctxtkraregno.Text = Trim(mrsrefresh.Rows(0).Item("KraRegNo").ToString)
                ctxtkraregplace.Text = Trim(mrsrefresh.Rows(0).Item("KraRegPlace").ToString)

                ' A null date gives "" through ToString, so it lands in this branch, and a blank
                ' or null KraRegDate clears the editor's text instead of setting a DateTime.
                If mrsrefresh.Rows(0).Item("KraRegDate").ToString().Trim() = "" Then
                    ddpkraregdate.Text = ""
                Else
                    ' Only a non-blank value reaches this point, and it is assigned to DateTime.
                    ddpkraregdate.DateTime = IIf(IsDBNull(mrsrefresh.Rows(0).Item("KraRegDate")) = True, "1900-01-01", mrsrefresh.Rows(0).Item("KraRegDate"))
                End If


                ctxtkraregauthority.Text = Trim(mrsrefresh.Rows(0).Item("KraRegAuthority").ToString)
                ctxtldemailcc.Text = Trim(mrsrefresh.Rows(0).Item("CCEmailcc").ToString)
                ctxtemailbcc.Text = Trim(mrsrefresh.Rows(0).Item("CCEmailbcc").ToString)
                ctxtldfamilycode.Text = Trim(mrsrefresh.Rows(0).Item("CCFamilyCode").ToString)
                ctxtldsubgroupcode.Text = Trim(mrsrefresh.Rows(0).Item("CCsubgroupcode").ToString)
                chkShowInclGSTVal.Checked = IIf(mrsrefresh.Rows(0).Item("CCShowGstYN").ToString = "PS", CheckState.Checked, CheckState.Unchecked)

                If cfirmusesGST And gsFirmSettings(16) = "GSTGR" Then
                    ctxtcontractheaderline1.Text = Trim(mrsrefresh.Rows(0).Item("contractGSTheaderline1").ToString)
                    ctxtcontractheaderline3.Text = Trim(mrsrefresh.Rows(0).Item("contractGSTheaderline3").ToString)
                End If

                ' The same "PS" rule applies to this flag. The first table's reference is then
                ' dropped before the variable is reused for the second query.
                chkntdsonbrokerage.Checked = IIf(mrsrefresh.Rows(0).Item("ccntdsonbrokY").ToString = "PS", CheckState.Checked, CheckState.Unchecked)
                mrsrefresh = Nothing

                ' The IVR code is cleared first, so it stays empty if the second query fails,
                ' returns no row, or returns an account number of the wrong length.
                If cfirmusesGST = False Then
                    ctxtldIVRCode.Text = ""

                    Try
                        mrsrefresh = Nothing
                        ' Mode 8 passes an empty id and the trimmed text from ctxtLDowncode, so
                        ' this lookup is keyed by firm and code rather than by the id argument.
                        sqlsrt = objClientMast.getInstitutionalClientMast(gstruid, 8, "", "", leldfirmname.EditValue, ctxtLDowncode.Text.Trim(), "", "", "", "", "", "", "", gsCompany)
                        mrsrefresh = sqlConnectClass.getDataTable(sqlsrt, sqlSprConnectionStr, sqlSprProvider, gsDatabaseNames(0), sqlwhere, gsCompany)

                        If mrsrefresh IsNot Nothing Then
                            If mrsrefresh.Rows.Count > 0 Then
                                ' Only a 10-character CLCONTROLACNO produces an IVR code.
                                ' Substring(3, 7) skips the first three characters and keeps the
                                ' last seven, so "ABC1234567" gives "1234567".
                                If mrsrefresh.Rows(0).Item("CLCONTROLACNO").ToString.Length = 10 Then
                                    ctxtldIVRCode.Text = mrsrefresh.Rows(0).Item("CLCONTROLACNO").ToString.Substring(3, 7)
                                End If
                            End If
                        End If

                        mrsrefresh = Nothing

                    Catch ex As Exception
                        ' A failure in the IVR lookup is logged without the form reference and
                        ' ends the method. Every editor filled earlier keeps its new value.
                        Call errlog(ex)
                        Exit Sub
                    End Try
                End If
            End If


        Catch ex As Exception
            ' Any other error, such as a column name missing from the result, is logged with this
            ' form. Editors assigned before the error keep their new values, so the form can end
            ' up only partly refreshed.
            Call errlog(ex, Me)
        End Try
    End Sub


#End Region

End Class
