''' <summary>
''' Declares a public class whose body here adds no members or logic.
''' </summary>
Public Class RptComClmast

End Class
