' Declares an empty class; string comparisons in this file ignore case.
Option Compare Text
Public Class Ldutils

End Class
