''' <summary>Error numbers DataService.21.vb gives a ServiceError (CCMS070: a procedure with temp tables failed, as Enums.ErrorNumber.MERR0070).</summary>
Public Enum ErrorCode
    CCMS070 = 70
End Enum
