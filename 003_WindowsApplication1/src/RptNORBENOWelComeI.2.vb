''' <summary>
''' Declares the class with an empty body, so it adds no members or behavior.
''' </summary>
Public Class RptNORBENOWelComeI

End Class
