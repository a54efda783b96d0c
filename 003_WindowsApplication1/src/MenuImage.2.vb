''' <summary>
''' Declares the MenuImage class with no members, so it holds no state or behavior.
''' </summary>
Public Class MenuImage

End Class
