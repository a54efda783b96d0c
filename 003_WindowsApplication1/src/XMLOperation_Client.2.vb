' Loads an XML file from Utility.XMLDirectory into a DataTable or DataSet and deletes the file
' after a successful read. Each reader returns a tuple of the data and a success flag; on a
' rejected path or a failed read the data is Nothing and the flag is False. IsInsideXmlDirectory
' resolves the combined path and refuses names that lead outside the directory.
Option Compare Text

Public Class XMLOperation_Client

    Enum DataType
        DataTable
        Dataset
    End Enum

    Sub New()
    End Sub

    Public Function ReadXmlAsDataTable(pcXmlFileName As String, Optional pDataType As XMLOperation_Client.DataType = XMLOperation_Client.DataType.DataTable) As Tuple(Of DataTable, Boolean)
        Dim lcFullXmlPath As String = IO.Path.Combine(Utility.XMLDirectory, pcXmlFileName)
        Dim loXml As New DataTable

        Try
            ' Blocks names such as "..\x.xml" that resolve above the directory.
            If Not IsInsideXmlDirectory(lcFullXmlPath) Then
                Return New Tuple(Of DataTable, Boolean)(Nothing, False)
            End If

            loXml.ReadXml(lcFullXmlPath)

            ' The file is consumed once read; if ReadXml throws, the file stays on disk.
            If IO.File.Exists(lcFullXmlPath) Then
                IO.File.Delete(lcFullXmlPath)
            End If

            Return New Tuple(Of DataTable, Boolean)(loXml, True)

        Catch ex As Exception
            ' Errors go to CatchOperations and come back as a failed tuple instead of an
            ' exception.
            CatchOperations(ex, Nothing)

            Return New Tuple(Of DataTable, Boolean)(Nothing, False)
        End Try
    End Function

    Public Function ReadXmlAsDataSet(pcXmlFileName As String) As Tuple(Of DataSet, Boolean)
        Dim lcFullXmlPath As String = IO.Path.Combine(Utility.XMLDirectory, pcXmlFileName)
        Dim loDs As New DataSet

        Try
            If Not IsInsideXmlDirectory(lcFullXmlPath) Then
                Return New Tuple(Of DataSet, Boolean)(Nothing, False)
            End If

            loDs.ReadXml(lcFullXmlPath)

            If IO.File.Exists(lcFullXmlPath) Then
                IO.File.Delete(lcFullXmlPath)
            End If

            Return New Tuple(Of DataSet, Boolean)(loDs, True)

        Catch ex As Exception
            CatchOperations(ex, Nothing)

            Return New Tuple(Of DataSet, Boolean)(Nothing, False)
        End Try
    End Function

    Private Shared Function IsInsideXmlDirectory(pcFullPath As String) As Boolean
        ' An empty directory setting falls back to the current directory.
        Dim lcBase As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(Utility.XMLDirectory), ".", Utility.XMLDirectory))
        ' The trailing separator stops a sibling folder such as "cmoutput2" from matching the
        ' "cmoutput" prefix.
        If Not lcBase.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then
            lcBase &= IO.Path.DirectorySeparatorChar
        End If
        ' Compared without regard to case.
        Return IO.Path.GetFullPath(pcFullPath).StartsWith(lcBase, StringComparison.OrdinalIgnoreCase)
    End Function

End Class
