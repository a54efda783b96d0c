' Stand-in for Scripting.FileSystemObject (not the real COM object): GetDriveName and GetDrive over System.IO.Path and
' System.IO.DriveInfo. Mono's CreateObject finds a class by its ProgId in the assemblies of the program's folder.
' GetDriveName gives "C:" for "C:\x", "\\server\share" for "\\server\share\x", "/" for an absolute Unix path and ""
' for a relative one. Unix has no drive letters; as MONO_IOMAP maps "C:\x" to "/x", GetDrive("C:") there is the root
' drive.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function GetDriveName(Path As String) As String
            Dim unc = Regex.Match(Path, "^\\\\[^\\]+\\[^\\]+")
            If Regex.IsMatch(Path, "^[A-Za-z]:") Then Return Path.Substring(0, 2)
            If unc.Success Then Return unc.Value
            Return System.IO.Path.GetPathRoot(Path)
        End Function

        Public Function GetDrive(DriveSpec As String) As DriveInfo
            If System.IO.Path.DirectorySeparatorChar = "/"c AndAlso Regex.IsMatch(DriveSpec, "^[A-Za-z]:\\?$") Then DriveSpec = "/"
            Return New DriveInfo(DriveSpec)
        End Function

    End Class

End Namespace
