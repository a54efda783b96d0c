' Groups an entry's raw bytes with its number, name and offset, all set by the constructor but
' left publicly writable.
Imports WindowsApplication1
Namespace Global.A
Friend Class PdfTagEntry
    Public Sub New(ByVal buffer As Byte(), ByVal entryNumber As Integer, ByVal entryName As String, ByVal entryOffset As Long)
        ' The array is stored by reference, not copied.
        Me.Content = buffer
        Me.Number = entryNumber
        Me.Name = entryName
        Me.Offset = entryOffset
    End Sub
    Public Property Content As Byte()

    Public Property Name As String
    Public Property Number As Integer
    Public Property Offset As Long
End Class

End Namespace
