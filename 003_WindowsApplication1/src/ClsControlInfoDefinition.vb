' Holds the help texts that ClsControlInfo shows, plus the entry points that attach them to a
' form. AssignControlInfo takes the form and a text-holder type, reaches the form's
' moClsControlInfo member by late binding and calls SetControlInfo. Each LD and Lanbe class below
' is such a holder: every private string field is named after one control on its form and starts
' with the text shown when that control gets focus. Matching is by field name, ignoring case.
' Renaming a control or a field therefore drops its text without any error, and a holder used with
' the wrong form matches nothing.
Option Compare Text
Option Explicit On

Imports WindowsApplication1.FrmCore
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Reflection

Module ControlInfo
    ''' <summary>
    ''' pForm is typed Object, so the call is late bound: a form without a moClsControlInfo member
    ''' fails with MissingMemberException only at run time. CtrlHelpInfo is handed on to
    ''' ClsControlHelperInfo when the form is a FrmCore.
    ''' </summary>
    Public Sub AssignControlInfo(Of CtrlInf_o, CtrlHelpInfo)(ByVal pForm As Object)
        pForm.moClsControlInfo.SetControlInfo(Of CtrlInf_o, CtrlHelpInfo)(pForm)
    End Sub

    Public Sub AssignControlInfo(Of CtrlInf_o)(ByVal pForm As Object)
        ' Supplies Short as the second type argument, so callers with no help-info type name only
        ' the holder, as in AssignControlInfo(Of LDBankMaster)(form).
        pForm.moClsControlInfo.SetControlInfo(Of CtrlInf_o, Short)(pForm)
    End Sub


End Module


''' <summary>
''' Holds the account group texts. Like every holder here it declares no constructor, so the
''' implicit parameterless one that Activator.CreateInstance needs is present. Texts starting " (
''' Required Field ) " mark mandatory inputs by wording only; nothing in these classes enforces
''' them.
''' </summary>
Public Class LdAccountGroupMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm name ."
    Dim ctxtAccGrpCode As String = " ( Required Field ) Account Group Code."
    Dim ctxtAccGrpName As String = " ( Required Field ) Acount Group Name."
    Dim chkMainLevel As String = " Is main level grouping."
    Dim chkSecondLevel As String = " Is second level grouping."
    Dim leMainLevelGrp As String = " Main group type."
    Dim leSecondLevelGrp As String = " Second level group type."
End Class

''' <summary>
''' Category form texts; with five fields, at most five controls get a status line from this holder.
''' </summary>
Public Class LDCategoryMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Dim ctxtCategoryCode As String = " ( Required Field ) Category Code. "
    Dim ctxtSubCategoryCode As String = " ( Required Field ) SubCategory Code of the category. "
    Dim ctxtSchemeCode As String = " ( Required Field ) Scheme Code of the category. "
    Dim ctxtDescp As String = " ( Required Field ) Category Description. "
End Class

