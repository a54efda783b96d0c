Namespace Common
    ''' <summary>Who sent a service request: the user of the token and the machine it came from.</summary>
    Public Class RequestIdentity
        Public Property UserName As String = String.Empty
        Public Property MachineName As String = String.Empty
        Public Property MachineIp As String = String.Empty

        Public Overrides Function ToString() As String
            Return String.Format("{0}@{1}({2})", UserName, MachineName, MachineIp)
        End Function
    End Class
End Namespace
