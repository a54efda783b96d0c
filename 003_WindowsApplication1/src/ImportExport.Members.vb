' Names that the import and export screens call and no file declares: each with only what
' its callers use.
Partial Public Class DalvezoImportSampleXml

    ' The sample kinds SaveDalvezoImportSample tells apart: the BSE trade sample, or the default one.
    Private NotInheritable Class GetImportSamplePath
        Public Const BSETrade As String = "BSETrade"
    End Class

    ' Another program's common helpers, as this class calls them: errors go to the program's CatchOperations, the
    ' parameter settings are the company parameters the login reads.
    Private NotInheritable Class CCommon
        Public Shared Sub CatchException(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub

        Public Shared Function ParamSettings(index As Integer) As String
            Return CStr(gCompanyinfo(index))
        End Function
    End Class
End Class

Namespace My.Resources
    ' The sample files' texts, which the resource set does not hold (so each reads as Nothing).
    Partial Friend Module Resources
        Friend ReadOnly Property BSEImportSample() As String
            Get
                Return ResourceManager.GetString("BSEImportSample", Culture)
            End Get
        End Property

        Friend ReadOnly Property DalvezoImportSampleXml() As String
            Get
                Return ResourceManager.GetString("DalvezoImportSampleXml", Culture)
            End Get
        End Property

        Friend ReadOnly Property BSEMFImportSampleXml() As String
            Get
                Return ResourceManager.GetString("BSEMFImportSampleXml", Culture)
            End Get
        End Property
    End Module
End Namespace

' The JV file export's load and exit (frmJVFileExportNew.vb) name two members no file holds; its other pieces are
' another program's.
Partial Public Class frmJVFileExport
    ' The lists its load would fill are the other program's (its firm, series and state look-ups read that
    ' program's tables through FetchData), which no file of this program holds: nothing to load here.
    Private Sub LoadControls()
    End Sub

    Private Sub HandleError(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Class
