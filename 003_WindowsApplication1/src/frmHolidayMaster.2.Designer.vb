Partial Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grvwHoliday As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpHolidayDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtfinyear As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents ctxtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblFirmordp As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents grConFirmDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents leHolidayMarket As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents layoutctrlHolidayMarket As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Imagecollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ddplastmodified As DevExpress.XtraEditors.DateEdit
    Friend WithEvents layoutctrlLastModifieddate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Public WithEvents grConHoliday As DevExpress.XtraGrid.GridControl

    Private Event HolidayEvent1 As HolidayEvent1Handler
    Private Event HolidayEvent2 As HolidayEvent2Handler
    Private Event HolidayEvent3 As HolidayEvent3Handler
    Private Event HolidayEvent4 As HolidayEvent4Handler
    Private Event HolidayEvent5 As HolidayEvent5Handler
    Private components As System.ComponentModel.IContainer
End Class
