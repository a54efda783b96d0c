Namespace Common
    Public NotInheritable Class Enums
        Private Sub New()
        End Sub

        ''' <summary>Error numbers the service writes with a ServiceError.</summary>
        Public Enum ErrorNumber
            MERR0032 = 32
            MERR0051 = 51
            MERR0070 = 70
        End Enum
    End Class
End Namespace
