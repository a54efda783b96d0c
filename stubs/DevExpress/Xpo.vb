' Stand-in for DevExpress XPO (not the real library): the persistent-object base and the attributes that map a class
' and its members to a table and its columns, as the client's business objects declare them.
Namespace DevExpress.Xpo
    ''' <summary>Names the table or column a class or member is stored in.</summary>
    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class PersistentAttribute
        Inherits Attribute
        Public Sub New()
        End Sub
        Public Sub New(mapTo As String)
            Me.MapTo = mapTo
        End Sub
        Public ReadOnly Property MapTo As String
    End Class

    ''' <summary>Marks the key member; AutoGenerate tells whether the store makes its values.</summary>
    <AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
    Public Class KeyAttribute
        Inherits Attribute
        Public Sub New()
        End Sub
        Public Sub New(autoGenerate As Boolean)
            Me.AutoGenerate = autoGenerate
        End Sub
        Public ReadOnly Property AutoGenerate As Boolean
    End Class

    ''' <summary>The unit of work the objects belong to.</summary>
    Public Class Session
        Public ReadOnly Property Objects As New List(Of Object)
    End Class

    ''' <summary>A persistent object without the optimistic-locking field.</summary>
    Public Class XPLiteObject
        Private ReadOnly _session As Session
        Public Sub New(session As Session)
            _session = session
            session?.Objects.Add(Me)
        End Sub
        Public ReadOnly Property Session As Session
            Get
                Return _session
            End Get
        End Property
        Public ReadOnly Property ChangedProperties As New List(Of String)
        Public Overridable Sub AfterConstruction()
        End Sub
        ''' <summary>Sets the field and records the property as changed when the value differs.</summary>
        Protected Function SetPropertyValue(Of T)(propertyName As String, ByRef propertyValueHolder As T, newValue As T) As Boolean
            If Equals(propertyValueHolder, newValue) Then Return False
            propertyValueHolder = newValue
            If Not ChangedProperties.Contains(propertyName) Then ChangedProperties.Add(propertyName)
            Return True
        End Function
    End Class
End Namespace

Namespace DevExpress.Data
    ''' <summary>The rows a view shows, in its order.</summary>
    Public Class BaseGridController
        Private ReadOnly _rows As IList
        Public Sub New(rows As IList)
            _rows = rows
        End Sub
        Public Function GetAllFilteredAndSortedRows() As IList
            Return If(_rows, New ArrayList)
        End Function
    End Class
End Namespace

Namespace DevExpress.Data.WcfLinq
    ''' <summary>A data source over a WCF data service: the program's designers place it and bind nothing to it.</summary>
    Public Class WcfInstantFeedbackSource
        Inherits System.ComponentModel.Component
    End Class
End Namespace