''' <summary>
''' Back-office terminal texts. Some field names differ in case from the usual prefix
''' (ChkIsInternetTerminal, spneditRightChar), which the upper-cased join tolerates, so a control
''' named chkIsInternetTerminal still matches.
''' </summary>
Public Class LDBackOfficeTerminal
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name ."
    Dim leExchangeCode As String = "  Exchange for which terminal is used . "
    Dim ntxtTerminal As String = " ( Required Field ) Terminal No of the back Office . "
    Dim ChkIsInternetTerminal As String = " Whether terminal is Internet enabled . "
    Dim ctxtTranBeginWith As String = " Include / Exclude transaction(s) which begins with . "
    Dim rdogrpTrading As String = " Trading type."
    Dim ctxtClCodeJobTran As String = "  Client Code for Jobbing trade . "
    Dim ctxtClNameJobTran As String = "  Client Name for Jobbing trade . "
    Dim ctxtClCodeDelvTran As String = "  Client Code for Delivery trade . "
    Dim ctxtClNameDelvTran As String = "  Client Name for Delivery trade . "
    Dim ctxtCharacter As String = " Character for delivery trading . "
    Dim cboAppearance As String = " Appearance for delivery trading . "
    Dim ctxtClCodeProTrade As String = "  Client Code for Pro trade . "
    Dim ctxtClNameProTrade As String = "  Client Name for Pro trade . "
    Dim spnEditLeftChar As String = " No of characters to be left from beginning . "
    Dim spneditRightChar As String = " No of characters to be left from ending ."
    Dim leProductCode As String = " Product to be left. "
End Class

''' <summary>
''' Automated email texts; the last two carry no leading space, unlike the first two, and are passed
''' on unchanged.
''' </summary>
Public Class LDAutomateEmail
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name ."
    Dim ctxtClientCode As String = " ( Required Field ) Client Code For sending emails."
    Dim ctxtClientType As String = "Client type ."
    Dim ctxtClientName As String = "Client Name."
End Class

''' <summary>
''' AML profile texts; all twelve fields are marked as required.
''' </summary>
Public Class LDAMLProfileMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Dim ntxtAmlProfileCode As String = " ( Required Field ) AML Profile Code. "
    Dim ntxtDailyJobTurnOver As String = " ( Required Field ) Daily Jobbing Turnover. "
    Dim ntxtTotalJobTurnOver As String = " ( Required Field ) Total Jobbing Turnover. "
    Dim ntxtDailyDelTurnOver As String = " ( Required Field ) Daily delivery turnover. "
    Dim ntxtTotalDelTurnOver As String = " ( Required Field ) Total delivery turnover. "
    Dim ntxtDailyTotalTurnOver As String = " ( Required Field ) Daily total turnover. "
    Dim ntxtTillDateTotalTurnOver As String = " ( Required Field ) Till date total turnover. "
    Dim dtxtDailyReceipt As String = " ( Required Field ) Daily Receipt. "
    Dim dtxtTotalReceipt As String = " ( Required Field ) Total Receipts. "
    Dim dtxtDailyPayment As String = " ( Required Field ) Daily Payment. "
    Dim dtxtTotalPayment As String = " ( Required Field ) Total Payment. "
End Class

''' <summary>
''' Bank form texts; CtxtBankName still pairs with a control named ctxtBankName, because the join
''' ignores case.
''' </summary>
Public Class LDBankMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Dim ctxtbankCode As String = " ( Required Field ) Bank Code. "
    Dim CtxtBankName As String = " ( Required Field ) Bank Name. "
    Dim ctxtRtgsname As String = "Bank Rtgs Name. "
    Dim spneditAcNoLen As String = "Account No Length. "
    Dim ctxtAdd1 As String = "Address 1 Field. "
    Dim ctxtAdd2 As String = "Address 2 Field. "
    Dim ctxtAdd3 As String = "Address 3 Field. "
    Dim mctxtCity As String = "Bank situated in the city. "
    Dim ntxtPinCode As String = "Pincode of the city. "
End Class

