''' <summary>
''' Warning is 0 and Error is 1; Error is bracketed because it is a keyword.
''' </summary>
Public Enum XmlErrorType
    Warning
    [Error]
End Enum
