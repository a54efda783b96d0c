' Compares one data row against another column by column, builds a delimited audit-trail buffer of
' the changed fields, and saves it for the current client. For each differing column, the enabled
' section flags decide which section group and description it belongs to, and the matching control
' on that section's user control is painted yellow. Each section group maps to a tab number that
' goes into the audit entry. Once the loop ends, the buffer is written through fcReadWRZencrypt. A
' follow-up existence check on the same query and condition decides success. With Option Compare
' Text in force, every string equality and Select Case match in the file ignores case.
Option Compare Text

Imports AccountOpening
Imports CCM.Core.KYCManagement.REEntities
Imports CCM.Core.Global.Services
Imports CCM.Core.Entities.Services.Response
Imports DevExpress.XtraEditors
Imports CCM.Core.Entities
Imports DevExpress.XtraReports.UI
Imports CCM.Core.PanManagement.Entities.Service.Response
Imports CCM.Core.PanManagement.Services.Interfaces
Imports CCM.Core.PanManagement.Entities
Imports CCM.UserManagement.Entities.Services.Response
Imports CCM.Core.Global.Services.Interfaces
Imports DevExpress.Spreadsheet
Imports CCM.Core.Report
Imports System.Net.Http
Imports System.Text
Imports CCM.Core.Entities.Services.Request
Imports Oracle.ManagedDataAccess.Client
Imports CCM.Core.CustomerOnboard.Entities
Imports CCM.Common.Enums
Imports CCM.Common.Utilities
Imports System.Text.Json

Partial Public Class frmREKYCdetails
    Inherits XtraForm