''' <summary>
''' Cheque book texts; all five fields are marked as required.
''' </summary>
Public Class LDChequeBookMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Dim ctxtBankCode As String = " ( Required Field ) Bank Code. "
    Dim ntxtBookNo As String = " ( Required Field ) Cheque book No. "
    Dim ntxtStartCheque As String = " ( Required Field ) Start Cheque No. "
    Dim ntxtEndCheque As String = " ( Required Field ) End Cheque No. "
End Class

''' <summary>
''' Company form texts, the largest holder. spnValuationFactor states its 0 - 1 range only in the
''' text; the value itself is not checked anywhere in these classes.
''' </summary>
Public Class LDCompanyMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Dim ctxtCompanyName As String = " ( Required Field ) Company Name . "
    Dim ctxtSearchCode As String = " ( Required Field ) Company Search Code . "
    Dim ntxtMarketLot As String = " Market lot of the Company. "
    Dim ntxtIssueSize As String = " Issue Size of the company"
    Dim ntxtFaceValue As String = " Face Value of the company"
    Dim ctxtBloombergCode As String = " External Scrip Code : Bloomberg code. "
    Dim ctxtCusip As String = " External Scrip Code : CUSIP code. "
    Dim ctxtSeedol As String = " External Scrip Code : Seedol code. "
    Dim ctxtReuters As String = " External Scrip Code : Reuter code. "
    Dim dteBookClosure As String = " Date of book closure of the company. "
    Dim dteRecordDate As String = " Record date of the company. "
    Dim ctxtDividend As String = " Dividend of the Company. "
    Dim dteCutOffDate As String = " Cut off date of the company."
    Dim ctxtRate As String = " Right rate of the company. "
    Dim ctxtPremium As String = " Premium of the company. "
    Dim ntxtRightRatio1 As String = " Right Ratio 1. "
    Dim ntxtRightRatio2 As String = " Right Ratio 2. "
    Dim ntxtBonusRatio1 As String = " Bonus Ratio 1. "
    Dim ntxtBonusRatio2 As String = " Bonus Ratio 2. "
    Dim leScripSector As String = " Scrip Sector of the company. "
    Dim cboCompulsaryDemat As String = " Scrip are compulsary demat. "
    Dim ctxtNBFCRatio As String = " NBFC ratio of the company. "
    Dim ctxtHairCut As String = " Haircut of the company. "
    Dim cboNBFCEligible As String = " Is Company NBFC eligible. "
    Dim ntxtMaxPositionLimit As String = " Max position limit of the company. "
    Dim chkIsEquityOriented As String = " Is Scrip equity oriented. "
    Dim spnValuationFactor As String = " ( Between 0 - 1 ) Valuation Factor"
    Dim chkExcludeSTT As String = " Whether to exclude STT. "
    Dim chkIsNiftyEligibleScrip As String = " Is scrip Nifty eligible. "
    Dim ctxtScripValFactor As String = " Valuation Factor of the scrip. "
    Dim leAnalyst As String = " Analyst of the company. "


End Class

''' <summary>
''' The outer class has no fields and so would match no control; callers pass one of the nested
''' classes, such as LDCourOrIntroOrAnalyst.ControlInfo_Analyst. The three share field names, so the
''' same controls receive courier, introducer or analyst wording depending on which nested type is
''' passed.
''' </summary>
Public Class LDCourOrIntroOrAnalyst
    Public Class ControlInfo_Courier
        Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
        Dim ctxtCode As String = " ( Required Field ) Courier Code . "
        Dim ctxtName As String = " ( Required Field ) Courier name . "
        Dim ctxtAdd1 As String = "Address 1 Field. "
        Dim ctxtAdd2 As String = "Address 2 Field. "
        Dim ctxtAdd3 As String = "Address 3 Field. "
        Dim mctxtCity As String = "City of the Courier. "
        Dim ntxtPincode As String = "Pincode of the city. "
        Dim mctxtState As String = "State of the Courier. "
        Dim mctxtCountry As String = "Country of the Courier. "
    End Class
    Public Class ControlInfo_Introducer
        Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
        Dim ctxtCode As String = " ( Required Field ) Introducer Code . "
        Dim ctxtName As String = " ( Required Field ) Introducer name . "
        Dim ctxtAdd1 As String = "Address 1 Field. "
        Dim ctxtAdd2 As String = "Address 2 Field. "
        Dim ctxtAdd3 As String = "Address 3 Field. "
        Dim mctxtCity As String = "City of the Introducer. "
        Dim ntxtPincode As String = "Pincode of the city. "
        Dim mctxtState As String = "State of the Introducer. "
        Dim mctxtCountry As String = "Country of the Introducer. "
    End Class
    Public Class ControlInfo_Analyst
        Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
        Dim ctxtCode As String = " ( Required Field ) Analyst Code . "
        Dim ctxtName As String = " ( Required Field ) Analyst name . "
        Dim ctxtAdd1 As String = "Address 1 Field. "
        Dim ctxtAdd2 As String = "Address 2 Field. "
        Dim ctxtAdd3 As String = "Address 3 Field. "
        Dim mctxtCity As String = "City of the Analyst. "
        Dim ntxtPincode As String = "Pincode of the city. "
        Dim mctxtState As String = "State of the Analyst. "
        Dim mctxtCountry As String = "Country of the Analyst. "
    End Class
End Class

''' <summary>
''' Dealer form texts; leBranchCode is the one le-prefixed field marked as required.
''' </summary>
Public Class LDDealerMaster
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Dim ctxtDealerCode As String = " ( Required Field ) Dealer Code . "
    Dim CtxtDealerName As String = " ( Required Field ) Dealer Name . "
    Dim leBranchCode As String = " ( Required Field ) Branch Code of the dealer . "
    Dim ctxtAdd1 As String = " Address 1 Field. "
    Dim ctxtAdd2 As String = " Address 2 Field. "
    Dim ctxtAdd3 As String = " Address 3 Field. "
    Dim mctxtCity As String = " City of the dealer. "
    Dim ntxtPincode As String = " Pincode of the city. "
    Dim mctxtState As String = " State of the dealer. "
    Dim mctxtCountry As String = " Country of the dealer. "
    Dim ctxtCtclCashCode As String = " Cash code of the dealer."
    Dim ctxtCtclFoCode As String = " Fo code of the dealer."
    Dim ctxtCurrFoCode As String = " Current Fo Code of the dealer."
