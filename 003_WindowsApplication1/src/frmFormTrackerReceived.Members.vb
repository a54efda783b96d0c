' Members that frmFormTrackerReceived (Form Tracker for HO Received) declares with types no
' file holds: its designer piece's events carry no values.
Partial Public Class frmFormTrackerReceived
    Private Delegate Sub TrackerEvent1Handler()
    Private Delegate Sub TrackerEvent2Handler()
    Private Delegate Sub TrackerEvent3Handler()
    Private Delegate Sub TrackerEvent4Handler()
    Private Delegate Sub TrackerEvent5Handler()
    Private Delegate Sub TrackerEvent6Handler()
    Private Delegate Sub TrackerEvent7Handler()
    Private Delegate Sub TrackerEvent8Handler()
End Class
