' Keeps the form open on each close attempt while AllowClosing is False, and on every attempt,
' cancelled or not, lowers the process working-set limits by one byte each.
Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event EntryEvent1 As EntryEventHandler1
    Private Event EntryEvent2 As EntryEventHandler2
    Private Event EntryEvent3 As EntryEventHandler3
    Private Event EntryEvent4 As EntryEventHandler4
    Private Event EntryEvent5 As EntryEventHandler5
    Private Event EntryEvent6 As EntryEventHandler6
    Private Event EntryEvent7 As EntryEventHandler7
    Private Event EntryEvent8 As EntryEventHandler8


    Private Sub frmNachRegistrationEntry_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Setting Cancel only keeps the form open, so the trim below still runs.
            If AllowClosing = False Then
                e.Cancel = True
            End If
            SetWorkingSet()
        Catch ex As Exception
            CatchShowException(ex, Me)
        End Try
    End Sub



    ''' <summary>
    ''' Release unused memory by trimming the process working set
    ''' </summary>
    Public Sub SetWorkingSet()
        Try

            Dim objProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess
            ' Each limit drops one byte below its current value, read through CInt; any exception
            ' here falls into the empty Catch, so closing is never interrupted by it.
            objProcess.MaxWorkingSet = CType(CInt(objProcess.MaxWorkingSet) - 1, IntPtr)
            objProcess.MinWorkingSet = CType(CInt(objProcess.MinWorkingSet) - 1, IntPtr)
        Catch ex As Exception

        End Try

    End Sub

End Class
