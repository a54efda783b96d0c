' Members that the built pieces of the NSDL POA modification and commodity details modification screens name and
' no file of their version holds: the designer's component container (declared in the other version's field piece),
' the procedure parameters' separator and the event types of the private events their field pieces declare, which
' nothing raises or handles.

Partial Class frmNSDLPOAModification
    Private components As System.ComponentModel.IContainer
    ' The separator of a procedure parameter's name, direction, type and value, as LD_ExecProcedure reads them.
    Private Const gccomma As String = "¥"
    Private Delegate Sub StatusChangedHandler()
    Private Delegate Sub ProgressChangedHandler()
    Private Delegate Sub TransmitCompletedHandler()
    Private Delegate Sub ErrorRaisedHandler()
End Class

Partial Class frmCommodityDetMod
    Private components As System.ComponentModel.IContainer
    Private Delegate Sub FormEvent1Handler()
    Private Delegate Sub FormEvent2Handler()
    Private Delegate Sub FormEvent3Handler()
    Private Delegate Sub FormEvent4Handler()
    Private Delegate Sub FormEvent5Handler()
End Class
