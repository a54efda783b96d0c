' Members that the built pieces of Institutional Client Modification (frmInstitutionalClient) call
' and no file declares: each in its smallest working form, with only what its callers use.
Partial Public Class frmInstitutionalClient
    ' The private and public events of its field pieces carry no values; nothing raises or handles them.
    Private Delegate Sub FormNotificationHandler1()
    Private Delegate Sub FormNotificationHandler2()
    Private Delegate Sub FormNotificationHandler3()
    Private Delegate Sub FormNotificationHandler4()
    Public Delegate Sub FormEvent1EventHandler()
    Public Delegate Sub FormEvent2EventHandler()
    Public Delegate Sub FormEvent3EventHandler()
    Public Delegate Sub FormEvent4EventHandler()
    Public Delegate Sub FormEvent5EventHandler()

    ' The grid handlers' error log: the program's own error handling.
    Private Sub Lg(ex As Exception, owner As Form)
        CatchOperations(ex, owner)
    End Sub

    ' The designer pieces declare the controls but no piece holds their InitializeComponent: it makes every control
    ' the pieces declare, puts the toolbar's bar on the form and lays the others out (ClientMasterLayout.LayDesignerParts).
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        ClientMasterLayout.LayDesignerParts(Me, "Bar5")
        Me.ClientSize = New Size(1000, 600)
        Me.Name = "frmInstitutionalClient"
        Me.Text = "Institutional Client Modification"
        Me.ResumeLayout(False)
    End Sub
End Class
