''' <summary>
''' frmMain is the name the screens use for the main menu window, which is frmMenu.
''' </summary>
Friend Module MainMenuForm
    Public ReadOnly Property frmMain As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
End Module
