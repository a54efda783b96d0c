' Groups many profile request names into six numeric groups, 0 through 5, so names sharing a
' number are equal values.
Imports DevExpress.Utils.Win

''' <summary>
''' Aliases cannot be told apart by value: Name equals Sign and Delinking, and turning 0 into text
''' may give any of its four names.
''' </summary>
Public Enum ProfileRequestType
    NameSignChange = 0
    Name = 0
    Sign = 0
    Delinking = 0
    Nominee = 1
    DPNominee = 1
    Address_Contact = 2
    Address = 2
    Contact = 2
    ProofID = 2
    Bank_DPDetails_Expose = 3
    Bank = 3
    DpDetails = 3
    Expose = 3
    ThirdPartyAuthorisation = 4
    TradingACClosure = 4
    DPACClosure = 4
    PanUpdation = 4
    DorACActivation = 4
    POAActivation = 4
    E_Contract_DietActivation = 5
    EConfirmation = 5
    SMSActivation = 5
    OnlineDiet = 5
    SegmentActivation = 5
    AnnualIncome = 5
    CommodityDetFlag = 5
End Enum
