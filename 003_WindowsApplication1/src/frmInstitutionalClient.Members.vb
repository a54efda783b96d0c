' Members that the built pieces of Institutional Client Modification (frmInstitutionalClient, group
' A2-KYC-modification) call and no file declares: each in its smallest working form, with only what its callers use.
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
    ' the pieces declare, puts the toolbar's bar on the form and lays the others out (ClientMasterLayout.Lay).
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim parts As New List(Of Object), names As New List(Of String)
        For Each prop In GetType(frmInstitutionalClient).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
            If Not GetType(System.ComponentModel.Component).IsAssignableFrom(prop.PropertyType) OrElse GetType(frmInstitutionalClient).GetField("_" & prop.Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) Is Nothing Then Continue For
            Dim part = Activator.CreateInstance(prop.PropertyType)
            prop.SetValue(Me, part)
            If Not TypeOf part Is DevExpress.XtraBars.BarDockControl AndAlso Not TypeOf part Is DevExpress.XtraBars.BarManager AndAlso Not TypeOf part Is DevExpress.XtraBars.Bar AndAlso part IsNot LayoutControl1 Then
                parts.Add(part)
                names.Add(prop.Name)
            End If
        Next
        Me.SuspendLayout()
        ClientMasterLayout.Lay(Me, LayoutControl1, Nothing, parts.ToArray(), names.ToArray())
        For Each loDock In {barDockControlTop, barDockControlBottom, barDockControlLeft, barDockControlRight}
            brMainMenu.DockControls.Add(loDock)
            Me.Controls.Add(loDock)
        Next
        barDockControlTop.Dock = DockStyle.Top
        brMainMenu.Bars.Add(Bar5)
        brMainMenu.Form = Me
        Me.ClientSize = New Size(1000, 600)
        Me.Name = "frmInstitutionalClient"
        Me.Text = "Institutional Client Modification"
        Me.ResumeLayout(False)
    End Sub
End Class
