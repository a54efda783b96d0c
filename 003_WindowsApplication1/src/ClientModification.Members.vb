' Members that the client modification screens frmDpDetailsMaster and frmBankDetailMaster call and no file
' declares: each with only what its callers use.
Partial Public Class frmDpDetailsMaster
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Public Delegate Sub DpEventHandler1()
    Public Delegate Sub DpEventHandler2()
    Public Delegate Sub DpEventHandler3()
    Public Delegate Sub DpEventHandler4()
    Public Delegate Sub DpEventHandler5()
    Public Delegate Sub DpEventHandler6()
    Private Delegate Sub BrowseClickEventHandler()
    Private Delegate Sub CloseClickEventHandler()
    Private Delegate Sub SearchClickEventHandler()
    Private Delegate Sub EventModifyQueue()
    Private Delegate Sub EventQueryQueue()
    Private Delegate Sub EventDeleteQueue()
    Public Delegate Sub RefreshDpDetailsEventHandler()
    Public Delegate Sub SaveDpDetailsEventHandler()
    Public Delegate Sub UndoDpDetailsEventHandler()
    Public Delegate Sub UndoAllDpDetailsEventHandler()
    Public Delegate Sub ShowDpDetailsHistoryEventHandler()
    Public Delegate Sub SaveAssignDpDetailsEventHandler()
    Private Event ModifyClick()
End Class

Partial Public Class frmDpDetailsMaster
    ' The menu item that opens the screen, as frmDpDetailsMaster.16 gives it under another program's name for frmMenu
    ' (frmMainMenu); that piece waits.
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnudpmodification
        End Get
    End Property
End Class

Partial Public Class frmBankDetailMaster
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Public Delegate Sub BankEvent1EventHandler()
    Public Delegate Sub BankEvent2EventHandler()
    Public Delegate Sub BankEvent3EventHandler()
    Public Delegate Sub BankEvent4EventHandler()
    Public Delegate Sub BankEvent5EventHandler()
    Public Delegate Sub BankEvent6EventHandler()
    Private Delegate Sub DeleteRecordEventHandler()
    Private Delegate Sub MakeEnableDisableEventHandler()
    Private Delegate Sub SaveRecordEventHandler()
    Private Delegate Sub CancelRecordEventHandler()
    Private Delegate Sub ExitFormEventHandler()
    Private Delegate Sub FillHistoryEventHandler()
    Public Delegate Sub RaiseCaddEventHandler()
    Public Delegate Sub RaiseCSaveEventHandler()
    Public Delegate Sub RaiseCeditEventHandler()
    Public Delegate Sub RaiseCCancelEventHandler()
    Public Delegate Sub RaiseCCloseEventHandler()
    Public Delegate Sub RaiseCHelpEventHandler()
    Private Event ChangeRequested()
End Class

Partial Public Class frmBankDetailMaster
    ' The menu item that opens the screen, as frmBankDetailMaster.24 gives it under another program's name for frmMenu
    ' (frmHome); that piece waits.
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuldBankModification
        End Get
    End Property
End Class