#Region "Private methods"

    ''' <summary>
    ''' Returns True only when the write succeeds and the record is then found. It assumes both
    ''' tables describe the same columns in the same order, because a column is located by its index
    ''' in both. dta must have a row whenever dtb has one, and dtb needs at least as many columns as
    ''' dta. It replaces the form-level sb buffer and sets strRecordCondition as side effects.
    ''' </summary>
    Private Function PerformAuditTraildata(ByVal dtb As DataTable, ByVal dta As DataTable) As Boolean
        Dim ddl As String
        Dim Bid As String = ""
        Dim Bname As String = ""
        ' Stays empty until a change in a section with a tab mapping is found. It is not reset per
        ' column, so the last tab number set carries into later entries.
        Dim ddr_Tab_No As String = ""

        ' Starts a fresh buffer on every call, so entries from an earlier audit run are never
        ' carried into this one.
        sb = New StringBuilder

        Dim sql As String

        ' The column count comes from dta, while names and values are also read from dtb at the
        ' same index.
        For count As Integer = 0 To dta.Columns.Count - 1
            ' When dtb has no rows, no entries are added, but the trailing separator is still
            ' appended and the write below still runs.
            If dtb.Rows.Count > 0 Then
                ' Only row 0 of each table is compared, as strings. Under Option Compare Text,
                ' values that differ only in letter case count as equal and produce no entry.
                If dtb.Rows(0).Item(count).ToString <> dta.Rows(0).Item(count).ToString Then
                    ' Cleared for each changed column, so a column that matches no case, or whose
                    ' section flag is off, leaves Bid empty and is skipped at the append step.
                    Bid = ""

                    'Add code for primary
                    If flgaddressproof Then
                        ' Address columns are matched by their name as-is. The other sections
                        ' upper-case the name first, which gives the same result under text
                        ' comparison. Each match records the address group, a field description,
                        ' and highlights the correspondence or permanent address control.
                        Select Case dtb.Columns(count).ColumnName.ToString

                            Case (Variables.Ekycpaddress1)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.Ekycpaddress1Desc
                                lousrEkycAddress.ctxtcorraddline1.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycpaddress2)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.Ekycpaddress2Desc
                                lousrEkycAddress.ctxtcorraddline2.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycpaddress3)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.Ekycpaddress3Desc
                                lousrEkycAddress.ctxtcorraddline3.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekypaddresscountry)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EkypaddresscountryDesc
                                lousrEkycAddress.ctxtcorrcountry.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekypaddressstate)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EkypaddressstateDesc
                                lousrEkycAddress.lecorrstate.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Eppaddresscity)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EppaddresscityDesc
                                lousrEkycAddress.ctxtcorrcity.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekypaddresspin)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EkypaddresspinDesc
                                lousrEkycAddress.ctxtcorrpin.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekypaddressproofcode)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EkypaddressproofcodeDesc
                                lousrEkycAddress.lecorraddproofcode.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekypaddressproofid)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EkypaddressproofidDesc
                                lousrEkycAddress.ctxtCorraddproofid.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EPaddressproofissuedate)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EPaddressproofissuedateDesc
                                lousrEkycAddress.dtpcorrprfissuedate.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EPaddressproofexpdate)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EPaddressproofexpdateDesc
                                lousrEkycAddress.dtpcorrprfexpiredate.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekypaddress1)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.Ekypaddress1Desc
                                lousrEkycAddress.ctxtpermaddline1.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Epaddress2)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.Epaddress2Desc
                                lousrEkycAddress.ctxtpermaddline2.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Epaddress3)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.Epaddress3Desc
                                lousrEkycAddress.ctxtpermaddline3.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ppaddresscountry)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.PpaddresscountryDesc
                                lousrEkycAddress.ctxtpermcountry.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ppaddressstate)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.PpaddressstateDesc
                                lousrEkycAddress.lepermstate.Properties.Appearance.BackColor = Color.Yellow

                            Case (Variables.Ppaddresscity)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.PpaddresscityDesc
                                lousrEkycAddress.ctxtPermcity.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ppaddresspin)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.PpaddresspinDesc
                                lousrEkycAddress.ctxtperpin.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EppaddressproofCode)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EppaddressproofCodeDesc
                                lousrEkycAddress.lepermaddproofcode.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Eppaddressproofid)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.EppaddressproofidDesc
                                lousrEkycAddress.ctxtpermaddproofid.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ppaddressproofissuedate)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.PpaddressproofissuedateDesc
                                lousrEkycAddress.dtppermprfissuedate.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ppaddresssproofexpirydate)
                                Bid = Variables.EkycAddressGroup
                                Bname = Variables.PpaddresssproofexpirydateDesc
                                lousrEkycAddress.dtppermprfexpiredate.Properties.Appearance.BackColor = Color.Yellow

                        End Select
                    End If

                    ' Each flag block is checked in turn, so if a column name matched under more
                    ' than one enabled flag, the later block's group and description would be the
                    ' ones written.
                    If flgpiidproof Then
                        ' Basic KYC fields such as residential status, gender, parents' names,
                        ' income and occupation map to the basic group and the basic-KYC control.
                        Select Case dtb.Columns(count).ColumnName.ToString.ToUpper

                            Case (Variables.Ekycresidentialstatus)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycresidentialstatusDesc
                                lousrEkycbasickyc.leResidentialStatus.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycgender)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycgenderDesc
                                lousrEkycbasickyc.leGender.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EKycmaritalstatus)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EKycmaritalstatusDesc
                                lousrEkycbasickyc.leMaritalStatus.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycnationality)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycnationalityDesc
                                lousrEkycbasickyc.leKycNationality.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycfatherflag)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycfatherflagDesc
                                lousrEkycbasickyc.leFatherSpouseFlag.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycspousefatherprefix)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycspousefatherprefixDesc
                                lousrEkycbasickyc.lefatherspouseprefix.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EKycspousehusbandname)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EKycspousehusbandnameDesc
                                lousrEkycbasickyc.ctxtFatherHusbandName.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EKycmothermaidenname)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EKycmothermaidennameDesc
                                lousrEkycbasickyc.ctxtMothersName.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycannualincome)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycannualincomeDesc
                                lousrEkycbasickyc.ctxtAnnualIncome.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycoccupation)
                                Bid = Variables.EkycBasicGroup
                                Bname = Variables.EkycoccupationDesc
                                lousrEkycbasickyc.leOccupation.Properties.Appearance.BackColor = Color.Yellow


                        End Select
                    End If

                    ' FATCA-related columns, such as tax ID, birth city and country, residence,
                    ' net worth and its date, map to the FATCA group.
                    If flgFatca Then
                        Select Case dtb.Columns(count).ColumnName.ToString.ToUpper

                            Case (Variables.Ekycntignno)
                                Bid = Variables.EkycFatcaGroup
                                Bname = Variables.EkycntignnoDesc
                                lousrEkycFatca.ctxtTaxIdentificationNumber.Properties.Appearance.BackColor = Color.Yellow


                            Case (Variables.Ekycbirthcity)
                                Bid = Variables.EkycFatcaGroup
                                Bname = Variables.EkycbirthcityDesc
                                lousrEkycFatca.ctxtFatcaCityOfBirth.Properties.Appearance.BackColor = Color.Yellow

                            Case (Variables.Ekycbirthcountry)
                                Bid = Variables.EkycFatcaGroup
                                Bname = Variables.EkycbirthcountryDesc
                                lousrEkycFatca.lefatcaCountryOfBorth.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycresidentstatus)
                                Bid = Variables.EkycFatcaGroup
                                Bname = Variables.EkycresidentstatusDesc
                                lousrEkycFatca.ctxtFatcatacresidence.Properties.Appearance.BackColor = Color.Yellow

                            Case (Variables.Ekynetworth)
                                Bid = Variables.EkycFatcaGroup
                                Bname = Variables.EkynetworthDesc
                                lousrEkycFatca.ctxtNetworth.Properties.Appearance.BackColor = Color.Yellow

                            Case (Variables.Ekynetworthdate)
                                Bid = Variables.EkycFatcaGroup
                                Bname = Variables.EkynetworthdateDesc
                                lousrEkycFatca.dtpNetworthdate.Properties.Appearance.BackColor = Color.Yellow


                        End Select
                    End If

                    ' Mobile number and its family relation map to the mobile group.
                    If flgmobile Then
                        Select Case dtb.Columns(count).ColumnName.ToString.ToUpper

                            Case (Variables.Ekycmobile)
                                Bid = Variables.EkycMobileGroup
                                Bname = Variables.EkycmobileDesc
                                lousrEkycMobile.ctxtNewMobile.Properties.Appearance.BackColor = Color.Yellow


                            Case (Variables.Ekycmobilefamily)
                                Bid = Variables.EkycMobileGroup
                                Bname = Variables.EkycmobilefamilyDesc
                                lousrEkycMobile.leMobilelfamily.Properties.Appearance.BackColor = Color.Yellow

                        End Select
                    End If

                    ' Email, its family relation and the e-confirmation flag map to the email
                    ' group.
                    If flgemail Then
                        Select Case dtb.Columns(count).ColumnName.ToString.ToUpper

                            Case (Variables.Ekycemail)
                                Bid = Variables.EkycEmailGroup
                                Bname = Variables.EkycemailDesc
                                lousrEkycEmail.ctxtNewEmail.Properties.Appearance.BackColor = Color.Yellow


                            ' For this case the description slot receives the column constant
                            ' itself rather than a separate description constant.
                            Case (Variables.Ekycemailfamily)
                                Bid = Variables.EkycEmailGroup
                                Bname = Variables.Ekycemailfamily
                                lousrEkycEmail.leEmailfamily.Properties.Appearance.BackColor = Color.Yellow


                            Case (Variables.KYC_eConfirmation)
                                Bid = Variables.EkycEmailGroup
                                Bname = Variables.KYC_eConfirmationDesc
                                lousrEkycEmail.chkEconfirmation.Properties.Appearance.BackColor = Color.Yellow

                        End Select

                    End If

                    ' In the other-details section, each description slot is the column constant
                    ' itself. The Select Case below has no tab mapping for this group, so these
                    ' entries reuse whatever ddr_Tab_No already holds, or an empty string if no
                    ' earlier change set it.
                    If flgOtherDetail Then
                        Select Case dtb.Columns(count).ColumnName.ToString.ToUpper

                            Case (Variables.EKYCDOBID)
                                Bid = Variables.EkycOtherGroup
                                Bname = Variables.EKYCDOBID
                                lousrEkycother.ddpdateofbrth.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycnationid)
                                Bid = Variables.EkycOtherGroup
                                Bname = Variables.Ekycnationid
                                lousrEkycother.ctxtUID.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycinternettrading)
                                Bid = Variables.EkycOtherGroup
                                Bname = Variables.Ekycinternettrading
                                lousrEkycother.leInternetTrading.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.Ekycedu_qua)
                                Bid = Variables.EkycOtherGroup
                                Bname = Variables.Ekycedu_qua
                                lousrEkycother.leEducation.Properties.Appearance.BackColor = Color.Yellow
                            Case (Variables.EkyctrfOption)
                                Bid = Variables.EkycOtherGroup
                                Bname = Variables.EkyctrfOption
                                lousrEkycother.leFeesCde.Properties.Appearance.BackColor = Color.Yellow

                        End Select
                    End If

                    ' Converts the section group into the tab number written in the entry: mobile
                    ' 1, email 2, basic 3, FATCA 4, address 5. For example, a changed mobile
                    ' number under flgmobile gives tab "1".
                    Select Case Bid
                        Case Variables.EkycAddressGroup
                            ddr_Tab_No = CStr(5)

                        Case Variables.EkycBasicGroup
                            ddr_Tab_No = CStr(3)

                        Case Variables.EkycFatcaGroup
                            ddr_Tab_No = CStr(4)

                        Case Variables.EkycMobileGroup
                            ddr_Tab_No = CStr(1)
                        Case Variables.EkycEmailGroup
                            ddr_Tab_No = CStr(2)

                    End Select


                    ' Bid is empty when the column changed but no enabled section claimed it, so
                    ' such differences are left out of the audit trail.
                    If Bid <> "" Then
                        ' Each entry has five fields, each followed by Variables.extracomma:
                        ' group, trimmed description, the dtb value, the dta value and the tab
                        ' number. For a changed email, the entry is the email group,
                        ' EkycemailDesc, the dtb email, the dta email and "2".
                        ddl = Bid.Trim & Variables.extracomma & Bname.Trim & Variables.extracomma & dtb.Rows(0).Item(count).ToString & Variables.extracomma & dta.Rows(0).Item(count).ToString & Variables.extracomma & ddr_Tab_No & Variables.extracomma
                        sb.Append(ddl)
                        sb.Append(Variables.Cblchange)
                    End If

                End If
            End If

        Next


        ' Closes the buffer with one more separator and a line break, even when no entries were
        ' added.
        sb.AppendLine(Variables.extracomma)


        ' Builds the record filter for the current client from the CMULTIPLERECORD pattern with
        ' strClientCode, plus the fixed suffix. It is stored in the form-level strRecordCondition
        ' and reused by the existence check.
        strRecordCondition = String.Format(Variables.CMULTIPLERECORD, strClientCode) & Variables.CRecordSuffix

        ' The write target combines the base query from GC, the join text and the client
        ' condition.
        sql = GC.fcOraUNPWquery & Variables.CQueryJoin & strRecordCondition

        ' A failed write ends the method with False right away, before any existence check and
        ' without any message from this method.
        If Not fcReadWRZencrypt(sql, sb.ToString) Then
            PerformAuditTraildata = False
        ElseIf Not GC.fcCheckRecordExist(GC.fcOraUNPWquery, strRecordCondition) Then
            ' The wait-form entry under CWaitFormKey is set to False before the audit message box
            ' is shown.
            WaitForm.Instance(Variables.CWaitFormKey, Nothing) = False
            GC.fcShowMessage(Variables.CAuditMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            PerformAuditTraildata = False
        Else
            ' Success leaves the yellow highlights in place, because this method only sets them
            ' and never restores the original colours.
            PerformAuditTraildata = True
        End If

    End Function


#End Region

End Class
