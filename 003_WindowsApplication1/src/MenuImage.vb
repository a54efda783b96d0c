''' <summary>
''' Public class that declares no members, fields or behavior in this file.
''' </summary>
Public Class MenuImage

End Class
