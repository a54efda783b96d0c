' Option Compare Text makes the string tests below case-insensitive, so "indian" matches "INDIAN"
' and "service" matches "SERVICE". The method turns six request objects and several form fields
' into one body: a <Request> line, then one value per line, then </Request>. It stores some values
' on the form (SubContactDetails, DelinkRemarkText, Response). It then passes the URL and body to
' CheckXMLErrorStatus, and afterwards passes BaseUrl and Response to ComForm.CheckResponseStatus.
' CurrentClientCode, CNOMINEEFLAG, CDPNOMINEEFLAG and RequestChannel come from the form, so they
' must be set before this runs.
Option Compare Text

#Region "Imports"
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Text
Imports BSE.StarMFEntryPlatform
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraGrid.Columns
Imports Oracle.ManagedDataAccess.Client
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json
Imports System.Web.Script.Serialization
Imports DevExpress.Spreadsheet
Imports System.Xml.Serialization
Imports CCMService.ServiceReference1
Imports CCMService.Common
Imports System.ServiceModel
Imports TORVEDOR
Imports DevExpress.DataAccess.Native.Excel
Imports Chilkat
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraSpellChecker.Model
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.CodeParser
Imports DevExpress.XtraLayout
Imports DevExpress.Printing.ExportHelpers
Imports CCMService.Entity
Imports DevExpress.Utils.Helpers
Imports Renci.SshNet
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.ConditionParser.GrammerTree
Imports DevExpress.Entity.Model
Imports DevExpress.XtraPrinting.Native

