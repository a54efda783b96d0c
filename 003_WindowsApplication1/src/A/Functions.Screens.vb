Imports WindowsApplication1

Namespace Global.A
Partial Module Functions
    Public HolderMoveForm As WindowsApplication1.frmcdslholdermove
    Public NomineeDetailsForm As WindowsApplication1.frmNomineeDetails
    Public InwardForm As WindowsApplication1.frmInward
End Module
End Namespace
