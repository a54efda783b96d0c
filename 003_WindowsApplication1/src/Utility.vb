' Shared paths under the application base directory; the XML and archive paths are the same
' folder.
Option Compare Text

Imports CCMService.Entity

Public Class Utility
    Public Shared ReadOnly XMLDirectory As String = AppDomain.CurrentDomain.BaseDirectory & "cmoutput\"
    Public Shared ReadOnly ArchiveDirectory As String = AppDomain.CurrentDomain.BaseDirectory & "cmoutput\"

End Class
