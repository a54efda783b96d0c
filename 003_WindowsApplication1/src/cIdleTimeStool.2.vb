Imports System.Runtime.InteropServices

''' <summary>
''' Provides some method for coping with the idle state of the current user.
''' </summary>
Public Class cIdleTimeStool
    Public mbidle As Boolean
    ''' <summary>
    ''' Used for receiving information from a call to the LastInputInfo function
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure LASTINPUTINFO
        Public cbSize As UInteger
        Public dwTime As UInteger
    End Structure
    ''' <summary>
    ''' Retrieves the time of the last input event. 
    ''' </summary>
    ''' <param name="plii">Pointer to a LASTINPUTINFO structure that receives the time of the last input event.</param>
    ''' <returns>
    ''' In any case when FALSE is returned, the return value of GetLastError indicates that the function did not succeed.
    ''' You would expect the latter to happen only on a multi-user system where another user locks the desktop, and you 
    ''' get an invalid window station message. The first call could also get confused by a desktop switch, like between 
    ''' logon, application, screen-saver, and winlogon. this is normally at the application's discretion; however, day-
    ''' to-day prudent programming intuition would suggest to check the individual guidelines.
    ''' </returns>
    ''' <remarks>
    ''' The GetLastInputInfo function retrieves the time of the last input event (keyboard, mouse clicks, etc. Normally 
    ''' the starting time is 0, but when the system resets because the Windows session ended, the starting value becomes 
    ''' the time of the reset. Have in mind that the value returned by GetTickCount wraps GetTickCount returns a 32-bit 
    ''' value that resets to zero every 49.71 days.
    ''' This function is useful for input idle detection. For example, using GetTickCount and GetLastInputInfo, you can 
    ''' determine that the system has been idle for the last 10 seconds.
    ''' </remarks>
    <DllImport("user32.dll")>
    Private Shared Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
    End Function
    ''' <summary>
    ''' Get the time that has passed since the last user input.
    ''' </summary>
    ''' <returns>A Nullable(of TimeSpan) containing the time that has passed since the last user input or null if idle time could not be determine.</returns>
    ''' <remarks>
    ''' This method DOES NOT update mbidle.
    ''' </remarks>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Function GetInactiveTime() As TimeSpan?

        Dim lastInPutInfo As New LASTINPUTINFO()

        ' GetLastInputInfo requires cbSize to hold the structure size before the call; with two
        ' UInteger fields this is 8 bytes.
        lastInPutInfo.cbSize = CType(Marshal.SizeOf(lastInPutInfo), UInteger)

        Dim idleTime As TimeSpan?
        ' If the call fails, idleTime stays Nothing and the caller gets null rather than a zero
        ' span.
        If GetLastInputInfo(lastInPutInfo) Then

            ' Both values are milliseconds since system start; the TickCount bits are read as an
            ' unsigned 32-bit value and the difference is taken modulo 2^32 as Long. For example,
            ' a TickCount of 125000 and a dwTime of 120000 give 5 seconds.
            idleTime = TimeSpan.FromMilliseconds(((CLng(Environment.TickCount) And &HFFFFFFFFL) - lastInPutInfo.dwTime) And &HFFFFFFFFL)

        End If

        Return idleTime

    End Function

End Class
