' Holds application-wide values: one shared connection, also exposed through ProcedureExecutor,
' and folder paths under the application base directory that end in a backslash, so callers such
' as GetArchiveFile can append a file name directly.
Namespace [Shared]
    Module AppPaths
        Public Connection As CCMService.DAL.CCMConnection = Nothing
        ''' <summary>Procedures run on the same shared connection.</summary>
        Public ReadOnly Property ProcedureExecutor As CCMService.DAL.CCMConnection
            Get
                Return Connection
            End Get
        End Property
        Public ReadOnly ArchiveFolder As String = String.Concat(AppDomain.CurrentDomain.BaseDirectory, "PLACEHOLDER\")
        Public ReadOnly TempFolder As String = String.Concat(AppDomain.CurrentDomain.BaseDirectory, "PLACEHOLDER\")
    End Module
End Namespace
