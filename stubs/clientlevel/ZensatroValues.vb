' Stand-in for clientlevel.dll's values of the company parameter row that the Company Parameter screen compares its
' columns with: 'Y' for a flag that is on, 'O' and 'D' for the old and the dot-form PAN module; its decryption key
' and default path are not had, so they are empty.
Namespace clientlevel
    Public Module ZensatroValues
        Public Const ZENSATROValueYes As String = "Y"
        Public Const ZENSATROValueOld As String = "O"
        Public Const ZENSATROValueDot As String = "D"
        Public Const ZENSATRODecryptKey As String = ""
        Public Const ZENSATRODefaultSpacePathValue As String = ""
    End Module
End Namespace
