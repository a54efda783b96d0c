Namespace Common
    ''' <summary>File names and folders the service and its client agree on for the zipped XML results.</summary>
    Public NotInheritable Class Constaints
        Private Sub New()
        End Sub

        ''' <summary>Download folder under the service's base directory (Utility.DownloadPath).</summary>
        Public Const gstrDownloadPath As String = "Download\"
        ''' <summary>The same folder as a virtual path, for Server.MapPath in the service's pages.</summary>
        Public Const gstrCCMDownloadPath As String = "~/Download"
        ''' <summary>{0} file name without extension, {1} extension.</summary>
        Public Const gstrXmlFileName As String = "{0}{1}"
        Public Const xmlExtension As String = ".xml"
        Public Const zipExtension As String = ".zip"
    End Class
End Namespace
