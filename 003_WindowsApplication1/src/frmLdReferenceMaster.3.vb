' Shows one reference record on the form. DisplayRecord takes the reference_code at index Lnstr of
' the navigation table moDataTable, re-queries every row stored for that code, and picks either
' the row whose Id matches pFirmNo or the first row. It copies that row's columns into the form's
' text boxes, lookup editors and check boxes, then fills the firm details and selects the matching
' rows in the firm grid. Last, it focuses the record in the all-data grid, moves the navigator to
' Lnstr and opens the details tab. Text comparison is case-insensitive here, so "y", "true" and Id
' values in either case all match.
Option Compare Text

Imports DevExpress.XtraEditors

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports TorveDor.DocumentsDLL
Imports DevExpress.XtraEditors.DXErrorProvider
Imports MSUtil
Imports System.Diagnostics.Eventing
Imports LdDataAccess
Imports System.Net.Mail
Imports TORVEDOR
Imports System.Net.Mime.MediaTypeNames
Imports DevExpress.XtraVerticalGrid
Imports CCMService.Entity
Imports System.ServiceModel.Channels
Imports System.Reflection.Emit
Imports DevExpress.Charts.Native
Imports CCMService.Common

Partial Public Class frmLdReferenceMaster : Inherits FrmLdBase : Implements IZensatroOperation, IOperationRole

