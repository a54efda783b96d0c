Imports System.IO
Imports System.Reflection
Imports System.Text

Namespace Global.Resources

    ''' <summary>
    ''' Lookup over the string table that the build embeds as the resource "Resources.StringResources":
    ''' ReadString(n) gives the length-prefixed string that starts at byte offset n. The table is not in the
    ''' repository; without it every lookup finds nothing and returns Nothing.
    ''' </summary>
    Public NotInheritable Class StringResources

        Private Shared ReadOnly _table As Byte() = LoadTable()

        Private Shared Function LoadTable() As Byte()
            Using s As Stream = GetType(StringResources).Assembly.GetManifestResourceStream("Resources.StringResources")
                If s Is Nothing Then Return Nothing
                Using ms As New MemoryStream
                    s.CopyTo(ms)
                    Return ms.ToArray()
                End Using
            End Using
        End Function

        Public Shared Function ReadString(ByVal offset As Integer) As String
            If _table Is Nothing OrElse offset < 0 OrElse offset >= _table.Length Then Return Nothing
            Using r As New BinaryReader(New MemoryStream(_table, offset, _table.Length - offset, False), Encoding.UTF8)
                Return r.ReadString()
            End Using
        End Function

    End Class

End Namespace
