' Validates a client profile change request on this form and then submits it. INS gathers six
' typed request objects and runs confirmation prompts and contact lookups before it writes
' anything. For address/contact requests it builds lookup text around the trimmed email and mobile
' number; when CommonModule.IsValueTest matches a looked-up value, that text is tagged, logged and
' encrypted, and any returned row can reject the save. After the signature-approval gate, a
' changed signature is saved and uploaded, nominee address lengths are capped, and six inserts run
' in a fixed order sharing one generated EBA_ID. Option Compare Text makes the = and <> string
' comparisons here case-insensitive, such as the relation and SignChanged checks, but not
' String.Contains.
Option Compare Text

Imports CCMService.Entity
Imports System.IO
Imports CCMService.Common
Imports clientlevel
Imports ldschil
Imports TORVEDOR


Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

#Region " ----------------------- Variables --------------------"

    ''' <summary>
    ''' Shared across all instances of this form and joined into the LD-code-scoped email and mobile
    ''' lookups in INS, so it must be set before INS runs.
    ''' </summary>
    Public Shared CurrentLdCodeNo As String
    ''' <summary>
    ''' Holds the local path of the saved signature image after a signature change, or String.Empty
    ''' when the signature did not change; INS sets it on every call that passes the approval gate.
    ''' </summary>
    Private FullSignatureFilePath As String
    ''' <summary>
    ''' Supplies SignatureApprove, which gates saving, and NomineeChanged, which decides whether
    ''' nominee address lengths are checked; INS reads it unconditionally, so it must be assigned
    ''' first.
    ''' </summary>
    Private SessionModel As SignatureSessionModel
    ''' <summary>
    ''' Its RequestType chooses which confirmation or validation branch INS runs.
    ''' </summary>
    Friend gfrmacindtlwog As ProfileRequestChildForms

#End Region

#Region " --------------------- Public Methods ----------------- "


#End Region

