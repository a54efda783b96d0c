Partial Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents dtRecgivDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblrecgivdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbloperator As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbldoctype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConSelectedCourier As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSelectedCourier As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdrefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConDate As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDate As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdAddnew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents mnudate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents grConCourierDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcourierDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents stbarHelp As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection

    Private Event TrackerEvent1 As TrackerEvent1Handler
    Private Event TrackerEvent2 As TrackerEvent2Handler
    Private Event TrackerEvent3 As TrackerEvent3Handler
    Private Event TrackerEvent4 As TrackerEvent4Handler
    Private Event TrackerEvent5 As TrackerEvent5Handler
    Private Event TrackerEvent6 As TrackerEvent6Handler
    Private Event TrackerEvent7 As TrackerEvent7Handler
    Private Event TrackerEvent8 As TrackerEvent8Handler
End Class
