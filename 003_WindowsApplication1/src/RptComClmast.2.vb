' Makes this file's string comparisons case-insensitive; RptComClmast declares no members here.
Option Compare Text

Public Class RptComClmast

End Class
