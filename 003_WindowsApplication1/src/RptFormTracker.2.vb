''' <summary>
''' Declares the public class with no members, adding no state or behavior.
''' </summary>
Public Class RptFormTracker

End Class