#Region "Display Record"
    ''' <summary>
    ''' Lnstr is an index into moDataTable, not into the re-queried rows. pFirmNo, when given, picks
    ''' which of that reference's rows to show and keeps the firm grid focused on it after a save.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)

        ' With an empty navigation table the form is left exactly as it was; nothing is cleared.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        ' This query is only a default. The table is known non-empty past the check above, so it
        ' is replaced at once by the reference-code query.
        Dim lsQuery As String = GetDisplayQuery(2)

        If moDataTable.Rows.Count > 0 Then
            ' Lnstr is not range-checked, and this line runs outside the Try. An index at or
            ' beyond Rows.Count raises an exception to the caller instead of reaching
            ' LD_CatchRoutine.
            Dim lsNewOtherFirmId = moDataTable.Rows(Lnstr).Item("reference_code").ToString
            lsQuery = getLDReferenceMaster(SearchApproved _
                                           , 1, lsNewOtherFirmId, "", Session)
        End If


        ' The query result is a separate table holding one row per stored row of this reference
        ' code. A failure here also happens before the Try.
        Dim oDataTable As DataTable = GetDataTable(lsQuery, Session)
        ' When the reference code returns no rows, the method leaves before clearing anything, so
        ' the previously shown record stays on screen.
        If oDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Every control and the firm checked-list are reset first, so no value from the
            ' previous record survives into this one.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim lnStartInd As Integer = 0

            ' With no pFirmNo, or with no matching Id, lnStartInd stays 0 and the first returned
            ' row is shown. For example, with Ids "F1" and "F2" and pFirmNo "F2", lnStartInd
            ' becomes 1.
            If Not pFirmNo Is Nothing Then
                ' The rows are cast to Object, so r("Id") is resolved late-bound at run time. Only
                ' the first match is used if Ids repeat.
                Dim FirmSelected = (From r In oDataTable.Rows.Cast(Of Object)()
                                    Where r("Id").ToString() = pFirmNo
                                    Select r).ToList()
                If FirmSelected.Count > 0 Then
                    lnStartInd = oDataTable.Rows.IndexOf(FirmSelected.Item(0))
                End If

            End If
            ' From here every field comes from the single row lnStartInd. Each lookup editor gets
            ' both EditValue and Text set to the same stored key.
            Me.ctxtReferenceCode.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("reference_code"))
            Me.ctxtReferenceName.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Reference_Name"))
            Me.leDesignation.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("designation_key"))
            Me.leDesignation.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("designation_key"))
            Me.ctxtpanNo.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("pan_no"))
            Me.ctxtEmailId.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("email_id"))
            Me.leGender.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("gender_code"))
            Me.leGender.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("gender_code"))
            Me.leMaritalStatus.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("marital_status_code"))
            Me.leMaritalStatus.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("marital_status_code"))
            Me.leResidentialStatus.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("residential_status_code"))
            Me.leResidentialStatus.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("residential_status_code"))
            Me.leNationality.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("nationality_code"))
            Me.leNationality.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("nationality_code"))
            Me.leOtherNationality.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("other_nationality")).ToString.Trim
            Me.leOtherNationality.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("other_nationality"))

            Me.ctxtNameAsPerPan.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("name_as_per_pan"))
            Me.ctxtAdd1.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("add1"))
            Me.ctxtAdd2.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("add2"))
            Me.ctxtAdd3.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("add3"))
            Me.leOccupation.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("occupation_code"))
            Me.leOccupation.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("occupation_code"))
            Me.ctxtOccupationOther.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("occupation_other"))
            Me.ctxtAgeProof.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("age_proof"))
            Me.leAddressProof.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("address_proof"))
            Me.leAddressProof.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("address_proof"))
            Me.dtxtIssuedDate.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("issued_date"))
            Me.ctxtIssuedPlace.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("issued_place"))
            ucAddressDetails.TxtEditCity.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("city"))
            ' Both pin code columns go through MakeString with Integer as the type argument,
            ' unlike the text columns around them.
            Me.ntxtPinCode.Text = MakeString(Of Integer)(oDataTable.Rows(lnStartInd).Item("pin_code"))
            ucAddressDetails.TxtEditCountry.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("country"))
            Me.leState.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("state_code")).ToString.Trim
            Me.leState.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("state_code")).ToString.Trim
            Me.ntxtTelNo1.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("telno1"))
            Me.ntxtTelNo2.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("telno2"))
            Me.leUBOCode.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("ubo_key"))
            Me.leUBOCode.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("ubo_key"))
            Me.ctxtFatherName.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("father_name"))
            Me.dtxtDateOfBirth.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("date_of_birth"))
            Me.leCountryOfBirth.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_birth_country_key"))
            Me.ctxttaxpayidno.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_pay_id_no"))
            Me.leAddressType.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("address_type")).ToString.Trim
            Me.leAddressType.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("address_type")).ToString.Trim

            Me.leCountryofTax.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("country_of_tax"))

            ' The box receives whatever ShowXXX returns for the stored unique id, not the raw
            ' column value.
            Me.ctxtUniqueId.Text() = ShowXXX(MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("unique_id")).ToString, "Unique ID")
            Me.ctxtDirectorId.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("director_id"))
            Me.leListOfKYCDocument.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("list_of_kyc_documents"))

            ' This must stay before the check below, which reads leFatcaIDType.Text after its
            ' EditValue has been set here.
            Me.leFatcaIDType.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_id_type")).ToString.Trim

            ' The FATCA id number goes through ShowXXX only when system parameter 16 equals "True"
            ' and the id type text is "Pass Port Number". In every other case the raw column value
            ' is shown.
            If gArrSysParameters(16) = "True" Then
                If leFatcaIDType.Text.Trim = "Pass Port Number" Then
                    Me.ctxtFatcaIDNumber.Text() = ShowXXX(MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_id_number")), "Pass Port Number")
                Else
                    Me.ctxtFatcaIDNumber.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_id_number"))
                End If
            Else
                Me.ctxtFatcaIDNumber.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_id_number"))
            End If
            Me.leFatcaTaxResidence1.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_1_key"))
            Me.leFatcaTaxResidence1.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_1_key"))
            Me.ctxtFatcaTaxPayID1.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_payID_1"))
            Me.leTaxPayReason1.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_1_key"))
            Me.leTaxPayReason1.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_1_key"))
            Me.ctxtFatcaTaxpay1remark.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_pay_1_remark"))

            Me.leFatcaTaxResidence2.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_2_key"))
            Me.leFatcaTaxResidence2.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_2_key"))
            Me.ctxtFatcaTaxPayID2.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_payID_2"))
            Me.leTaxPayReason2.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_2_key"))
            Me.leTaxPayReason2.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_2_key"))
            Me.ctxtFatcaTaxpay2remark.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_pay_2_remark"))

            Me.leFatcaTaxResidence3.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_3_key"))
            Me.leFatcaTaxResidence3.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_3_key"))
            Me.ctxtFatcaTaxPayID3.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_payID_3"))
            Me.leTaxPayReason3.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_3_key"))
            Me.leTaxPayReason3.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_3_key"))
            Me.ctxtFatcaTaxpay3remark.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_pay_3_remark"))

            Me.leFatcaTaxResidence4.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_4_key"))
            Me.leFatcaTaxResidence4.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_4_key"))
            Me.ctxtFatcaTaxPayID4.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_payID_4"))
            Me.leTaxPayReason4.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_4_key"))
            Me.leTaxPayReason4.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_4_key"))
            Me.ctxtFatcaTaxpay4remark.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_pay_4_remark"))

            Me.leFatcaTaxResidence5.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_5_key"))
            Me.leFatcaTaxResidence5.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_residence_5_key"))
            Me.ctxtFatcaTaxPayID5.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_payID_5"))
            Me.leTaxPayReason5.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_5_key"))
            Me.leTaxPayReason5.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("tax_payNoReason_5_key"))
            Me.ctxtFatcaTaxpay5remark.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Fatca_tax_pay_5_remark"))

            Me.ctxtPerAdd1.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_add1"))
            Me.ctxtPerAdd2.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_add2"))
            Me.ctxtPerAdd3.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_add3"))
            Me.ctxtPerCity.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_city"))
            Me.ntxtPerPinCode.Text = MakeString(Of Integer)(oDataTable.Rows(lnStartInd).Item("perm_pin_code"))
            Me.ctxtPerCountry.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_country"))
            Me.lePerState.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_state_code")).ToString.Trim
            Me.lePerState.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("perm_state_code")).ToString.Trim
            ' The fatca_birth_place column fills two boxes: this one and ctxtFatcaPlaceofBirth
            ' further down.
            Me.ctxtfatcaBirthCity.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_birth_place"))
            Me.leFatherSpouseFlag.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("father_spouse_flag"))
            Me.leFatherSpouseFlag.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("father_spouse_flag"))
            Me.leFatherSpousePrefix.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("father_spouse_prefix")).ToString.Trim
            Me.leFatherSpousePrefix.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("father_spouse_prefix"))
            Me.ctxtOtherKYCDocument.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("other_kyc_documents"))
            Me.ctxtFatcaPlaceofBirth.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("fatca_birth_place"))
            Me.ntxtubopercentage.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("ubo_sharepercentage"))
            ' These flag columns are passed to Trim without MakeString, so a null value raises an
            ' exception. Control then jumps to the Catch, leaving the fields below unfilled. A
            ' trimmed "Y" gives CheckState 1 (checked); anything else gives 0.
            Me.chkdirector.CheckState = IIf(Trim(oDataTable.Rows(lnStartInd).Item("Director_flag")) = "Y", 1, 0)
            Me.chkauthorizesign.CheckState = IIf(Trim(oDataTable.Rows(lnStartInd).Item("authorized_sign_flag")) = "Y", 1, 0)
            Me.leReferredPrefix.EditValue = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Referral_prefix")).ToString.Trim
            Me.leReferredPrefix.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Referral_prefix"))
            Me.ctxtcitizenship.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("country_of_birth"))

            'The flag value may carry leading or trailing spaces, so it is trimmed first
            'and then compared with the flag character
            Me.chkUBO.CheckState = IIf(Trim(oDataTable.Rows(lnStartInd).Item("UBO_checked")) = "Y", 1, 0)

            Me.ctxtEIDnumber.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("EID_Number"))
            Me.ctxtRelID.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Rel_ID"))
            Me.ctxtReferenceID.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("Reference_ID"))
            Me.ctxtISDSTD.Text = MakeString(Of String)(oDataTable.Rows(lnStartInd).Item("isd_std"))
            ' The trimmed firm_no of the chosen row drives the firm detail section.
            Call FillAndSetFirmDetails(oDataTable.Rows(lnStartInd).Item("firm_no").ToString.Trim)

            ' SetSelect receives the whole result table, not just the chosen row, together with
            ' the firm grid.
            Call SetSelect(oDataTable, Me.grVwFirmDetails)

            'for keeping cursor position to selected row after record model is updated

            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, Me.grVwFirmDetails)
            End If

            ' This looks up the row by the reference code just written into ctxtReferenceCode, so
            ' it must run after that box is filled.
            Call FocusProperRow_GrvAlldata("reference_code", Me.ctxtReferenceCode.Text, pFirmNo, Nothing, Nothing)

            ' The navigator is set to Lnstr, the index in moDataTable, not to lnStartInd, which
            ' indexes the re-queried rows.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Me.TabbedControlGroup1.SelectedTabPage = LayoutControlGroup2

        Catch ex As Exception
            LD_CatchRoutine(ex, Me)
        Finally
            ' The result table is disposed whether the fill succeeded or failed. The early exits
            ' above happen before the Try, so this block does not run for them.
            oDataTable.Dispose()
            oDataTable = Nothing
        End Try

    End Sub
#End Region
End Class
