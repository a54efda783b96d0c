' The event types that frmBankDetailMaster, frmAddressChangeMaster and frmNomineeDetails declare and no
' file holds; out of the build with those screens.
Partial Public Class frmAddressChangeMaster
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Private Delegate Sub GotoFirstRecordRequestedEventHandler()
    Private Delegate Sub ToolbarActionAEventHandler()
    Private Delegate Sub ToolbarActionBEventHandler()
    Private Delegate Sub BrowseRequestedEventHandler()
    Private Delegate Sub CloseRequestedEventHandler()
    Private Delegate Sub ToolbarActionCEventHandler()
End Class

Partial Public Class frmNomineeDetails
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Public Delegate Sub NomineeAddEventHandler()
    Public Delegate Sub NomineeEditEventHandler()
    Public Delegate Sub NomineeSaveEventHandler()
    Public Delegate Sub NomineeFindEventHandler()
    Public Delegate Sub NomineeCancelEventHandler()
    Private Event NomineeSearch()
    Private Event NomineeTransmit()
    Private Event TransmitClicked()
    Private Event CloseRequested()
End Class
