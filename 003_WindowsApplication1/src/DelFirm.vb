''' <summary>
''' The state of a firm (or DPID) delete in UCMenuBar, read by FrmCore and FrmDpBase: the step it is at,
''' the message to show and the firm rows the user ticked.
''' </summary>
Public Class DelFirm
    Public Enum DeleteFirm
        Unknown
        SelectFirmToDelete
        ConfirmDelete
        Cancel
    End Enum

    Public moDeleteFirm As DeleteFirm = DeleteFirm.Unknown
    Public moMsg As String = String.Empty
    Public moFirmData As DataTable
End Class
