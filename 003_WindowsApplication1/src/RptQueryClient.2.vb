''' <summary>
''' Declares the public RptQueryClient class; this declaration adds no members.
''' </summary>
Public Class RptQueryClient

End Class
