' Plain data holder with public name and age fields, no behaviour.
Namespace CCMService.Entity
Public Class DemoData

    Public name As String
    Public age As Int32


End Class
End Namespace
