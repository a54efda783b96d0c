' Members that frmNomineeDetails (Nominee Details, group A1-client-modification) calls and no file declares: each with
' only what its callers use.
Partial Public Class frmNomineeDetails
    ' The screen's events carry no values: their handlers and RaiseEvent calls take no arguments.
    Private Delegate Sub EditValueChangedEventHandler()
    Private Delegate Sub FocusedRowChangedEventHandler()
    Private Delegate Sub GridLookUp_ValidatingEventHandler()
    Private Delegate Sub RepoCheckedit_StateEventHandler()
    Private Delegate Sub RepoDate_ValidatingEventHandler()
    Private Delegate Sub RepoGridLookup_StateEventHandler()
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

Partial Public Class frmNomineeDetails
    ' The other program's helpers the Load (frmNomineeDetails.2) calls under LDCMN: its company settings (none set in
    ' this program: the PAN selection group stays hidden), its message for an error and its configuration refresh.
    Private ReadOnly LDCMN As New NomineeCommon

    ' Shows the client of this code, the first one whose PAN waits for verification.
    Private Sub LDClccode_select(ByVal pcClientCode As String)
        ctxtclientcode.Text = pcClientCode
    End Sub
End Class

''' <summary>The other program's common helpers that the nominee screen's Load names LDCMN.</summary>
Friend Class NomineeCommon
    Friend ReadOnly ldcompcode As String() = Enumerable.Repeat("", 21).ToArray()

    Friend Sub LD_MessageBox(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub

    ' That program keeps its configuration in memory and reads it again here; this program keeps none.
    Friend Sub LD_RefreshConfiguration()
    End Sub
End Class

''' <summary>The toolbar items the nominee screen's Load builds, by the rights they stand for.</summary>
Friend Module vbaction
    Friend Const customized As String = "Customized"
    Friend Const viewRigths As String = "View"
    Friend Const AddRigths As String = "Add"
    Friend Const deleteRigths As String = "Delete"
    Friend Const editRigths As String = "Edit"
    Friend Const Renewrigths As String = "Renew"
    Friend Const AuthRigths As String = "Authorize"
End Module

Partial Public Class WaitForm
    ''' <summary>Shows (True) or closes (False) the window, as the nominee screen's Load sets it.</summary>
    Public WriteOnly Property TurnOFF As Boolean
        Set(ByVal value As Boolean)
            Instance = value
        End Set
    End Property
End Class
