''' <summary>
''' Holds help strings for a general account; all four inputs, including its group code, are marked
''' required.
''' </summary>
Public Class CDSLGeneralAccount

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private leGroupCode As String = " ( Required Field ) Group Code of the Account. "
    Private ctxtAccountCode As String = " ( Required Field ) Account Code. "
    Private ctxtAccountName As String = " ( Required Field ) Account Name. "

End Class
