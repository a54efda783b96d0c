' Turns a layout string read from the owning form into a readable stream, reusing one MemoryStream
' that the instance owns and disposes. Each GetLayoutStream call overwrites and rewinds that same
' stream, so a caller must finish with an earlier result before calling again.
Imports System.IO

Public Class FirmGridLayout
    Implements IDisposable

    Private moFrmDpBase As FrmDpBase = Nothing
    Private moLayoutMemoryStream As MemoryStream = Nothing
    Private mbDisposed As Boolean

    Public Sub New(ByVal poFrmDpBase As FrmDpBase)
        moFrmDpBase = poFrmDpBase

        moLayoutMemoryStream = New MemoryStream
    End Sub

    Public Function GetLayoutStream() As Stream

        Dim cLayout As String = CStr(moFrmDpBase.GetProperValue(FORM_FIELD_NAME, GRID_NAME, GRID_NAME))
        Dim byteData As Byte() = System.Text.Encoding.Default.GetBytes(cLayout)
        ' Truncating first drops bytes left by a longer earlier layout, and the final rewind lets
        ' the reader start at byte 0.
        moLayoutMemoryStream.SetLength(0)
        moLayoutMemoryStream.Position = 0
        moLayoutMemoryStream.Write(byteData, 0, byteData.Length)
        moLayoutMemoryStream.Position = 0

        Return moLayoutMemoryStream

    End Function

    Private Function GRID_NAME() As String

        Return "gridDetails"

    End Function

    Private Function FORM_FIELD_NAME() As String

        Return "DET_LAYOUT"

    End Function

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        ' The flag stops a second Dispose call from disposing the stream again.
        If Not mbDisposed Then
            If disposing Then
                moFrmDpBase = Nothing
                moLayoutMemoryStream.Dispose()
            End If
        End If
        mbDisposed = True

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

End Class
