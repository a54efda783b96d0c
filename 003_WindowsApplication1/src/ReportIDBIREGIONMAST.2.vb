''' <summary>
''' Declares the public class ReportIDBIREGIONMAST here without adding any members or behavior.
''' </summary>
Public Class ReportIDBIREGIONMAST

End Class
