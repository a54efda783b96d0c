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
    Public Structure cdcae8c6bf14a349b200f4aca38675c9c
        Public c633c138698815eaad85e24dfe9f1f43a As Long
        Public c1f9dc9718f6901eea66f2f552ece3767 As Long
        Public c062e137597378c09b5282a8f7e17abd1 As Long
        Public c343bc461e6e7a5b4889efd4c0a864999 As Long
    End Structure

    Public Structure c41459fda8b6325224d9de6b2bab54ab0
        Public c6154976c09d599823734fbfa576a77ac As Long
        Public c4bd9e0c1254686fb4dc0eb126288f304 As Long
        Public c9172ccf41d98b44d6ddcd79b8c99f6b3 As Long
        Public c670de22c8af710003b9b4398ae405d64 As Long
        Public c6b3bb7d0796f313cffedf7e806c597cb As Long
        Public cb248fa75df825eb00ac33f586a9313a6 As String

    End Structure

End Module
End Namespace
