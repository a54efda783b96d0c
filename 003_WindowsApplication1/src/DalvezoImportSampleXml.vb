' Lets the user save an embedded XML import sample to a chosen file. The save method shows a
' dialog, takes the sample text from GetDalvezoImportSample, parses it into an XmlDocument and
' writes it, returning success plus the path as a tuple. Option Compare Text makes the string
' equality tests case-insensitive.
Option Compare Text

Public Class DalvezoImportSampleXml
    ''' <summary>
    ''' Default target path; overwritten by the dialog choice, so a failure after choosing reports
    ''' the chosen path rather than this one.
    ''' </summary>
    Private sSampleFilePath As String = AppDomain.CurrentDomain.BaseDirectory & "DalvezoImportSample.xml"
    Public Function SaveDalvezoImportSample(Optional ByVal Opt As String = Nothing) As Tuple(Of Boolean, String)

        Dim svGFS As New SaveFileDialog
        svGFS.InitialDirectory = AppDomain.CurrentDomain.BaseDirectory
        svGFS.Filter = "XML files (*.xml)|*.xml"
        Try
            If svGFS.ShowDialog() = DialogResult.OK Then

                sSampleFilePath = svGFS.FileName
                If sSampleFilePath.Contains("\") Then
                    ' The saved and returned path uses forward slashes.
                    sSampleFilePath = sSampleFilePath.Replace("\", "/")
                End If
                Dim MyDoc As New System.Xml.XmlDocument
                If Opt = GetImportSamplePath.BSETrade Then
                    MyDoc.LoadXml(GetDalvezoImportSample(GetImportSamplePath.BSETrade))
                Else
                    MyDoc.LoadXml(GetDalvezoImportSample())
                End If
                MyDoc.Save(sSampleFilePath)
                MyDoc = Nothing
                Return New Tuple(Of Boolean, String)(True, sSampleFilePath)
            Else
                Return New Tuple(Of Boolean, String)(False, Nothing)
            End If
        Catch ex As Exception
            CCommon.CatchException(ex, Me)
            Return New Tuple(Of Boolean, String)(False, sSampleFilePath)
        Finally
            svGFS.Dispose()
        End Try


    End Function

    Private Function GetDalvezoImportSample(Optional ByVal sFile As String = Nothing) As String
        ' Only the BSETrade value picks the BSE sample; any other or absent value falls through to
        ' the setting check.
        If sFile = GetImportSamplePath.BSETrade Then
            Return My.Resources.BSEImportSample
        Else
            If CCommon.ParamSettings(16) = "<online order back check>" Then
                Return My.Resources.DalvezoImportSampleXml
            Else
                Return My.Resources.BSEMFImportSampleXml
            End If
        End If
    End Function


End Class
