' Stand-in for the framework's System.ComponentModel.ComponentResourceManager, compiled into the client (its
' .vbproj links this file) so that it takes the place of System.dll's class in the client's designers
' (Dim resources As New ComponentResourceManager(GetType(form)), then resources.GetObject/GetString(name)).
' A form's resource set gives what it holds, as the framework's does. Some designers take a picture's name from
' the hidden string table, which gives Nothing here: the framework's manager refuses a name of Nothing, this one
' answers Nothing, the blank placeholder of a missing picture (the forms' pictures are missing, README).
Namespace Global.System.ComponentModel
    Public Class ComponentResourceManager
        Inherits Global.System.Resources.ResourceManager

        Public Sub New(ByVal t As Type)
            MyBase.New(t)
        End Sub

        Public Overrides Function GetObject(ByVal name As String) As Object
            If name Is Nothing Then Return Nothing
            Return MyBase.GetObject(name)
        End Function

        Public Overrides Function GetString(ByVal name As String) As String
            If name Is Nothing Then Return Nothing
            Return MyBase.GetString(name)
        End Function
    End Class
End Namespace
