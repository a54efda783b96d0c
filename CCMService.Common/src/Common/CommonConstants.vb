Namespace Common
    Public NotInheritable Class CommonConstants
        Private Sub New()
        End Sub

        ''' <summary>"Y" flag of the service's settings (EncryptionRequired, TOTPRequired).</summary>
        Public Const Y As String = "Y"
        ''' <summary>Answers of the one-time-password check; the client reads the first two letters.</summary>
        Public Const Valid As String = "OK"
        Public Const InValid As String = "NO"
        Public Const [GET] As String = "GET"
        Public Const Post As String = "POST"
        Public Const json_ContentType As String = "application/json"
        ''' <summary>Pieces of the gateway's verify-user-app address (the same gateway as its gettoken call).</summary>
        Public Const ksla_verify_url1 As String = "https://authgateway.example/identity/verifyuserapp"
        Public Const AppName_Url As String = "?viaAppName="
        Public Const Token_Url As String = "&token="
        Public Const ip_Adderss_url As String = "&gatewayAccessToken="
        ''' <summary>SQL pieces, tables, columns and messages of the client's PCR third party request page.</summary>
        Public Const PERIOD As String = "."
        Public Const COMMA As String = ","
        Public Const SINGLE_INVERTED_COMMA As String = "'"
        Public Const ASTERIK As String = "*"
        Public Const TABLE_THIRD_PARTY_MASTER As String = "MFSS_THIRD_PARTY_MASTER"
        Public Const TABLE_THD_PARTY_POA_DET As String = "MFSS_THIRD_PARTY_POA_DET"
        Public Const TABLE_MFSS_CLIENT_MASTER As String = "MFSS_CLIENT_MASTER"
        Public Const CLIENT_CODE As String = "CCM_CD"
        Public Const ColConsHolder As String = "HOLDER"
        Public Const ColClientName As String = "CLIENT_NAME"
        Public Const ColConsPoatype As String = "POATYPE"
        ''' <summary>The request types whose documents the third party page shows.</summary>
        Public Const TABLE_DOCUMENTS_THIRD_PARTY_REQUESTS As String = "5,6,7,9,17,18,21"
        Public Const HOLDER_MISSING As String = "Holder cannot be blank."
        Public Const POA_ID_MISSING As String = "POA Id cannot be blank."
        Public Const ACTIVE_DATE As String = "Activation date cannot be blank."
    End Class

    ''' <summary>Texts, result codes and procedure parameters of the service's NLDACMS update (CCManager.svc.vb).</summary>
    Public NotInheritable Class Constants
        Private Sub New()
        End Sub

        Public Const NLDACMS_TOKEN_FAILED As String = "NLDACMS get token failed: "
        Public Const NLDACMS_UPDATEPERSONALINFO As String = "NLDACMS update personal info failed, requestorOrg: "
        Public Const EXCEPTION_STR As String = " Exception: "
        Public Const EX_STACK_TRACE As String = " StackTrace: "
        ''' <summary>Start of a DAL procedure's result on success.</summary>
        Public Const ERROR_CODE_SUCCESS As String = "OK"
        ''' <summary>The procedure that records a request's error, with its parameters in the DAL's "name|direction|type|value" form.</summary>
        Public Const DCCM_PROCESS_MESSAGE_ID As String = "PKG_DCCM.PROC_PROCESS_MESSAGE_ID"
        ''' <summary>Its output: the result code followed by the message.</summary>
        Public Const ERROR_CODE_KEY As String = "OV_ERROR_CODE|1|0|"
        ''' <summary>Its input: the order of date and time in the request's transaction id.</summary>
        Public Const DATE_TIME_ORDER As String = "IV_DATE_TIME_ORDER|0|0|YYYYMMDDHH24MISS"
        ''' <summary>The separators the client's group master splits its answers by, under this class's name.</summary>
        Public Const vbTab As String = Microsoft.VisualBasic.ControlChars.Tab
        Public Const vbCrLf As String = Microsoft.VisualBasic.ControlChars.CrLf
        ''' <summary>The client's PCR bank, DP and exposure page: the request types of its documents and its scenario columns.</summary>
        Public Const Query_GetBankDpExposDocImgs As String = "1,2,10"
        Public Const CONST_SCENARIO_TYPE As String = "SCENARIOTYPE"
        Public Const CONST_SCENARIO_CODE As String = "SCENARIODESCRIPTION"
        Public Const CONST_SCENARIO_TYPE_DROPDOWN_TEXT As String = "Scenario Type"
        Public Const CONST_SCENARIO_DESC_DROPDOWN_TEXT As String = "Scenario Description"
    End Class

    ''' <summary>SQL of the service's NLDACMS update; the caller appends the request's key.</summary>
    Public NotInheritable Class CommandSql
        Private Sub New()
        End Sub

        ''' <summary>The document (attachment) of a request.</summary>
        Public Const SELECT_DOCIFNO As String = "SELECT attachment FROM dccm_request_doc WHERE request_key = "
    End Class
End Namespace

Namespace Common.Constant
    ''' <summary>
    ''' Codes and names of the EMP file transfer (DataService.11.vb reaches them as Constant.*). The answer codes are
    ''' written with a dash, as CallBackEMP's comments give the gateway's codes (E-100, E-101).
    ''' </summary>
    Public Module TransferConstants
        ''' <summary>Marker of a failed transfer get; GetMerchantServerPath keeps the text from 10 characters after its start.</summary>
        Public Const TransferGetFailedE201 As String = "E-201"
        ''' <summary>app_code of each gateway call (upload, authorize, session_token) that succeeded.</summary>
        Public Const TransferMadeSuccessS102 As String = "S-102"
        ''' <summary>Procedure that consolidates a batch for CallBackEMP; its answer starts with "E0" on success.</summary>
        Public Const ProcNameTransferCallBackZip As String = "PROC_TRANSFER_CALLBACK_ZIP"
        ''' <summary>Separator between the parts of that answer.</summary>
        Public Const CrLfComma As String = vbCrLf & ","
    End Module
End Namespace
