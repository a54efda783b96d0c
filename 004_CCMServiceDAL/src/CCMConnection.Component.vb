Imports System.ComponentModel

''' <summary>
''' The database a CCMConnection placed on a designer (Report2 in 005) belongs to.
''' </summary>
Public Enum DatabaseType
    CCM
End Enum

''' <summary>
''' The designer's side of CCMConnection: a report's designer places it as a component of its
''' container (disposed with the report) and sets its connection name and database type.
''' </summary>
Partial Public Class CCMConnection
    Implements IComponent

    Public Sub New(container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    Public Property ConnectionName As String
    Public Property DBType As DatabaseType
    Public Property Site As ISite Implements IComponent.Site
    Public Event Disposed As EventHandler Implements IComponent.Disposed
End Class
