' Measures how long the user has been idle by comparing the system tick count with the time of the
' last input event.
Imports System.Runtime.InteropServices

Public Class cIdleTimeStool
    Public mbidle As Boolean

    Private Declare Function GetLastInputInfo Lib "user32.dll" Alias "GetLastInputInfo" (ByRef plii As LASTINPUTINFO) As Boolean

    Public Structure LASTINPUTINFO
        Public cbSize As UInteger
        Public dwTime As UInteger
    End Structure

    <System.Diagnostics.DebuggerStepThrough()> _
    Public Function GetInactiveTime() As TimeSpan?

        Dim lastInPut As New LASTINPUTINFO()
        lastInPut.cbSize = CUInt(Marshal.SizeOf(lastInPut))

        If GetLastInputInfo(lastInPut) Then
            ' Masking to 32 bits, adding 2^32 and taking the remainder survives tick wraparound:
            ' TickCount 5 and dwTime 4294967290 give 11 ms.
            Dim elapsed As Long = ((Environment.TickCount And &HFFFFFFFFL) - lastInPut.dwTime + &H100000000L) Mod &H100000000L
            Return TimeSpan.FromMilliseconds(elapsed)
        End If

        Return Nothing
    End Function
End Class
