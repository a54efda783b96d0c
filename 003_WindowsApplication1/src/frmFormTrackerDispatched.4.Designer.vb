Partial Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event TrackerNotification1 As TrackerNotification1Handler
    Private Event TrackerNotification2 As TrackerNotification2Handler
    Private Event TrackerNotification3 As TrackerNotification3Handler
    Private Event TrackerNotification4 As TrackerNotification4Handler
    Private Event TrackerNotification5 As TrackerNotification5Handler
    Private Event TrackerNotification6 As TrackerNotification6Handler
End Class
