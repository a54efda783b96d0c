' Declares an empty public class; string comparisons in this file ignore case.
Option Compare Text

Public Class ReportUtirptV

End Class
