' Builds two delimited CSV files for a client profile change: a one-record parameter file and a
' bank details file. Each is written under gcLocalOutPutFolder through WriteDataToFile and then
' sent with Ftptransfer. CreatePIndexFile lays out values by position from six request objects
' plus form-level values such as CurrentClientCode, CNOMINEEFLAG and CDPNOMINEEFLAG.
' CreateBankFile writes one line per trading and DP bank record and sets
' ProfileRequestFlag.BANKFLAG when any record is active. Each function names its file from
' pFileID, keeps that name in a form-level field, and returns False on a write failure, a transfer
' failure or any exception, otherwise True. Option Compare Text makes the = and <> string tests
' below ignore case.
Option Compare Text

Imports CCMService

Imports CCMService.Common
Imports System.Text
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Globalization
Imports DevExpress.XtraVerticalGrid

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variables"
#End Region

#Region "Functions/Sub Routines"


    ''' <summary>
    ''' Returns True only after the parameter file has been both written and transferred. Every
    ''' value is appended followed by FileSeparator, so the receiver can tell fields apart only by
    ''' position. Inserting, removing or reordering any Append shifts every later field.
    ''' </summary>
    Private Function CreatePIndexFile(pAddType As AddressContRequest,
                                      pThridParty As ThirdPartyRequest, pBankDpExposure As BankDPExposureRequest,
                                      pEConDietSeg As EContDietRequest, pNomRequest As NomineeRequest,
                                      pNameSign As NameSignRequest, pFileID As String) As Boolean
        Try
            Dim mclocaloutputpath As String
            Dim mcsyub As New System.Text.StringBuilder
            ' The record always opens with the constant "U", followed by the client code held in
            ' CurrentClientCode rather than taken from any of the request parameters.
            mcsyub.Append("U" & FileSeparator)
            mcsyub.Append(CurrentClientCode & FileSeparator) 'ClientCode
            mcsyub.Append(pAddType.CorrAddressChanged & FileSeparator) 'AddressChangeFlag
            mcsyub.Append(pAddType.CorrAddress1 & FileSeparator) 'CorrAddressLine1
            mcsyub.Append(pAddType.CorrAddress2 & FileSeparator) 'CorrAddressLine2
            mcsyub.Append(pAddType.CorrAddress3 & FileSeparator) 'CorrAddressLine3
            mcsyub.Append(pAddType.CorrCountry & FileSeparator) 'CorrCountry
            mcsyub.Append(pAddType.CorrState & FileSeparator) 'CorrState
            mcsyub.Append(pAddType.CorrCity & FileSeparator) 'CorrCity
            mcsyub.Append(pAddType.CorrPinCode & FileSeparator) 'AddressPinCode
            mcsyub.Append(pAddType.CorrProofCode & FileSeparator) 'CorrProofCode
            mcsyub.Append(pAddType.CorrProofId & FileSeparator) 'CorrProofId
            ' The "/" in a custom .NET date format is the culture's date separator, not a
            ' literal slash. The invariant culture is passed, so 5 March 2021 is always written as
            ' "05/03/2021", whatever culture the program runs under.
            mcsyub.Append(pAddType.CorrProofDateOfIssue.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'CorrProofDateOfIssue
            mcsyub.Append(pAddType.CorrProofDateOfExpiry.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'CorrProofDateOfExpiry
            ' The permanent-address flag is decided by the first address line, not only by
            ' PermAddressChanged. An empty PermAddress1 writes "N" even when PermAddressChanged is
            ' "Y". Under VB string comparison a Nothing value also equals "", so a null first line
            ' gives "N" too.
            If pAddType.PermAddress1 = "" Then
                mcsyub.Append("N" & FileSeparator) ' perm address change flag
            Else
                mcsyub.Append(pAddType.PermAddressChanged & FileSeparator) ' perm address change flag
            End If
            mcsyub.Append(pAddType.PermAddress1 & FileSeparator) 'PermanentAddressLine1
            mcsyub.Append(pAddType.PermAddress2 & FileSeparator) 'PermanentAddressLine2
            mcsyub.Append(pAddType.PermAddress3 & FileSeparator) 'PermanentAddressLine3
            mcsyub.Append(pAddType.PermCountry & FileSeparator) 'PermCountry
            mcsyub.Append(pAddType.PermState & FileSeparator) 'PermState
            mcsyub.Append(pAddType.PermCity & FileSeparator) 'PermCity
            mcsyub.Append(pAddType.PermPinCode & FileSeparator) 'AddressPinCode
            mcsyub.Append(pAddType.PermProofCode & FileSeparator) 'PermProofCode
            mcsyub.Append(pAddType.PermProofId & FileSeparator) 'PermProofId
            mcsyub.Append(pAddType.PermProofDateOfIssue.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'PermProofDateOfIssue
            mcsyub.Append(pAddType.PermProofDateOfExpiry.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'PermProofDateOfExpiry
            mcsyub.Append(pAddType.ContactChanged & FileSeparator) ' Contact Change Flag
            mcsyub.Append(pAddType.MobileNo & FileSeparator) 'MobileNo
            mcsyub.Append(pAddType.OfficeNo & FileSeparator) 'OfficeNo
            mcsyub.Append(pAddType.ResNo & FileSeparator) 'ResNo
            mcsyub.Append(pAddType.FaxNo & FileSeparator) 'FaxNo
            mcsyub.Append(pAddType.EmailId & FileSeparator) 'EmailId
            ' SubContactDetails is not written into this record; it is only copied into the
            ' form-level field mcsubcontactdetails, and nothing else in this method reads it.
            mcsubcontactdetails = pAddType.SubContactDetails
            mcsyub.Append(pThridParty.ThirdPartyAuth & FileSeparator) 'ThirdPartyAuth
            mcsyub.Append(pThridParty.ThirdPartyName & FileSeparator) 'ThirdPartyName
            mcsyub.Append(pThridParty.ThirdPartyMobile & FileSeparator) 'ThirdPartyMobile
            mcsyub.Append(pThridParty.ThirdPartyPhone & FileSeparator) 'ThirdPartyPhone
            mcsyub.Append(pThridParty.ThirdPartyRelation & FileSeparator) 'ThirdPartyRelation
            mcsyub.Append(pThridParty.ThirdPartyPan & FileSeparator) 'ThirdPartyPan
            mcsyub.Append(pThridParty.TradingACClosureDTChanged & FileSeparator) ' TradingAcClosure Flag
            mcsyub.Append(pThridParty.TradingACClosureDT.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'TradingACClosureDT
            mcsyub.Append(pThridParty.DPACClosureDTChanged & FileSeparator) ' DpACClosure Flag
            mcsyub.Append(pThridParty.DPACClosureDT.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'DPACClosureDT
            mcsyub.Append(pThridParty.DormACActivateChanged & FileSeparator) ' DormAC Activation Flag 
            mcsyub.Append(pThridParty.DormACActivate & FileSeparator) 'DormACActivate
            mcsyub.Append(pBankDpExposure.ExposureChanged & FileSeparator) 'ExposureChanged Flag
            mcsyub.Append(pBankDpExposure.IsHighMultiplier & FileSeparator) 'HighMultiplier 
            mcsyub.Append(pBankDpExposure.IsMarginPlus & FileSeparator) 'MarginPlus
            mcsyub.Append(pBankDpExposure.IsPTSTClient & FileSeparator) 'PSTS Flag
            mcsyub.Append(pThridParty.NewPanNoChanged & FileSeparator) 'Pan No Changed
            mcsyub.Append(pThridParty.NewPanNo & FileSeparator) 'New PanNo 
            mcsyub.Append(pEConDietSeg.ContractChanged & FileSeparator) 'Contract Change Flag
            mcsyub.Append(pEConDietSeg.EConfirmation & FileSeparator) 'EOND
            ' These two fields are fixed: "N" and a single space are written whatever the request
            ' objects hold.
            mcsyub.Append("N" & FileSeparator) 'email or print
            mcsyub.Append(" " & FileSeparator) 'emailid
            mcsyub.Append(pEConDietSeg.OnlineDietChanged & FileSeparator) 'Ibt Change Flag
            mcsyub.Append(pEConDietSeg.IBTDiet & FileSeparator) 'IBT Diet
            mcsyub.Append(pEConDietSeg.IBTWebPortal & FileSeparator) 'IBT portal
            mcsyub.Append(pEConDietSeg.IBTMobile & FileSeparator) 'IBT mobile
            mcsyub.Append(pEConDietSeg.IBTTablet & FileSeparator) 'IBT tab
            mcsyub.Append(pEConDietSeg.SmsActiveFlag & FileSeparator) 'SMS flag
            mcsyub.Append(pEConDietSeg.UccServiceReq & FileSeparator) 'UCC flag
            mcsyub.Append(pNomRequest.NomineeName & FileSeparator) 'NomineeName
            mcsyub.Append(pNomRequest.NomRelation & FileSeparator) 'NomRelation
            mcsyub.Append(pNomRequest.NomPanNo & FileSeparator) 'NomPanNo
            mcsyub.Append(pNomRequest.NomDOB.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'NomDOB
            mcsyub.Append(pNomRequest.NomAdd1 & FileSeparator) 'NomAdd1
            mcsyub.Append(pNomRequest.NomAdd2 & FileSeparator) 'NomAdd2
            mcsyub.Append(pNomRequest.NomAdd3 & FileSeparator) 'NomAdd3
            mcsyub.Append(pNomRequest.NomCity & FileSeparator) 'NomCity
            mcsyub.Append(pNomRequest.NomState & FileSeparator) 'NomState
            mcsyub.Append(pNomRequest.NomPinCode & FileSeparator) 'NomPinCode
            mcsyub.Append(pNomRequest.NomCountry & FileSeparator) 'NomCountry
            mcsyub.Append(pNomRequest.NomResNo & FileSeparator) 'NomResNo
            mcsyub.Append(pNomRequest.NomFaxNo & FileSeparator) 'NomFaxNo
            mcsyub.Append(pNomRequest.NomMobNo & FileSeparator) 'NomMobNo
            mcsyub.Append(pNomRequest.IsMinor & FileSeparator) 'NomNisMinor
            mcsyub.Append(pNomRequest.NomEmail & FileSeparator) 'NomEmail
            mcsyub.Append(pNomRequest.GuarChanged & FileSeparator) 'GuarChanged
            mcsyub.Append(pNomRequest.GuardianName & FileSeparator) 'GuardianName
            mcsyub.Append(pNomRequest.GuarRelation & FileSeparator) 'GuarRelation
            mcsyub.Append(pNomRequest.GuarPanNo & FileSeparator) 'GuarPanNo
            mcsyub.Append(pNomRequest.GuarDOB.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'GuarDOB
            mcsyub.Append(pNomRequest.GuarAdd1 & FileSeparator) 'GuarAdd1
            mcsyub.Append(pNomRequest.GuarAdd2 & FileSeparator) 'GuarAdd2
            mcsyub.Append(pNomRequest.GuarAdd3 & FileSeparator) 'GuarAdd3
            mcsyub.Append(pNomRequest.GuarCity & FileSeparator) 'GuarCity
            mcsyub.Append(pNomRequest.GuarState & FileSeparator) 'GuarState
            mcsyub.Append(pNomRequest.GuarPinCode & FileSeparator) 'GuarPincode
            mcsyub.Append(pNomRequest.GuarCountry & FileSeparator) 'GuarCountry
            mcsyub.Append(pNomRequest.GuarResNo & FileSeparator) 'GuarResNo
            mcsyub.Append(pNomRequest.GuarFaxNo & FileSeparator) 'GuarFaxNo
            mcsyub.Append(pNomRequest.GuarMobNo & FileSeparator) 'GuarMobNo
            mcsyub.Append(pNameSign.FirstHolderNameChanged & FileSeparator) 'FirstHolderNameChangedFlag
            mcsyub.Append(pNameSign.FirstName1Holder & FileSeparator) 'FirstName1Holder
            mcsyub.Append(pNameSign.MiddleName1Holder & FileSeparator) 'MiddleName1Holder
            mcsyub.Append(pNameSign.LastName1Holder & FileSeparator) 'LastName1Holder
            mcsyub.Append(pNameSign.SecondHolderNameChanged & FileSeparator) 'SecondHolderNameChangedFlag
            mcsyub.Append(pNameSign.FirstName2Holder & FileSeparator) 'FirstName2Holder
            mcsyub.Append(pNameSign.MiddleName2Holder & FileSeparator) 'MiddleName2Holder
            mcsyub.Append(pNameSign.LastName2Holder & FileSeparator) 'LastName2Holder
            mcsyub.Append(pNameSign.ThirdHolderNameChanged & FileSeparator) 'ThirdHolderNameChangedFlag
            mcsyub.Append(pNameSign.FirstName3Holder & FileSeparator) 'FirstName3Holder
            mcsyub.Append(pNameSign.MiddleName3Holder & FileSeparator) 'MiddleName3Holder
            mcsyub.Append(pNameSign.LastName3Holder & FileSeparator) 'LastName3Holder
            mcsyub.Append(pNomRequest.DpNomineeName & FileSeparator) 'DpNomineeName
            mcsyub.Append(pNomRequest.DpNomRelation & FileSeparator) 'DpNomRelation
            mcsyub.Append(pNomRequest.DpnomPanNo & FileSeparator) 'DpnomPanNo
            mcsyub.Append(pNomRequest.DpNomDOB.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'DpNomDOB
            mcsyub.Append(pNomRequest.DpNomAdd1 & FileSeparator) 'DpNomAdd1
            mcsyub.Append(pNomRequest.DpNomAdd2 & FileSeparator) 'DpNomAdd2
            mcsyub.Append(pNomRequest.DpNomAdd3 & FileSeparator) 'DpNomAdd3
            mcsyub.Append(pNomRequest.DpNomCity & FileSeparator) 'DpNomCity
            mcsyub.Append(pNomRequest.DpNomState & FileSeparator) 'DpNomState
            mcsyub.Append(pNomRequest.DpNomPinCode & FileSeparator) 'DpNomPinCode
            mcsyub.Append(pNomRequest.DpNomCountry & FileSeparator) 'DpNomCountry
            mcsyub.Append(pNomRequest.DpNomResNo & FileSeparator) 'DpNomResNo
            mcsyub.Append(pNomRequest.DpNomineeFaxNo & FileSeparator) 'DpNomFaxNo
            mcsyub.Append(pNomRequest.DpNomineeMobNo & FileSeparator) 'DpNomMobNo
            mcsyub.Append(pNomRequest.DpIsMinor & FileSeparator) 'DpNomNisMinor
            mcsyub.Append(pNomRequest.DpNomEmail & FileSeparator) 'DpNomEmail
            mcsyub.Append(pNomRequest.DpGuardianFlag & FileSeparator) 'DpGuardianFlag
            mcsyub.Append(pNomRequest.DpGuardianName & FileSeparator) 'DpGuardianName
            mcsyub.Append(pNomRequest.DpGuarRelation & FileSeparator) 'DpGuarRelation
            mcsyub.Append(pNomRequest.DpGuarPanNo & FileSeparator) 'DpGuarPanNo
            mcsyub.Append(pNomRequest.DpGuarDOB.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'DpGuarDOB
            mcsyub.Append(pNomRequest.DpGuarAdd1 & FileSeparator) 'DpGuarAdd1
            mcsyub.Append(pNomRequest.DpGuarAdd2 & FileSeparator) 'DpGuarAdd2
            mcsyub.Append(pNomRequest.DpGuarAdd3 & FileSeparator) 'DpGuarAdd3
            mcsyub.Append(pNomRequest.DpGuarCity & FileSeparator) 'DpGuarCity
            mcsyub.Append(pNomRequest.DpGuarState & FileSeparator) 'DpGuarState
            mcsyub.Append(pNomRequest.DpGuarPinCode & FileSeparator) 'DpGuarPinCode
            mcsyub.Append(pNomRequest.DpGuarCountry & FileSeparator) 'DpGuarCountry
            mcsyub.Append(pNomRequest.DpGuarResNo & FileSeparator) 'DpGuarResNo
            mcsyub.Append(pNomRequest.DpGuarFaxNo & FileSeparator) 'DpGuarFaxNo
            mcsyub.Append(pNomRequest.DpGuarMobNo & FileSeparator) 'DpGuarMobNo		
            ' These two flags come from form-level values rather than from pNomRequest, so they
            ' must hold the intended values before this method runs.
            mcsyub.Append(CNOMINEEFLAG & FileSeparator) 'cnomineeflag
            mcsyub.Append(CDPNOMINEEFLAG & FileSeparator) 'cdpnomineeflag

            mcsyub.Append(pAddType.MobileNo1 & FileSeparator) 'MobileNo1
            mcsyub.Append(pAddType.EmailIdCC & FileSeparator) 'EmailIdCC
            mcsyub.Append(pAddType.ProofType & FileSeparator) 'ProofType
            mcsyub.Append(pAddType.ProofId & FileSeparator) 'ProofId
            mcsyub.Append(pAddType.ProofPlaceofIssue & FileSeparator)
            mcsyub.Append(pAddType.ProofDateofIssue.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'proofdateofissue
            mcsyub.Append(pAddType.ProofDateofExpiry.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator) 'proofdateofexpiry
            mcsyub.Append(pAddType.IsdCode & FileSeparator) 'Isdcode

            mcsyub.Append(pThridParty.AuthorisationDetails & FileSeparator)
            mcsyub.Append(pThridParty.AuthorizationType & FileSeparator)
            mcsyub.Append(pThridParty.AuthorizationDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator)
            mcsyub.Append(pAddType.Krafathername & FileSeparator)
            mcsyub.Append(pAddType.KraNationalityCode & FileSeparator)   'KraNationality code 01 = Indian
            Dim kraNationCode As String = ""
            ' The field after the nationality code is always written, keeping the column count the
            ' same. It is empty when the code text is "01", and otherwise holds
            ' KraNationalityOther. For example, a code of "05" with other text "X" writes "05",
            ' then "X".
            kraNationCode = pAddType.KraNationalityCode.ToString
            If kraNationCode = "01" Then
                mcsyub.Append("" & FileSeparator)
            Else
                mcsyub.Append(pAddType.KraNationalityOther & FileSeparator)    'other nationality if code is not 01
            End If
            mcsyub.Append(pAddType.KraDob.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator)

            mcsyub.Append(pAddType.KraOccupationcode & FileSeparator)
            Dim kraOccCode As String = ""
            ' This is the reverse of the nationality rule: the occupation text is written only
            ' when the code text is "99", and an empty field is written in its place for any other
            ' code.
            kraOccCode = pAddType.KraOccupationcode.ToString  ' 99 is for other occupation 
            If kraOccCode = "99" Then
                mcsyub.Append(pAddType.KraOccupationOther & FileSeparator)
            Else
                mcsyub.Append("" & FileSeparator)
            End If

            mcsyub.Append(pAddType.KraDocProof & FileSeparator)
            mcsyub.Append(pAddType.KraIPVPersonName & FileSeparator)
            mcsyub.Append(pAddType.KraIpvDesignation & FileSeparator)
            mcsyub.Append(pAddType.KraIpvOrganization & FileSeparator)
            mcsyub.Append(pAddType.KraGender & FileSeparator)
            mcsyub.Append(pAddType.KraMarital & FileSeparator)
            ' A constant 0 is written in this position for every request, independent of the
            ' parameters.
            mcsyub.Append(0 & FileSeparator)
            mcsyub.Append(pBankDpExposure.EquityCommodityCode & FileSeparator)   'newly added
            mcsyub.Append(pBankDpExposure.CurrencyCode & FileSeparator)    'newly added

            mcsyub.Append(pAddType.MobileRelation & FileSeparator)

            mcsyub.Append(pAddType.EmailRelation & FileSeparator)

            mcsyub.Append(pAddType.NoMobile & FileSeparator)

            mcsyub.Append(pAddType.NoEmail & FileSeparator)

            mcsyub.Append(pEConDietSeg.CAICODE & FileSeparator)

            mcsyub.Append(pEConDietSeg.NNETWORTH & FileSeparator)
            mcsyub.Append(pEConDietSeg.DNETWORTHDATE.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & FileSeparator)
            mcsyub.Append(pEConDietSeg.CCURRMCODE & FileSeparator)   'newly added for currency function 
            mcsyub.Append(pEConDietSeg.CCURDEALERCODE & FileSeparator)
            mcsyub.Append(pNameSign.Delinkingflag & FileSeparator)

            ' The trimmed remark is kept in the form-level field mcdelinkremark as well as written
            ' here, so leading and trailing spaces never reach the file.
            mcdelinkremark = pNameSign.DelinkRemark.ToString().Trim
            mcsyub.Append(mcdelinkremark & FileSeparator)  'sps p_126
            mcsyub.Append(pAddType.AddressPreferenceFlag & FileSeparator)
            mcsyub.Append(pAddType.KraDetailsChanged & FileSeparator)
            'for GST sps_p126 
            mcsyub.Append(pAddType.Corrgstcode & FileSeparator)
            mcsyub.Append(pAddType.CorrServicestate & FileSeparator)
            mcsyub.Append(pEConDietSeg.CommodityCategory & FileSeparator)
            ' CRLF ends the record. The separator appended after it leaves the file content ending
            ' with a second line that holds only one FileSeparator and no line break.
            mcsyub.Append(vbCrLf)

            'new line 
            mcsyub.Append(FileSeparator)

            ' The name is built from pFileID and kept in mcinParamFileName. For example, pFileID
            ' "123" gives inparam123.csv under gcLocalOutPutFolder, joined with a backslash.
            mcinParamFileName = String.Format("inparam{0}", pFileID) & ".csv"
            mclocaloutputpath = gcLocalOutPutFolder & "\" & mcinParamFileName

            ' A failed write returns False straight away with no message of its own here, and no
            ' transfer is attempted.
            If Not WriteDataToFile(mclocaloutputpath, mcsyub.ToString) Then
                Return False
            End If

            ' Ftptransfer gets the folder and the file name separately. On failure the wait
            ' indicator is switched off before the message box is shown, and False is returned.
            If Not Ftptransfer(gcLocalOutPutFolder, mcinParamFileName) Then
                WaitForm.Instance.Loading = False
                ZensatroShowMessage("Unable to transfer PIndex File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

        Catch ex As Exception
            ' Any exception raised while building, writing or transferring is passed to
            ' CatchOperations with this form, and the method reports failure.
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes BankDetails&lt;pFileID&gt;.csv with trading records from BankDetail first and then DP
    ''' records from BankDetailDp. If BankDetail is Nothing it returns True at once, so the DP list
    ''' is not looked at and no file is written in that case.
    ''' </summary>
    Private Function CreateBankFile(pBankDpExposure As BankDPExposureRequest, pFileID As String) As Boolean

        Try
            Dim ActiveBankCount As Integer
            Dim mclocaloutputpath As String
            Dim ActiveBankCountDp As Integer
            If pBankDpExposure.BankDetail Is Nothing Then Return True
            Dim mcbankDetails As New StringBuilder
            ' Counts records whose Action is not "4". The count only decides whether the list is
            ' written at all: the loop below writes every record, including those with Action "4".
            ' For example, Actions "4" and "1" give a count of 1, and both lines are written.
            ActiveBankCount = (From x In pBankDpExposure.BankDetail
                               Where x.Action <> "4"
                               Select x).Count
            If ActiveBankCount > 0 Then
                ' BANKFLAG is only ever set to "Y" here; neither this block nor the DP block
                ' resets it when there are no active records.
                ProfileRequestFlag.BANKFLAG = "Y"
                For Each mcrec In pBankDpExposure.BankDetail
                    mcbankDetails.Append(mcrec.BankCode & FileSeparator)  'bankcode
                    mcbankDetails.Append(mcrec.BankName & FileSeparator)  'bankname
                    mcbankDetails.Append(mcrec.ACNo & FileSeparator)   'acno   
                    ' An account-type column is appended only for a TRADING account whose ACType
                    ' is "1", "2" or "3", mapping to SAVINGS, CURRENT and OTHERS. For any other
                    ' AcName or type nothing is appended here, so that line carries one field
                    ' fewer.
                    If mcrec.AcName.Trim.ToUpper = "TRADING" Then
                        If mcrec.ACType = "1" Then
                            mcbankDetails.Append("SAVINGS" & FileSeparator)
                        ElseIf mcrec.ACType = "2" Then
                            mcbankDetails.Append("CURRENT" & FileSeparator)
                        ElseIf mcrec.ACType = "3" Then
                            mcbankDetails.Append("OTHERS" & FileSeparator)
                        End If
                    End If
                    mcbankDetails.Append(mcrec.BranchCode & FileSeparator)    'branchcode
                    mcbankDetails.Append(mcrec.MicrCode & FileSeparator)    'Micrcode
                    mcbankDetails.Append(mcrec.RTGSName & FileSeparator)    'rtgsname
                    mcbankDetails.Append(mcrec.IFSCCode & FileSeparator)  'IFSCCode
                    ' DefaultFlag "Y" becomes "1", and any other value becomes "0". Under Option
                    ' Compare Text, "y" also counts as "Y".
                    If mcrec.DefaultFlag = "Y" Then
                        mcbankDetails.Append("1" & FileSeparator)
                    Else : mcbankDetails.Append("0" & FileSeparator)
                    End If
                    ' The cancelled-cheque, statement and passbook flags are read from the
                    ' request, not from the record, so every line in the file carries the same
                    ' three values.
                    If pBankDpExposure.IsCancelChqLeaf = "Y" Then    'can chq leaf flag
                        mcbankDetails.Append("1" & FileSeparator)
                    Else
                        mcbankDetails.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsBankStatement = "Y" Then  'bank statement
                        mcbankDetails.Append("1" & FileSeparator)
                    Else
                        mcbankDetails.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsPassbook = "Y" Then   'passbook 
                        mcbankDetails.Append("1" & FileSeparator)
                    Else
                        mcbankDetails.Append("0" & FileSeparator)
                    End If
                    ' The firm number and the account name close each line, with the same firm
                    ' number on every line.
                    mcbankDetails.Append(CurrentFirmNumber & FileSeparator)
                    mcbankDetails.Append(mcrec.AcName & FileSeparator)  'acname
                    mcbankDetails.Append(
                    vbCrLf)
                Next
            End If

            ' Returns True without writing only when the DP list is Nothing and no trading record
            ' is active. If the trading list had only Action "4" records and the DP list exists
            ' but is also all "4", both counts are 0 and a file holding just the closing separator
            ' line is still written.
            If pBankDpExposure.BankDetailDp Is Nothing AndAlso ActiveBankCount = 0 Then Return True
            If pBankDpExposure.BankDetailDp IsNot Nothing Then
                ' Counted the same way as the trading list: only the count decides whether the DP
                ' records are written, and once written, every DP record gets a line.
                ActiveBankCountDp = (From x In pBankDpExposure.BankDetailDp
                                               Where x.Action <> "4"
                                               Select x).Count
            End If
            If ActiveBankCountDp > 0 Then
                ProfileRequestFlag.BANKFLAG = "Y"
                For Each mcrec In pBankDpExposure.BankDetailDp
                    mcbankDetails.Append(mcrec.BankCode & FileSeparator)  'bank code
                    mcbankDetails.Append(mcrec.BankName & FileSeparator)  'bank name
                    mcbankDetails.Append(mcrec.ACNo & FileSeparator)   'ac no
                    ' DP account types use their own codes, "10" to "13", mapping to SAVINGS,
                    ' CURRENT, OVERDRAFT and CC/OD. They apply only when AcName is DPNSDL;
                    ' otherwise no type column is appended.
                    If mcrec.AcName.Trim.ToUpper = "DPNSDL" Then
                        If mcrec.ACType = "10" Then    'acc type  
                            mcbankDetails.Append("SAVINGS" & FileSeparator)
                        ElseIf mcrec.ACType = "11" Then
                            mcbankDetails.Append("CURRENT" & FileSeparator)
                        ElseIf mcrec.ACType = "12" Then
                            mcbankDetails.Append("OVERDRAFT" & FileSeparator)
                        ElseIf mcrec.ACType = "13" Then
                            mcbankDetails.Append("CC/OD" & FileSeparator)
                        End If
                    End If
                    mcbankDetails.Append(mcrec.BranchCode & FileSeparator)    'branchcode
                    mcbankDetails.Append(mcrec.MicrCode & FileSeparator)    'Micrcode
                    mcbankDetails.Append(mcrec.RTGSName & FileSeparator)    'rtgsname
                    mcbankDetails.Append(mcrec.IFSCCode & FileSeparator)  'IFSCCode
                    If mcrec.DefaultFlag = "Y" Then
                        mcbankDetails.Append("1" & FileSeparator)
                    Else : mcbankDetails.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsCancelChqLeaf = "Y" Then    'can chq leaf flag
                        mcbankDetails.Append("1" & FileSeparator)
                    Else
                        mcbankDetails.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsBankStatement = "Y" Then  'bank statement
                        mcbankDetails.Append("1" & FileSeparator)
                    Else
                        mcbankDetails.Append("0" & FileSeparator)
                    End If
                    If pBankDpExposure.IsPassbook = "Y" Then   'passbook
                        mcbankDetails.Append("1" & FileSeparator)
                    Else
                        mcbankDetails.Append("0" & FileSeparator)
                    End If
                    mcbankDetails.Append(CurrentFirmNumber & FileSeparator)
                    ' For DP lines the last column is AcName, the same property used to pick the
                    ' account-type mapping above.
                    mcbankDetails.Append(mcrec.AcName & FileSeparator)  'dpno
                    mcbankDetails.Append(
                    vbCrLf)
                Next
            End If

            ' Unlike the parameter file, AppendLine ends the file with the separator followed by a
            ' line break.
            mcbankDetails.AppendLine(FileSeparator)
            ' The name is kept in mcbankFileName. For example, pFileID "123" gives
            ' BankDetails123.csv under gcLocalOutPutFolder.
            mcbankFileName = String.Format("BankDetails{0}", pFileID) & ".csv"
            mclocaloutputpath = gcLocalOutPutFolder & "\" & mcbankFileName

            ' A failed write returns False without a message here and skips the transfer.
            If Not WriteDataToFile(mclocaloutputpath, mcbankDetails.ToString) Then Return False

            ' The failure handling matches the parameter file: the wait indicator is cleared, a
            ' message names the bank file, and False is returned.
            If Not Ftptransfer(gcLocalOutPutFolder, mcbankFileName) Then
                WaitForm.Instance.Loading = False
                ZensatroShowMessage("Unable to transfer Bank File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If

        Catch ex As Exception
            ' Exceptions from either loop, the write or the transfer are handed to
            ' CatchOperations, and the method returns False.
            CatchOperations(ex, Me)
            Return False
        End Try
        Return True
    End Function

#End Region

End Class
