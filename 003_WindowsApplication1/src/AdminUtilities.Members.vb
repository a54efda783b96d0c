' Globals and members that the administration and utility screens (group D-admin-utilities) call and no file
' declares: each with only what its callers use.
Module AdminUtilitiesMembers
    ' frmFormInventory writes its procedure parameters as "name¥direction¥type¥value" and ends the output
    ' parameter's row with the same mark, as the other screens write "Oresult¥O¥C¥".
    Public gcFldDelimiter As String = "¥"
    Public gcRowDelimiter As String = "¥"
End Module

Partial Module ModDataCall
    ' The caller that LD_ExecProcedure's last argument names: every screen hands 1, the client itself.
    Friend Enum ServerOperation
        LDCC = 1
    End Enum
End Module