#Region "------------------------ Private Methods --------------------"

    ''' <summary>
    ''' To insert profile master and sub part values
    ''' </summary>
    Private Function INS() As Boolean
        ' Any exception below, including a Nothing field hit by ToString or Length, goes to the
        ' Catch, so callers see the same False as a failed validation.
        Try
            ' Each request object is fetched by its ProfileRequestType key, and all six are passed
            ' together to the later steps; the address, name/sign and nominee objects are
            ' dereferenced below, so they must not be Nothing when their branch is reached.
            Dim Ins_Addr_Contact As AddressContRequest = GetCurrentRequestInstance(Of AddressContRequest)(ProfileRequestType.Address_Contact)
            Dim Ins_Third_Party As ThirdPartyRequest = GetCurrentRequestInstance(Of ThirdPartyRequest)(ProfileRequestType.ThirdPartyAuthorisation)
            Dim Ins_eCont_Diet As EContDietRequest = GetCurrentRequestInstance(Of EContDietRequest)(ProfileRequestType.E_Contract_DietActivation)
            Dim Ins_Bank_DPExpose As BankDPExposureRequest = GetCurrentRequestInstance(Of BankDPExposureRequest)(ProfileRequestType.Bank_DPDetails_Expose)
            Dim Ins_Nominee As NomineeRequest = GetCurrentRequestInstance(Of NomineeRequest)(ProfileRequestType.Nominee)
            Dim Ins_Name_Sign As NameSignRequest = GetCurrentRequestInstance(Of NameSignRequest)(ProfileRequestType.NameSignChange)
            Dim Request As Object = checkRequest(Ins_Addr_Contact, Ins_Third_Party, Ins_Bank_DPExpose, Ins_eCont_Diet, Ins_Nominee, Ins_Name_Sign)

            Dim IsApprovedSignature As Boolean = SessionModel.SignatureApprove
            UpdateRequestDetails(Ins_Addr_Contact, Ins_Third_Party, Ins_Bank_DPExpose, Ins_eCont_Diet, Ins_Nominee, Ins_Name_Sign)

            ' Diet activation and name/sign change requests need OK on the confirmation box;
            ' Cancel, or any other result, returns False before any lookup or write happens.
            If gfrmacindtlwog.RequestType = ProfileRequestType.E_Contract_DietActivation Then
                If CommonModule.ShowMessageBox(StringTable.Lookup(6213161), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information, Nothing) = DialogResult.OK Then
                Else
                    Return False
                End If
            End If


            ' Same confirmation, with the caption built from the looked-up text followed by the
            ' form's own title.
            If gfrmacindtlwog.RequestType = ProfileRequestType.NameSignChange Then
                If CommonModule.ShowMessageBox(StringTable.Lookup(6213161), StringTable.Lookup(1127371) & Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Information, Nothing) = DialogResult.OK Then
                Else
                    Return False
                End If
            End If

            'Check the Entered Email ID versus LDCodeNo & FirmNo In Client Level Master Profile

            If gfrmacindtlwog.RequestType = ProfileRequestType.Address_Contact Then
                ' Rejects the request outright when the trimmed email contains the looked-up text;
                ' String.Contains is case-sensitive here despite Option Compare Text.
                If CType(Ins_Addr_Contact, AddressContRequest).EmailId.ToString.Trim.Contains(StringTable.Lookup(6213365)) Then
                    Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6213384), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                Else
                    ' Each lookup below follows one pattern: query text is assembled from
                    ' StringTable fragments around the trimmed value, optionally test-tagged and
                    ' encrypted, and then run through GetDatatableValue, where any returned row
                    ' counts as a match.
                    Dim LDMasStr As String = ""
                    If CType(Ins_Addr_Contact, AddressContRequest).EmailId.ToString.Trim <> "" Then
                        ' This first email lookup is scoped to CurrentLdCodeNo and
                        ' CurrentFirmNumber; doubling single quotes turns o'neil into o''neil, so
                        ' the address cannot end the literal early.
                        LDMasStr = StringTable.Lookup(6213435) & CType(Ins_Addr_Contact, AddressContRequest).EmailId.ToString.Trim.Replace("'", "''") & StringTable.Lookup(6213554) & CurrentLdCodeNo & StringTable.Lookup(6213593) & CurrentFirmNumber & StringTable.Lookup(14452)
                        ' When IsValueTest equals the looked-up value, a Rnd() value is stored in
                        ' the shared CommonModule.IsValueItem and appended. The plain text is
                        ' logged, replaced by its EncryptSql form, and logged again;
                        ' GetDatatableValue receives the same IsValueTest flag.
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr)
                            LDMasStr = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr)
                        End If
                        Dim NewLDMasDatatable As DataTable = CommonModule.GetDatatableValue(LDMasStr, CommonModule.IsValueTest)
                        ' A match blocks the save only when EmailRelation equals the looked-up
                        ' value, compared case-insensitively; with any other relation, a match is
                        ' allowed through.
                        If NewLDMasDatatable.Rows.Count > 0 Then
                            If CType(Ins_Addr_Contact, AddressContRequest).EmailRelation = StringTable.Lookup(38878) Then
                                Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6213634), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                            End If
                        End If

                    End If

                    LDMasStr = ""
                    If CType(Ins_Addr_Contact, AddressContRequest).EmailId.ToString.Trim <> "" Then
                        ' Second email lookup, scoped to CurrentCommonClientNumber instead of the
                        ' LD code and firm, using the same relation rule.
                        LDMasStr = StringTable.Lookup(6213814) & CType(Ins_Addr_Contact, AddressContRequest).EmailId.ToString.Trim.Replace("'", "''") & StringTable.Lookup(2671655) & CurrentCommonClientNumber
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr)
                            LDMasStr = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr)
                        End If
                        Dim NewLDMasDatatable As DataTable = CommonModule.GetDatatableValue(LDMasStr, CommonModule.IsValueTest)
                        If NewLDMasDatatable.Rows.Count > 0 Then
                            If CType(Ins_Addr_Contact, AddressContRequest).EmailRelation = StringTable.Lookup(38878) Then
                                Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6213634), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                            End If
                        End If
                    End If

                    'Validate Mobile No 
                    LDMasStr = ""
                    ' Unlike the relation-checked lookups, this mobile lookup rejects on any
                    ' returned row, whatever MobileRelation holds.
                    If CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim <> "" Then
                        LDMasStr = StringTable.Lookup(6214002) & CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim.Replace("'", "''") & StringTable.Lookup(14452)
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr)
                            LDMasStr = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr)
                        End If
                        Dim NewLDMasDatatable As DataTable = CommonModule.GetDatatableValue(LDMasStr, CommonModule.IsValueTest)
                        If NewLDMasDatatable.Rows.Count > 0 Then
                            CommonModule.ShowMessageBox(StringTable.Lookup(6214134), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If

                    Dim LDMasStr1 As String = ""
                    If CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim <> "" Then
                        ' Mobile lookup scoped to CurrentCommonClientNumber; a match blocks only
                        ' when MobileRelation equals the looked-up value.
                        LDMasStr1 = StringTable.Lookup(2671287) & CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim.Replace("'", "''") & StringTable.Lookup(2671655) & CurrentCommonClientNumber
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr1 += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr1)
                            LDMasStr1 = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr1, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr1)
                        End If
                        Dim NewLDMasDatatable1 As DataTable = CommonModule.GetDatatableValue(LDMasStr1, CommonModule.IsValueTest)
                        If NewLDMasDatatable1.Rows.Count > 0 Then
                            If CType(Ins_Addr_Contact, AddressContRequest).MobileRelation = StringTable.Lookup(38878) Then
                                Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6214354), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                            End If
                        End If
                    End If


                    Dim LDMasStr2 As String = ""
                    If CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim <> "" Then
                        ' Mobile lookup scoped to CurrentLdCodeNo and CurrentFirmNumber; the
                        ' decision reads NewLDMasDatatable1 and applies the same relation rule.
                        LDMasStr2 = StringTable.Lookup(6214544) & CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim.Replace("'", "''") & StringTable.Lookup(6213554) & CurrentLdCodeNo & StringTable.Lookup(6213593) & CurrentFirmNumber & StringTable.Lookup(14452)
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr2 += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr2)
                            LDMasStr2 = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr2, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr2)
                        End If
                        Dim NewLDMasDatatable As DataTable = CommonModule.GetDatatableValue(LDMasStr2, CommonModule.IsValueTest)
                        Dim NewLDMasDatatable1 As DataTable = CommonModule.GetDatatableValue(LDMasStr2, CommonModule.IsValueTest)
                        If NewLDMasDatatable1.Rows.Count > 0 Then
                            If CType(Ins_Addr_Contact, AddressContRequest).MobileRelation = StringTable.Lookup(38878) Then
                                Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6214354), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                            End If
                        End If
                    End If


                    LDMasStr2 = ""
                    If CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim <> "" Then
                        ' Client-number-scoped mobile lookup built from a different starting
                        ' fragment, again blocking only for the matching relation.
                        LDMasStr2 = StringTable.Lookup(6214680) & CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim.Replace("'", "''") & StringTable.Lookup(2671655) & CurrentCommonClientNumber
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr2 += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr2)
                            LDMasStr2 = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr2, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr2)
                        End If
                        Dim NewLDMasDatatable As DataTable = CommonModule.GetDatatableValue(LDMasStr2, CommonModule.IsValueTest)
                        If NewLDMasDatatable.Rows.Count > 0 Then
                            If CType(Ins_Addr_Contact, AddressContRequest).MobileRelation = StringTable.Lookup(38878) Then
                                CommonModule.ShowMessageBox(StringTable.Lookup(6214354), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                            End If
                        End If
                    End If


                    LDMasStr2 = ""
                    If CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim <> "" Then

                        ' Built from the same fragments as the unconditional mobile lookup above,
                        ' so any returned row rejects regardless of relation.
                        LDMasStr2 = StringTable.Lookup(6214002) & CType(Ins_Addr_Contact, AddressContRequest).MobileNo.ToString.Trim.Replace("'", "''") & StringTable.Lookup(14452)
                        If CommonModule.IsValueTest = StringTable.Lookup(38015) Then
                            CommonModule.IsValueItem = CStr(Rnd())
                            LDMasStr2 += StringTable.Lookup(38018) & CommonModule.IsValueItem
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38023) & LDMasStr2)
                            LDMasStr2 = CCMService.Common.CommonCryptoEngine.EncryptSql(LDMasStr2, StringTable.Lookup(38056))
                            Logger.WriteLog(LogCategory.Information, StringTable.Lookup(38089) & LDMasStr2)
                        End If
                        Dim NewLDMasDatatable As DataTable = CommonModule.GetDatatableValue(LDMasStr2, CommonModule.IsValueTest)
                        If NewLDMasDatatable.Rows.Count > 0 Then
                            Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6214134), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    End If

                End If

            End If

            ' Applies to every request type, not only address/contact, and runs after all lookups;
            ' the wait form appears only once this check passes.
            If Not SessionModel.SignatureApprove Then
                Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6214824), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

            ' The signature upload and nominee checks below hide this wait form again before they
            ' show their failure message.
            WaitForm.Instance(StringTable.Lookup(3425078), Me) = True

            ' Ins_Name_Sign is read for every request type, so it must not be Nothing even when no
            ' signature change applies.
            If CType(Ins_Name_Sign, NameSignRequest).SignChanged = StringTable.Lookup(2193) Then
                ' The path format takes the first three characters of CurrentFirmNumber, so firm
                ' ABC123 gives ABC; a firm number shorter than three characters throws and ends in
                ' the Catch.
                FullSignatureFilePath = String.Format(StringTable.Lookup(6214877), CurrentFirmNumber.Substring(0, 3), CurrentCommonClientNumber, CommonModule.SignatureFileSuffix)
                ' An existing file with the same name is removed first, so the saved image
                ' replaces it.
                If File.Exists(FullSignatureFilePath) Then
                    File.Delete(FullSignatureFilePath)
                End If

                CType(Ins_Name_Sign, NameSignRequest).Sign.Save(FullSignatureFilePath)

                ' When the upload fails, nothing has been inserted yet and the saved local file
                ' stays on disk.
                If Not CommonModule.UploadSignatureFile(FullSignatureFilePath, Nothing, Nothing, Nothing, -1, StringTable.Lookup(3428303)) Then
                    WaitForm.Instance(StringTable.Lookup(1213146), Nothing) = False
                    Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6214918), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            Else
                ' Cleared so a path from an earlier call does not carry over.
                FullSignatureFilePath = String.Empty

            End If

            ' One identifier is generated per call and passed to every insert below, linking all
            ' rows of this request; Replace strips the looked-up text from the GUID string.
            Dim EBA_ID As String = Guid.NewGuid().ToString().Replace(StringTable.Lookup(65673), "")
            If SessionModel.NomineeChanged = StringTable.Lookup(2193) Then

                ' Each of the six nominee and guardian address lines is limited to 36 characters,
                ' so a 37-character line fails. Or evaluates every operand, so all six must be
                ' non-Nothing or Length throws.
                If CType(Ins_Nominee, NomineeRequest).DpNomAdd1.Length > 36 Or CType(Ins_Nominee, NomineeRequest).DpNomAdd2.Length > 36 Or CType(Ins_Nominee, NomineeRequest).DpNomAdd3.Length > 36 Or CType(Ins_Nominee, NomineeRequest).DpGuarAdd1.Length > 36 Or CType(Ins_Nominee, NomineeRequest).DpGuarAdd2.Length > 36 Or CType(Ins_Nominee, NomineeRequest).DpGuarAdd3.Length > 36 Then
                    [WaitForm].Instance(StringTable.Lookup(1213146), Nothing) = False
                    Dim ess As DialogResult = CommonModule.ShowMessageBox(StringTable.Lookup(6214987), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If

            ' The inserts run in this order and stop at the first False; rows written by earlier
            ' calls are not removed here. Ins_Nominee and Ins_Name_Sign reach only
            ' InsertProfileRequest.
            If Not InsertProfileRequest(Ins_Addr_Contact, Ins_Third_Party, Ins_Bank_DPExpose, Ins_eCont_Diet, Ins_Nominee, Ins_Name_Sign, EBA_ID) Then Return False
            If Not InsertBankDPDetails(Ins_Bank_DPExpose, EBA_ID) Then Return False 'Bank / DP
            If Not InsertEContractDetails(Ins_eCont_Diet, EBA_ID) Then Return False
            If Not InsertDematDetails(Ins_Bank_DPExpose, EBA_ID) Then Return False 'Demat
            If Not InsertThirdPartyDetails(Ins_Third_Party, EBA_ID) Then Return False 'Third Party
            If Not InsertDietActivation(Ins_eCont_Diet, EBA_ID) Then Return False
            Ins_Addr_Contact = Nothing
            Ins_Third_Party = Nothing
            Ins_eCont_Diet = Nothing
            Ins_Bank_DPExpose = Nothing
            Ins_Nominee = Nothing
            Ins_Name_Sign = Nothing
            Return True
        Catch ex As Exception
            ' After the error is shown, execution reaches End Function without a Return, so INS
            ' yields the Boolean default False.
            CommonModule.ShowError(ex, Nothing)
        End Try
    End Function
#End Region

End Class
