' Holds one list entry as an integer value, an integer index and a display text, with plain
' read-write properties over three private fields.
Imports WindowsApplication1
Namespace Global.A
Friend Class ListItemInfo
    Private mnIndex As Integer
    Private mnValue As Integer
    Private mcText As String

    ''' <summary>
    ''' The constructor takes the value before the index, the reverse of the field order; Text stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Public Sub New(ByVal pnValue As Integer, ByVal pnIndex As Integer)

        Me.Index = pnIndex
        Me.Value = pnValue

    End Sub

    Public Property Index() As Integer
        Get
            Return mnIndex
        End Get
        Set(ByVal value As Integer)
            mnIndex = value
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return mnValue
        End Get
        Set(ByVal value As Integer)
            mnValue = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mcText
        End Get
        Set(ByVal value As String)
            mcText = value
        End Set
    End Property


End Class
End Namespace
