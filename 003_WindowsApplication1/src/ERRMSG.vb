''' <summary>
''' The error numbers the data calls hand to Errormanager.DisplayError as its line number.
''' </summary>
Public Enum ERRMSG
    ERR0 = 0
    ERR75 = 75
    ERR91 = 91
End Enum
