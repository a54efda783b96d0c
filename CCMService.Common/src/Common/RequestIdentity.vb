Imports System.Runtime.Serialization

Namespace Common
    ''' <summary>Who sent a service request: the user of the token and the machine it came from.</summary>
    <DataContract()>
    Public Class RequestIdentity
        <DataMember()> Public Property UserName As String = String.Empty
        <DataMember()> Public Property MachineName As String = String.Empty
        <DataMember()> Public Property MachineIp As String = String.Empty

        Public Overrides Function ToString() As String
            Return String.Format("{0}@{1}({2})", UserName, MachineName, MachineIp)
        End Function
    End Class
End Namespace
