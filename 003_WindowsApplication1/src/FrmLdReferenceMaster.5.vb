' Option Compare Text makes every string comparison in this file case-insensitive. The code
' gathers the reference master form's fields into an ArrayList of "Label|value" strings headed by
' "1520". It sends that list with the name TO_DFMLCOMPLIANCE_REF and the session's gDbtr,
' gDbtrPswd and first user id through c_FncLdCallAuthorise. It then reads the reply: a reply whose
' first character is "0" yields the second delimited field as the charges, and any other reply is
' shown to the user and reported as False.
Option Compare Text

Imports WindowsApplication1.CLocalSettings
Imports WindowsApplication1.CCommonUse
Imports WindowsApplication1.LDMasterClass
Imports TORVEDOR.LCcallAuth
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Returns True and fills strAuthCharges only on a reply starting with "0". On any other reply
    ''' the ByRef argument keeps whatever value the caller passed in.
    ''' </summary>
    Private Function s_GetAuthorizeCharges(ByRef strAuthCharges As String) As Boolean

        ' Declared as Object, so the Substring and Split calls on the reply below are bound at run
        ' time against the string the call returns.
        Dim objBatch As Object
        Dim objArr() As String
        Dim lstrArrParams As New ArrayList

        ' "1520" is always the first entry, ahead of every label/value pair. The pairs follow in
        ' the exact order they are added here.
        lstrArrParams.Add("1520")
        ' Each entry is a fixed label, a pipe, then the field's value, for example "Firm|" &
        ' Firms.
        lstrArrParams.Add("Cucat|" & mCucat)
        lstrArrParams.Add("Firm|" & Firms)
        lstrArrParams.Add("Reference Code|" & ctxtReferenceCode.Text)
        lstrArrParams.Add("Reference Name|" & ctxtReferenceName.Text)
        lstrArrParams.Add("Address 1|" & ctxtAdd1.Text)
        lstrArrParams.Add("Address 2|" & ctxtAdd2.Text)
        lstrArrParams.Add("Address 3|" & ctxtAdd3.Text)
        lstrArrParams.Add("City Name|" & ucCityCountry.TxtEditCity.Text.Trim)
        ' A blank pin code is sent as 0 rather than empty: "" gives "PinCode|0", while "400001"
        ' gives "PinCode|400001".
        lstrArrParams.Add("PinCode|" & IIf(ntxtPinCode.Text.Trim = "", 0, ntxtPinCode.Text.Trim))
        lstrArrParams.Add("Country|" & ucCityCountry.TxtEditCountry.Text.Trim)
        lstrArrParams.Add("Designation|" & leDesignation.Text.Trim)
        lstrArrParams.Add("EmailId|" & ctxtEmailId.Text.Trim)
        lstrArrParams.Add("TelNo1|" & ntxtTelNo1.Text.Trim)
        lstrArrParams.Add("TelNo2|" & ntxtTelNo2.Text.Trim)
        lstrArrParams.Add("PanNo|" & ctxtpanNo.Text.Trim)
        ' Takes the first four characters of gStrCBU. The string must be at least four characters
        ' long, or Substring throws ArgumentOutOfRangeException.
        lstrArrParams.Add("JointAccount|" & gStrCBU.Substring(0, 4))
        lstrArrParams.Add("Cucat Name|" & mCucatDesc)
        lstrArrParams.Add("Cucat Type|" & mcat)

        ' Lookup editors read through EditValue send the editor's stored value, while those read
        ' through Text, such as leState and lePerState, send the displayed text.
        lstrArrParams.Add("Gender|" & leGender.EditValue.Trim)
        lstrArrParams.Add("Marital Status|" & leMaritalStatus.EditValue.Trim)
        lstrArrParams.Add("Nationality|" & leNationality.EditValue.Trim)
        lstrArrParams.Add("Other Nationality|" & leOtherNationality.Text.Trim)
        lstrArrParams.Add("Residential Status|" & leResidentialStatus.EditValue.Trim)
        lstrArrParams.Add("Name As Per Pan|" & ctxtNameAsPerPan.Text.Trim)
        lstrArrParams.Add("CKYC Identifier|" & leState.Text)
        lstrArrParams.Add("Occupation|" & leOccupation.EditValue.Trim)
        lstrArrParams.Add("Occupation Other|" & ctxtOccupationOther.Text.Trim)
        lstrArrParams.Add("Age Proof|" & ctxtAgeProof.Text.Trim)
        lstrArrParams.Add("Address Proof|" & leAddressProof.EditValue.Trim)
        lstrArrParams.Add("UBO Code|" & leUBOCode.EditValue.Trim)
        lstrArrParams.Add("Father's Name|" & ctxtFatherName.EditValue.Trim)
        ' A blank date sends an empty value; otherwise the date is formatted day first, so 5 March
        ' 1990 becomes "05/03/1990". Both IIf branches are evaluated either way.
        lstrArrParams.Add("Date Of Birth|" & IIf(dtxtDateOfBirth.Text.Trim = "", "", dtxtDateOfBirth.DateTime.ToString("dd/MM/yyyy")))
        lstrArrParams.Add("Country Of Birth|" & leCountryOfBirth.EditValue.Trim)
        lstrArrParams.Add("Taxpayer Id No|" & ctxttaxpayidno.EditValue.Trim)
        lstrArrParams.Add("Address Type|" & leAddressType.EditValue.Trim)
        lstrArrParams.Add("Country of Tax|" & leCountryofTax.EditValue.Trim)
        lstrArrParams.Add("Issued Place|" & ctxtIssuedPlace.Text.Trim)
        lstrArrParams.Add("Issued Date|" & IIf(dtxtIssuedDate.Text.Trim = "", "", dtxtIssuedDate.DateTime.ToString("dd/MM/yyyy")))
        lstrArrParams.Add("List Of KYC Document|" & leListOfKYCDocument.EditValue.Trim)
        lstrArrParams.Add("FatcaIDType|" & leFatcaIDType.EditValue.Trim)
        lstrArrParams.Add("FatcaIDNumber|" & ctxtFatcaIDNumber.Text.Trim)
        lstrArrParams.Add("FatcaTaxResidence1|" & leFatcaTaxResidence1.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPayID1|" & ctxtFatcaTaxPayID1.Text.Trim)
        lstrArrParams.Add("FatcaTaxPayReason1|" & leTaxPayReason1.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPay1Remark|" & ctxtFatcaTaxpay1remark.Text.Trim)
        lstrArrParams.Add("FatcaTaxResidence2|" & leFatcaTaxResidence2.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPayID2|" & ctxtFatcaTaxPayID2.Text.Trim)
        lstrArrParams.Add("FatcaTaxPayReason2|" & leTaxPayReason2.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPay2Remark|" & ctxtFatcaTaxpay2remark.Text.Trim)
        lstrArrParams.Add("FatcaTaxResidence3|" & leFatcaTaxResidence3.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPayID3|" & ctxtFatcaTaxPayID3.Text.Trim)
        lstrArrParams.Add("FatcaTaxPayReason3|" & leTaxPayReason3.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPay3Remark|" & ctxtFatcaTaxpay3remark.Text.Trim)
        lstrArrParams.Add("FatcaTaxResidence4|" & leFatcaTaxResidence4.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPayID4|" & ctxtFatcaTaxPayID4.Text.Trim)
        lstrArrParams.Add("FatcaTaxPayReason4|" & leTaxPayReason4.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPay4Remark|" & ctxtFatcaTaxpay4remark.Text.Trim)
        lstrArrParams.Add("FatcaTaxResidence5|" & leFatcaTaxResidence5.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPayID5|" & ctxtFatcaTaxPayID5.Text.Trim)
        lstrArrParams.Add("FatcaTaxPayReason5|" & leTaxPayReason5.EditValue.Trim)
        lstrArrParams.Add("FatcaTaxPay5Remark|" & ctxtFatcaTaxpay5remark.Text.Trim)
        lstrArrParams.Add("Per Add1|" & ctxtPerAdd1.Text.Trim)
        lstrArrParams.Add("Per Add2|" & ctxtPerAdd2.Text.Trim)
        lstrArrParams.Add("Per Add3|" & ctxtPerAdd3.Text.Trim)
        lstrArrParams.Add("Per City Name|" & ctxtPerCity.Text.Trim)
        ' The permanent-address pin code follows the same rule as the first one: blank becomes 0.
        lstrArrParams.Add("Per Pin Code|" & IIf(ntxtPerPinCode.Text.Trim = "", 0, ntxtPerPinCode.Text.Trim))
        lstrArrParams.Add("Per Country|" & ctxtPerCountry.Text.Trim)
        lstrArrParams.Add("Per State|" & lePerState.Text)
        lstrArrParams.Add("Fatca Birth City|" & ctxtfatcaBirthCity.Text.Trim)
        lstrArrParams.Add("Fatca Place Of Birth|" & ctxtFatcaPlaceofBirth.Text.Trim)
        lstrArrParams.Add("Other KYC Document|" & ctxtOtherKYCDocument.Text.Trim)
        lstrArrParams.Add("Spouse Father Flag|" & leFatherSpouseFlag.EditValue.Trim)
        lstrArrParams.Add("Spouse Father Prefix|" & leFatherSpousePrefix.EditValue.Trim)
        ' Val reads the leading number and ignores the rest, so "12.5%" sends 12.5 and "abc" sends
        ' 0.
        lstrArrParams.Add("UBOPercentage|" & Val(ntxtubopercentage.Text.Trim))
        ' Only a fully checked box sends "Y"; an unchecked or indeterminate box sends "N". The
        ' same rule applies to AuthorizeSign and UBO.
        lstrArrParams.Add("Director|" & IIf(chkdirector.CheckState = CheckState.Checked, "Y", "N"))
        lstrArrParams.Add("AuthorizeSign|" & IIf(chkauthorizesign.CheckState = CheckState.Checked, "Y", "N"))
        lstrArrParams.Add("Referred Prefix|" & leReferredPrefix.EditValue.Trim)
        lstrArrParams.Add("Citizenship|" & ctxtcitizenship.Text.Trim)
        lstrArrParams.Add("UBO|" & IIf(chkUBO.CheckState = CheckState.Checked, "Y", "N"))
        lstrArrParams.Add("EID Number|" & ctxtEIDnumber.Text.Trim)
        lstrArrParams.Add("Rel ID|" & ctxtRelID.Text.Trim)
        lstrArrParams.Add("Customer ID|" & ctxtReferenceID.Text.Trim)
        lstrArrParams.Add("ISDSTD|" & ctxtISDSTD.Text.Trim)

        ' The trailing 1 and the user id come from the session array garrUserIds, and the returned
        ' reply is kept as one delimited string.
        objBatch = c_FncLdCallAuthorise("TO_DFMLCOMPLIANCE_REF", lstrArrParams, gDbtr, gDbtrPswd, garrUserIds(0), 1)

        ' The reply is split on mP_Delimeter, matching it case-insensitively. The resulting fields
        ' are used only after the success check below.
        objArr = Split(objBatch, mP_Delimeter, , CompareMethod.Text)

        ' The reply's first character decides the outcome, and only "0" counts as success.
        If objBatch.Substring(0, 1) <> "0" Then
            ' On failure the whole reply text is shown as the message, with the form's title as
            ' the caption.
            Dim dialog_RD As DialogResult = ShowMessageBox(objBatch, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If

        ' The charges are the second delimited field, trimmed. The reply must therefore contain at
        ' least one delimiter, or objArr(1) is out of range.
        strAuthCharges = objArr(1).Trim
        Return True

    End Function

End Class
