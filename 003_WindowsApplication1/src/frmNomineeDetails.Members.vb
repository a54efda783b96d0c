' Members that frmNomineeDetails (Nominee Details) calls and no file declares: each with
' only what its callers use.
Partial Public Class frmNomineeDetails
    ' The events its designer pieces declare carry no values: their handlers and RaiseEvent calls take no arguments.
    Private Delegate Sub EditValueChangedEventHandler()
    Private Delegate Sub FocusedRowChangedEventHandler()
    Private Delegate Sub GridLookUp_ValidatingEventHandler()
    Private Delegate Sub RepoCheckedit_StateEventHandler()
    Private Delegate Sub RepoDate_ValidatingEventHandler()
    Private Delegate Sub RepoGridLookup_StateEventHandler()
End Class