#End Region ' Imports

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Old Zip Pan Services "

    ''' <summary>
    ''' Returns True only when both the CheckXMLErrorStatus and CheckResponseStatus calls succeed.
    ''' False means one of those checks failed or an exception was caught, and the caller cannot
    ''' tell which from the result. The GUID parameter only shapes the endpoint path; it is not
    ''' written into the body.
    ''' </summary>
    Private Function BuildUcicRequestZip(addressRequest As AddressContRequest, thirdpartyreq As ThirdPartyRequest, BankDPExposureRequest As BankDPExposureRequest, EContDietRequest As EContDietRequest, NomineeRequest As NomineeRequest, nameSignRequest As NameSignRequest, GUID As String) As Boolean
        Try
            ' The body has no field names or tags between the outer markers, so each value is
            ' known only by its line position. Adding, removing or reordering any Append shifts
            ' every later line.
            Dim samplerequest As New System.Text.StringBuilder

            ' The opening marker takes its own line, so the client code is always the second line
            ' of the body.
            samplerequest.Append("<Request>").Append(Environment.NewLine)
            samplerequest.Append(CurrentClientCode & Environment.NewLine)
            ' Adding Address and Contact Details
            samplerequest.Append(addressRequest.CorrAddressChanged & Environment.NewLine)
            ' The correspondence address is written as three address lines, then country, state,
            ' city, pin, proof code and proof id, and then the two proof dates.
            samplerequest.Append(addressRequest.CorrAddress1 & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrAddress2 & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrAddress3 & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrCountry & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrState & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrCity & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrPinCode & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrProofCode & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrProofId & Environment.NewLine)
            ' Each date is formatted with "yyyyMMdd": eight digits, year first, month and day
            ' zero-padded, with no separators.
            samplerequest.Append(addressRequest.CorrProofDateOfIssue.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrProofDateOfExpiry.ToString("yyyyMMdd") & Environment.NewLine)
            ' VB string equality treats Nothing the same as "", so an empty or missing
            ' PermAddress1 forces the changed flag to "N" and ignores PermAddressChanged.
            If addressRequest.PermAddress1 = "" Then
                samplerequest.Append("N" & Environment.NewLine)
            Else
                samplerequest.Append(addressRequest.PermAddressChanged & Environment.NewLine)
            End If
            ' The permanent address lines are still written when the flag was forced to "N", so
            ' the line count does not depend on the branch above.
            samplerequest.Append(addressRequest.PermAddress1 & Environment.NewLine)
            samplerequest.Append(addressRequest.PermAddress2 & Environment.NewLine)
            samplerequest.Append(addressRequest.PermAddress3 & Environment.NewLine)
            samplerequest.Append(addressRequest.PermCountry & Environment.NewLine)
            samplerequest.Append(addressRequest.PermState & Environment.NewLine)
            samplerequest.Append(addressRequest.PermCity & Environment.NewLine)
            samplerequest.Append(addressRequest.PermPinCode & Environment.NewLine)
            samplerequest.Append(addressRequest.PermProofCode & Environment.NewLine)
            samplerequest.Append(addressRequest.PermProofId & Environment.NewLine)
            samplerequest.Append(addressRequest.PermProofDateOfIssue.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(addressRequest.PermProofDateOfExpiry.ToString("yyyyMMdd") & Environment.NewLine)

            ' The & operator turns a Nothing property into an empty string, so a missing value
            ' still produces an empty line and keeps later positions aligned.
            samplerequest.Append(addressRequest.ContactChanged & Environment.NewLine)
            samplerequest.Append(addressRequest.MobileNo & Environment.NewLine)
            samplerequest.Append(addressRequest.OfficeNo & Environment.NewLine)
            samplerequest.Append(addressRequest.ResNo & Environment.NewLine)
            samplerequest.Append(addressRequest.FaxNo & Environment.NewLine)
            samplerequest.Append(addressRequest.EmailId & Environment.NewLine)

            ' SubContactDetails is copied onto the form here and is not written into the body, so
            ' it adds no line.
            SubContactDetails = addressRequest.SubContactDetails
            ' The third-party block is not contiguous: exposure values follow the dormant-account
            ' pair, and then the new PAN pair comes back to thirdpartyreq. Grouping lines by
            ' source object would therefore change positions.
            samplerequest.Append(thirdpartyreq.ThirdPartyAuth & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.ThirdPartyName & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.ThirdPartyMobile & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.ThirdPartyPhone & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.ThirdPartyRelation & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.ThirdPartyPan & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.TradingACClosureDTChanged & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.TradingACClosureDT.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.DPACClosureDTChanged & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.DPACClosureDT.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.DormACActivateChanged & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.DormACActivate & Environment.NewLine)
            ' These four exposure lines sit between the dormant-account fields and the new PAN
            ' fields, not next to the exposure codes written much further down.
            samplerequest.Append(BankDPExposureRequest.ExposureChanged & Environment.NewLine)
            samplerequest.Append(BankDPExposureRequest.IsHighMultiplier & Environment.NewLine)
            samplerequest.Append(BankDPExposureRequest.IsMarginPlus & Environment.NewLine)
            samplerequest.Append(BankDPExposureRequest.IsPTSTClient & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.NewPanNoChanged & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.NewPanNo & Environment.NewLine)

            samplerequest.Append(EContDietRequest.ContractChanged & Environment.NewLine)
            samplerequest.Append(EContDietRequest.EConfirmation & Environment.NewLine)
            ' The literals "N" and "1" fill two fixed slots whatever the request objects hold.
            samplerequest.Append("N" & Environment.NewLine)
            samplerequest.Append("1" & Environment.NewLine)

            ' The online-diet changed flag comes first, then six channel and service values from
            ' EContDietRequest.
            samplerequest.Append(EContDietRequest.OnlineDietChanged & Environment.NewLine)
            samplerequest.Append(EContDietRequest.IBTDiet & Environment.NewLine)
            samplerequest.Append(EContDietRequest.IBTWebPortal & Environment.NewLine)
            samplerequest.Append(EContDietRequest.IBTMobile & Environment.NewLine)
            samplerequest.Append(EContDietRequest.IBTTablet & Environment.NewLine)
            samplerequest.Append(EContDietRequest.SmsActiveFlag & Environment.NewLine)
            samplerequest.Append(EContDietRequest.UccServiceReq & Environment.NewLine)


            ' The trading nominee block starts here: nominee details, then the IsMinor flag, then
            ' GuarChanged and the full guardian details.
            samplerequest.Append(NomineeRequest.NomineeName & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomRelation & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomPanNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomDOB.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomAdd1 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomAdd2 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomAdd3 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomCity & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomState & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomPinCode & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomCountry & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomResNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomFaxNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomMobNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.IsMinor & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomEmail & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarChanged & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuardianName & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarRelation & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarPanNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarDOB.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarAdd1 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarAdd2 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarAdd3 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarCity & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarState & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarPinCode & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarCountry & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarResNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarFaxNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarMobNo & Environment.NewLine)
            ' Each of the three holders gets a changed flag followed by first, middle and last
            ' name, which is four lines per holder and twelve in total.
            samplerequest.Append(nameSignRequest.FirstHolderNameChanged & Environment.NewLine)
            samplerequest.Append(nameSignRequest.FirstName1Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.MiddleName1Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.LastName1Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.SecondHolderNameChanged & Environment.NewLine)
            samplerequest.Append(nameSignRequest.FirstName2Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.MiddleName2Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.LastName2Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.ThirdHolderNameChanged & Environment.NewLine)
            samplerequest.Append(nameSignRequest.FirstName3Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.MiddleName3Holder & Environment.NewLine)
            samplerequest.Append(nameSignRequest.LastName3Holder & Environment.NewLine)
            ' The DP nominee and DP guardian block has the same order as the trading nominee
            ' block, except that DpGuardianFlag stands where GuarChanged stood.
            samplerequest.Append(NomineeRequest.DpNomineeName & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomRelation & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpnomPanNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomDOB.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomAdd1 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomAdd2 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomAdd3 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomCity & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomState & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomPinCode & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomCountry & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomResNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomineeFaxNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomineeMobNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpIsMinor & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomEmail & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuardianFlag & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuardianName & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarRelation & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarPanNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarDOB.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarAdd1 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarAdd2 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarAdd3 & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarCity & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarState & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarPinCode & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarCountry & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarResNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarFaxNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarMobNo & Environment.NewLine)
            ' These two nominee flags are read from form fields, not from NomineeRequest, so stale
            ' form values would be sent if they are not updated first.
            samplerequest.Append(CNOMINEEFLAG & Environment.NewLine)
            samplerequest.Append(CDPNOMINEEFLAG & Environment.NewLine)
            ' A second mobile number and a second email come next, followed by the proof fields
            ' that were added later in the sequence.
            samplerequest.Append(addressRequest.MobileNo1 & Environment.NewLine)
            samplerequest.Append(addressRequest.EmailIdCC & Environment.NewLine)
            'added newly to fetch pr and id 
            samplerequest.Append(addressRequest.ProofType & Environment.NewLine)
            ' ProofType is written on the line above, so proof type, id, place, issue date and
            ' expiry date take five consecutive lines.
            samplerequest.Append(addressRequest.ProofId & Environment.NewLine)
            samplerequest.Append(addressRequest.ProofPlaceofIssue & Environment.NewLine)
            samplerequest.Append(addressRequest.ProofDateofIssue.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(addressRequest.ProofDateofExpiry.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(addressRequest.IsdCode & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.AuthorisationDetails & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.AuthorizationType & Environment.NewLine)
            samplerequest.Append(thirdpartyreq.AuthorizationDate.ToString("yyyyMMdd") & Environment.NewLine)
            ' The KRA block writes the nationality code, then one line that depends on that code.
            samplerequest.Append(addressRequest.Krafathername & Environment.NewLine)
            samplerequest.Append(addressRequest.KraNationalityCode & Environment.NewLine)
            Dim KraNationalityCode As String = ""
            KraNationalityCode = addressRequest.KraNationalityCode.ToString()
            ' Both branches write exactly one line. A code matching INDIAN in any case writes an
            ' empty line; any other code, "OTHER" for example, writes KraNationalityOther. If the
            ' code is Nothing, the ToString call above throws, and the Catch returns False.
            Select Case KraNationalityCode
                Case "INDIAN"
                    samplerequest.Append("" & Environment.NewLine)
                Case Else
                    samplerequest.Append(addressRequest.KraNationalityOther & Environment.NewLine)
            End Select
            ' The KRA date of birth is written before the occupation code, and the
            ' occupation-dependent line follows it.
            samplerequest.Append(addressRequest.KraDob.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(addressRequest.KraOccupationcode & Environment.NewLine)
            Dim KraOccupationcode As String = ""
            KraOccupationcode = addressRequest.KraOccupationcode.ToString()

            ' This is the reverse of the nationality rule: only SERVICE in any case writes
            ' KraOccupationOther, and every other code writes an empty line, so exactly one line
            ' is added either way.
            Select Case KraOccupationcode
                Case "SERVICE"
                    samplerequest.Append(addressRequest.KraOccupationOther & Environment.NewLine)
                Case Else
                    samplerequest.Append("" & Environment.NewLine)

            End Select
            ' The document proof, three IPV values, gender and marital status take six consecutive
            ' lines.
            samplerequest.Append(addressRequest.KraDocProof & Environment.NewLine)
            samplerequest.Append(addressRequest.KraIPVPersonName & Environment.NewLine)
            samplerequest.Append(addressRequest.KraIpvDesignation & Environment.NewLine)
            samplerequest.Append(addressRequest.KraIpvOrganization & Environment.NewLine)
            samplerequest.Append(addressRequest.KraGender & Environment.NewLine)
            samplerequest.Append(addressRequest.KraMarital & Environment.NewLine)
            ' The integer literal 0 becomes the text "0" through &, which fills another fixed
            ' slot.
            samplerequest.Append(0 & Environment.NewLine)
            ' The equity/commodity code and the currency code come last in the exposure values,
            ' well after the four exposure flags written earlier.
            samplerequest.Append(BankDPExposureRequest.EquityCommodityCode & Environment.NewLine)
            samplerequest.Append(BankDPExposureRequest.CurrencyCode & Environment.NewLine)

            ' The relation and "no mobile"/"no email" values for the contact details are placed
            ' here, far from MobileNo and EmailId.
            samplerequest.Append(addressRequest.MobileRelation & Environment.NewLine)
            samplerequest.Append(addressRequest.EmailRelation & Environment.NewLine)
            samplerequest.Append(addressRequest.NoMobile & Environment.NewLine)
            samplerequest.Append(addressRequest.NoEmail & Environment.NewLine)
            ' These five values are net-worth and code fields from EContDietRequest, with the
            ' net-worth date formatted as yyyyMMdd.
            samplerequest.Append(EContDietRequest.CAICODE & Environment.NewLine)
            samplerequest.Append(EContDietRequest.NNETWORTH & Environment.NewLine)
            samplerequest.Append(EContDietRequest.DNETWORTHDATE.ToString("yyyyMMdd") & Environment.NewLine)
            samplerequest.Append(EContDietRequest.CCURRMCODE & Environment.NewLine)
            samplerequest.Append(EContDietRequest.CCURDEALERCODE & Environment.NewLine)
            samplerequest.Append(nameSignRequest.Delinkingflag & Environment.NewLine)
            ' The delink remark is trimmed and also kept on the form, so "  text " is both sent
            ' and stored as "text". A Nothing DelinkRemark would throw on ToString and end in the
            ' Catch.
            DelinkRemarkText = nameSignRequest.DelinkRemark.ToString().Trim()
            samplerequest.Append(DelinkRemarkText & Environment.NewLine)
            ' The address preference, the KRA changed flag and the two GST/service-state values
            ' follow the delink pair.
            samplerequest.Append(addressRequest.AddressPreferenceFlag & Environment.NewLine)
            samplerequest.Append(addressRequest.KraDetailsChanged & Environment.NewLine)
            samplerequest.Append(addressRequest.Corrgstcode & Environment.NewLine)
            samplerequest.Append(addressRequest.CorrServicestate & Environment.NewLine)


            ' Three fixed "1" literals fill three consecutive slots, followed by the form's
            ' RequestChannel value.
            samplerequest.Append("1" & Environment.NewLine)
            samplerequest.Append("1" & Environment.NewLine)
            samplerequest.Append("1" & Environment.NewLine)
            samplerequest.Append(RequestChannel & Environment.NewLine)
            ' The commodity category and the incorporation place and date close the KRA and diet
            ' values before the extended nominee fields begin.
            samplerequest.Append(EContDietRequest.CommodityCategory & Environment.NewLine)
            samplerequest.Append(addressRequest.Kraplaceofincorporation & Environment.NewLine)
            samplerequest.Append(addressRequest.Kradateofincorporation.ToString("yyyyMMdd") & Environment.NewLine)
            ' The extended nominee fields go in this order: prefix, UID, VID and share percentage
            ' for the nominee, then the same for the guardian, for the DP nominee and for the DP
            ' guardian. Guardian and DP guardian also get an email line before their prefix.
            samplerequest.Append(NomineeRequest.NomPrefix & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomUid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomVid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomShareper & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarEmail & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarPrefix & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarUid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarVid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.GuarShareper & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomPrefix & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomUID & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomVid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomShareper & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarEmail & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarPrefix & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarUid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarVid & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpGuarShareper & Environment.NewLine)
            ' The DP nominee authorisation mode, driving licence, passport and statement flag come
            ' before the trading nominee's driving licence and passport, the last two data lines.
            samplerequest.Append(NomineeRequest.DpNomAuthMode & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomDrivingLic & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomPassNo & Environment.NewLine)
            samplerequest.Append(NomineeRequest.DpNomStmtFlag & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomDrivingLic & Environment.NewLine)
            samplerequest.Append(NomineeRequest.NomPassNo & Environment.NewLine)
            ' The closing marker is followed by a newline, so the body ends with a line break.
            samplerequest.Append("</Request>")
            samplerequest.Append(Environment.NewLine)
            ' GUID and the suffix are joined with no separator, so a GUID of "abc" gives
            ' "UpdateJin/abcUCICZipKRA". The value is kept in the form field Response because the
            ' status check below uses it again.
            Response = String.Format("UpdateJin/{0}", GUID) & "UCICZipKRA"
            ' The full URL is BaseUrl, then "/MFAPI/", then the path built above.
            Dim requestUrl As String = ComForm.BaseUrl & "/MFAPI/" & Response
            ' A False result returns at once with no message from this method, and the status
            ' check below is never reached.
            If Not CheckXMLErrorStatus(requestUrl, samplerequest.ToString()) Then
                Return False
            End If
            ' This check receives BaseUrl and the path separately, not requestUrl, and it runs
            ' only after the body check has passed.
            If Not ComForm.CheckResponseStatus(ComForm.BaseUrl, Response) Then
                ' Before the generic "ErrorMessage" prompt appears, the WaitForm entry
                ' "BREMessage" is set to False; the prompt uses an OK button and the information
                ' icon and is owned by this form.
                WaitForm.Instance("BREMessage", Nothing) = False
                ComForm.ShowMessage("ErrorMessage", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Catch ex As Exception
            ' Any exception thrown while building the body or during either check is passed to
            ' ComForm.HandleException, and the method returns False.
            ComForm.HandleException(ex, Me)
            Return False
        End Try
        ' This is reached only when no exception was thrown and neither check returned early.
        Return True
    End Function
#End Region


End Class
