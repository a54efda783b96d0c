' Declares an empty public class; string comparisons in this file ignore letter case.
Option Compare Text

Public Class ReportUtirptVI

End Class
