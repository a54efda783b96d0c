Imports WindowsApplication1
Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' Only the first member is passed by the other module in this namespace, to select the value
    ''' handed to every query and procedure call.
    ''' </summary>
    Public Enum ce518afb645be3b4b7a64c691bcc35cb6
        cf7792d46ccf04e20d83896fece72c952
        ca5cd435a7e6ca175249e45aa842b20b2
    End Enum

    ''' <summary>
    ''' Plain value type, so assigning it copies every field.
    ''' </summary>
    Public Structure ProcessSessionEntry
        Public EntrySessionId As Long
        Public EntryProcessId As Long
        Public c062e137597378c09b5282a8f7e17abd1 As Long
        Public c343bc461e6e7a5b4889efd4c0a864999 As Long
    End Structure

    Public Structure OsVersionRecord
        Public OsVersionInfoSize As Long
        Public OsMajorVersion As Long
        Public OsMinorVersion As Long
        Public OsBuildNumber As Long
        Public OsPlatformId As Long
        Public OsServicePackText As String

    End Structure

End Module
End Namespace
