''' <summary>
''' Holds the company-master control keys as private String fields, each initialized to the text
''' that follows ControlInfo_ in its own name. The fields are private instance fields, so only code
''' inside this class can read them. Every new instance starts with these same values.
''' </summary>
Public Class LDCompanyMaster
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 15797
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_Group As String = "Group"
    Private ControlInfo_Address As String = "Address"
    Private ControlInfo_City As String = "City"
    ''' <summary>
    ''' Maxm_Char_Per_Line_For_Addrs and Maxm_Line keep their underscores and letter case in the key
    ''' text, so any exact-text match must use that same spelling.
    ''' </summary>
    Private ControlInfo_Maxm_Char_Per_Line_For_Addrs As String = "Maxm_Char_Per_Line_For_Addrs"
    Private ControlInfo_Maxm_Line As String = "Maxm_Line"
    Private ControlInfo_State As String = "State"
    Private ControlInfo_Pincode As String = "Pincode"
    Private ControlInfo_Phone As String = "Phone"
    Private ControlInfo_Fax As String = "Fax"
    Private ControlInfo_VatTin As String = "VatTin"
    Private ControlInfo_CustomerGroupAs As String = "CustomerGroupAs"
    Private ControlInfo_AllowCustomerAdd As String = "AllowCustomerAdd"
    Private ControlInfo_ShareMarket As String = "ShareMarket"
    Private ControlInfo_ShareAssets As String = "ShareAssets"
    Private ControlInfo_CMRequired As String = "CMRequired"
    Private ControlInfo_EnableBank As String = "EnableBank"

    ''' <summary>
    ''' Each key is a plain literal with no link to its field name. Renaming a field leaves its
    ''' value unchanged, and editing a value leaves the name unchanged, so both must change together
    ''' to keep names and values matching.
    ''' </summary>
    Private ControlInfo_EnableBeneficiaryBank As String = "EnableBeneficiaryBank"
    Private ControlInfo_CoBrokerEnable As String = "CoBrokerEnable"
    Private ControlInfo_PublishProfileToGSTEnable As String = "PublishProfileToGSTEnable"
    Private ControlInfo_GSTCustomerId As String = "GSTCustomerId"
    Private ControlInfo_UserId As String = "UserId"


    Private ControlInfo_EmailId As String = "EmailId"
    Private ControlInfo_Newspaper As String = "Newspaper"
    Private ControlInfo_CrBy As String = "CrBy"
    Private ControlInfo_EnableHolderAddress As String = "EnableHolderAddress"
    Private ControlInfo_EnableHolderTnC As String = "EnableHolderTnC"
    Private ControlInfo_EnableMutualFund As String = "EnableMutualFund"
    Private ControlInfo_MutualFundAsset As String = "MutualFundAsset"
    Private ControlInfo_MutualFundSecurities As String = "MutualFundSecurities"
    Private ControlInfo_EnableScanTemp As String = "EnableScanTemp"

    ''' <summary>
    ''' The value keeps the mixed case "Dpcont" exactly as in the field name.
    ''' </summary>
    Private ControlInfo_TradeDpcontdate As String = "TradeDpcontdate"

End Class
