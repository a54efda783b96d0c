' Exports the FATCA details currently entered in the UsrFATCADet1 control to a flat text file as
' one delimited record. ExportDetails stamps the run with the current time, builds a file name
' from that stamp and opens a writer in the FILE_PATH_FATCA folder. It then concatenates a long,
' fixed sequence of control values into the form field out1, writes that line and closes the file.
' The form fields tDateRun, Rpath and out1 are shared state: this method overwrites all three and
' leaves them set after it returns. Any exception is shown to the user through ShowMsgERR instead
' of being passed to the caller.
Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' The record has no field names, so a reader of the file can tell fields apart only by their
    ''' position. Inserting, removing or reordering any append below shifts every later column.
    ''' </summary>
    Private Sub ExportDetails()
        Dim objWriter_3 As System.IO.StreamWriter = Nothing
        Try
            Dim p As String = ""
            ' The 14-digit stamp uses a 24-hour clock, so a run at 2:05:09 PM ends in 140509. It
            ' is computed once so that the file name and Rpath carry the same value.
            tDateRun = Now.ToString("yyyyMMddHHmmss")

            ' The file name is the fixed prefix followed by the stamp, with no extension. Because
            ' the stamp only goes down to the second, two exports in the same second produce the
            ' same name.
            p = "CCF03432" + tDateRun

            ' Rpath gets the same stamp with its own prefix and stays set on the form after this
            ' method returns.
            Rpath = "fatca" + tDateRun

            ' FILE_PATH_FATCA is joined by plain string concatenation, so it must already end with
            ' a directory separator. False makes the writer overwrite an existing file of the same
            ' name instead of appending to it, and Encoding.Default writes in the system's default
            ' code page. Creating the writer creates the file at once, so a failure while the
            ' record is built leaves an empty file behind.
            objWriter_3 = New System.IO.StreamWriter(FILE_PATH_FATCA + p, False,
                                  System.Text.Encoding.Default)

            ' out1 is a form field, so it must be cleared here. Otherwise text from an earlier
            ' export would be prefixed to this record.
            out1 = ""

            out1 &= ""

            ' Lookup editors contribute their EditValue and text boxes their Text. Each value is
            ' combined with DATA_SEPERATOR before it is appended, so every field is followed by a
            ' separator.
            out1 &= UsrFATCADet1.leFatcaDataSource.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaAddressType.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaPlaceofBirth.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaCountryofBirth.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTaxResidence1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxPayID1.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaIDProof1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTaxResidence2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxPayID2.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaIDProof2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTaxResidence3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxPayID3.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaIDProof3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTaxResidence4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxPayID4.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaIDProof4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSourceWealth.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaCorporateService.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTaxexemptcode.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaFFIFlag.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaGIINNo.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaNatureofBusiness.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaExchangeList.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaUccCategory.EditValue + DATA_SEPERATOR

            ' FH contributes only birth city and country code here. SH, TH and Guar each
            ' contribute nationality, country, country code and birth city, in that order, and POA
            ' repeats the same four fields further down.
            out1 &= UsrFATCADet1.ctxtfatcaFHBirthCity.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaFHcountrycode.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaSHNationality.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaSHCountry.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaSHcountrycode.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaSHBirthCity.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaTHNationality.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaTHCountry.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaTHcountrycode.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaTHBirthCity.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaGuarNationality.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaGuarCountry.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaGuarcountrycode.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaGuarBirthCity.Text + DATA_SEPERATOR

            ' A check box is written as "Y" when checked and "N" otherwise, and every check box in
            ' the record follows this rule.
            out1 &= IIf(UsrFATCADet1.chkFatcaUSResident.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkFatcaUSPermResident.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkFatcaUSCitizen.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTaxPayReason1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTaxPayReason2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTaxPayReason3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTaxPayReason4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxpay1remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxpay2remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxpay3remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTaxpay4remark.Text + DATA_SEPERATOR

            ' The declaration field uses the control's displayed Text, so its format follows what
            ' the control shows rather than its underlying value.
            out1 &= UsrFATCADet1.ddpCRSDeclaration.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaPOANationality.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lefatcaPOACountry.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaPOAcountrycode.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcaPOABirthCity.Text + DATA_SEPERATOR

            ' The SH block repeats data source, address type, four tax residence, taxpayer ID and
            ' ID proof groups, and source of wealth through exchange list. The same set for TH
            ' follows it, and their UCC category and place of birth fields come after the TH
            ' block.
            out1 &= UsrFATCADet1.leFatcaSHDataSource.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHAddressType.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHTaxResidence1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHTaxPayID1.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHIDProof1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHTaxResidence2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHTaxPayID2.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHIDProof2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHTaxResidence3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHTaxPayID3.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHIDProof3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHTaxResidence4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHTaxPayID4.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHIDProof4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHSourceWealth.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHCorporateService.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHTaxexemptcode.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHFFIFlag.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHGIINNo.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHNatureofBusiness.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHExchangeList.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHDataSource.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHAddressType.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHTaxResidence1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHTaxPayID1.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHIDProof1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHTaxResidence2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHTaxPayID2.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHIDProof2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHTaxResidence3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHTaxPayID3.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHIDProof3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHTaxResidence4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHTaxPayID4.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHIDProof4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHSourceWealth.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHCorporateService.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHTaxexemptcode.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHFFIFlag.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHGIINNo.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHNatureofBusiness.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHExchangeList.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaSHUccCategory.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaTHUccCategory.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaSHPlaceofBirth.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaTHPlaceofBirth.Text + DATA_SEPERATOR

            ' The SH and then the TH US status flags, tax pay reasons, remarks and CRS declaration
            ' follow the same order as the unprefixed set written earlier.
            out1 &= IIf(UsrFATCADet1.chkSHFatcaUSResident.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkSHFatcaUSPermResident.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkSHFatcaUSCitizen.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leSHTaxPayReason1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leSHTaxPayReason2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leSHTaxPayReason3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leSHTaxPayReason4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtSHFatcaTaxpay1remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtSHFatcaTaxpay2remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtSHFatcaTaxpay3remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtSHFatcaTaxpay4remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ddpSHCRSDeclaration.Text + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkTHFatcaUSResident.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkTHFatcaUSPermResident.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkTHFatcaUSCitizen.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTHTaxPayReason1.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTHTaxPayReason2.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTHTaxPayReason3.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leTHTaxPayReason4.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtTHFatcaTaxpay1remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtTHFatcaTaxpay2remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtTHFatcaTaxpay3remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtTHFatcaTaxpay4remark.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ddpTHCRSDeclaration.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaCountryofReg.EditValue + DATA_SEPERATOR

            ' Trim converts the EditValue to a String and strips leading and trailing spaces. Only
            ' these four lookups are trimmed; the other values are appended without trimming.
            out1 &= Trim(UsrFATCADet1.leFatcaNonIndFFiflag.EditValue).ToString + DATA_SEPERATOR

            out1 &= Trim(UsrFATCADet1.leFatcaFFiCategory.EditValue).ToString + DATA_SEPERATOR

            out1 &= Trim(UsrFATCADet1.leFatcaEntity.EditValue).ToString + DATA_SEPERATOR

            out1 &= Trim(UsrFATCADet1.leFatcaEntityCategory.EditValue).ToString + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtFatcaNonIndGIINNo.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaStatus.EditValue + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkW8BENE.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkPassiveNFFE.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaFatcalocalISICNo.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.leFatcaFatcaglobalISICNo.EditValue + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkEntityCRS.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkW9.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkRecalcitrant.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkDefFATCA.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkReporttoIRS.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lenonacholdertype.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lenonacholdersubtype.EditValue + DATA_SEPERATOR

            out1 &= UsrFATCADet1.lenfesubtype.EditValue + DATA_SEPERATOR

            ' Like the declaration fields, this field is written as the control's displayed text.
            out1 &= UsrFATCADet1.ddpNonSignaturedt.Text + DATA_SEPERATOR

            ' The three CRS flags, the three citizenship texts and the three FATCA flags each
            ' follow the same sequence of first, SH and TH entries.
            out1 &= IIf(UsrFATCADet1.chkCRSflag.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkshCRSflag.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkthCRSflag.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcafhcitizenship.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcashcitizenship.Text + DATA_SEPERATOR

            out1 &= UsrFATCADet1.ctxtfatcathcitizenship.Text + DATA_SEPERATOR
            out1 &= IIf(UsrFATCADet1.chkfhfatcaflag.Checked, "Y", "N") + DATA_SEPERATOR

            out1 &= IIf(UsrFATCADet1.chkshfatcaflag.Checked, "Y", "N") + DATA_SEPERATOR

            ' The last field still ends with DATA_SEPERATOR, so the record finishes with a
            ' trailing separator before the line break.
            out1 &= IIf(UsrFATCADet1.chkthfatcaflag.Checked, "Y", "N") + DATA_SEPERATOR


            ' The record goes out as a single line followed by an empty line, so the file ends
            ' with a blank line after the record.
            objWriter_3.WriteLine(out1)
            objWriter_3.WriteLine("")
            ' Closing flushes the buffered text to disk; until then nothing written above is
            ' certain to be in the file.
            objWriter_3.Close()
        Catch ex As Exception
            ' The error is reported to the user and not rethrown, so the caller cannot tell a
            ' failed export from a successful one.
            ShowMsgERR(ex, Me)
        Finally
            ' This runs on both paths. After an exception it releases the file handle, and after
            ' success it closes a writer that is already closed, which StreamWriter permits.
            If objWriter_3 IsNot Nothing Then objWriter_3.Close()
        End Try
    End Sub
End Class