End Class

''' <summary>
''' Same eight fields and texts as LanbeDexConScripBrok, plus leDevice, so a form with a device
''' control gets one extra status line.
''' </summary>
Public Class LDDeliveryDeviceBrok
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name. "
    Dim ctxtBrokCode As String = " ( Required Field ) Brokerage Code. "
    Dim ctxtBrokDesc As String = " ( Required Field ) Brokerage Name. "
    Dim ntxtMinBrok As String = " ( Required Field ) Mininum Brokerage. "
    Dim ctxtMaker As String = " Maker. "
    Dim ctxtChecker As String = " Checker. "
    Dim ctxtStatus As String = " Status. "
    Dim chkIsBrokDefault As String = " Is Brokerage Default. "
    Dim leDevice As String = " ( Required Field ) Device Name. "
End Class

''' <summary>
''' ctxtClientName and ctxtScripName hold empty text, yet they still join with their controls and
''' receive an Enter handler like the rest.
''' </summary>
Public Class LanbeDexClScripBrok

    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name. "
    Dim ctxtClientCode As String = " ( Required Field ) Client Code.  "
    Dim ctxtClientName As String = ""
    Dim ctxtScripCode As String = " ( Required Field ) Scrip Code. "
    Dim ctxtScripName As String = ""
    Dim ctxtDescription As String = "Description of Client Scrip Brokerage. "
    Dim ctxtMaker As String = "Maker. "
    Dim ctxtChecker As String = "Checker. "
    Dim ctxtStatus As String = "Status. "

End Class

''' <summary>
''' Same eight texts as LDDeliveryDeviceBrok, without leDevice.
''' </summary>
Public Class LanbeDexConScripBrok
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name. "
    Dim ctxtBrokCode As String = " ( Required Field ) Brokerage Code. "
    Dim ctxtBrokDesc As String = " ( Required Field ) Brokerage Name. "
    Dim ntxtMinBrok As String = " ( Required Field ) Mininum Brokerage. "
    Dim ctxtMaker As String = " Maker. "
    Dim ctxtChecker As String = " Checker. "
    Dim ctxtStatus As String = " Status. "
    Dim chkIsBrokDefault As String = " Is Brokerage Default. "
End Class

''' <summary>
''' Extra charge texts; declaring the firm field last changes nothing, since pairing with controls
''' goes by name only, not by order.
''' </summary>
Public Class LanbeDexExtracharge
    Dim ctxtChargeCode As String = " ( Required Field ) Charge Code."
    Dim ctxtChargeName As String = " ( Required Field ) Charge Description."
    Dim chkSetAsDefault As String = "Is Charge Default."
    Dim ctxtMaker As String = "Maker"
    Dim ctxtChecker As String = "Checker"
    Dim ctxtStatus As String = "Status."
    Dim chkCboEditFirmNo As String = " ( Required Field ) Firm Name ."
End Class
