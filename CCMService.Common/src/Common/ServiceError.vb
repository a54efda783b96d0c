Imports System.Runtime.Serialization

Namespace Common
    ''' <summary>
    ''' The error the service logs and sends back as a fault (FaultContract(GetType(ServiceError))).
    ''' </summary>
    <DataContract()>
    Public Class ServiceError
        <DataMember()> Public Property Message As String
        <DataMember()> Public Property ErrorNumber As Integer
        <DataMember()> Public Property ProcedureName As String
        <DataMember()> Public Property SourceName As String
        <DataMember()> Public Property DataSource As String
        <DataMember()> Public Property ExtraText As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal pcMessage As String, ByVal pnErrorNumber As Integer, ByVal pcProcedureName As String,
                       ByVal pcSourceName As String, ByVal pcDataSource As String, ByVal pcExtraText As String)
            Message = pcMessage
            ErrorNumber = pnErrorNumber
            ProcedureName = pcProcedureName
            SourceName = pcSourceName
            DataSource = pcDataSource
            ExtraText = pcExtraText
        End Sub

        ''' <summary>Logs an exception caught in a service operation together with who asked for it.</summary>
        Public Shared Sub CatchOperations(ByVal ex As Exception, ByVal pRequest As RequestIdentity)
            Dim lcProcedure As String = If(ex.TargetSite Is Nothing, String.Empty, ex.TargetSite.Name)
            Dim lcUser As String = If(pRequest Is Nothing, String.Empty, pRequest.ToString())
            Logger.WriteErrorLog(New ServiceError(ex.Message, 0, lcProcedure, ex.Source, lcUser, ex.StackTrace))
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format("{0} ({1}) in {2}.{3} [{4}] {5}", Message, ErrorNumber, SourceName, ProcedureName, DataSource, ExtraText)
        End Function
    End Class
End Namespace
