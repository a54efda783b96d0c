Option Compare Text

Imports System.IO
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Security.Permissions
Imports WindowsApplication1.Email
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub mnuBank_ItemClick(ByVal sender As System.Object,
                                  ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBank.ItemClick
        ''rights
        Dim lcMenuName As String = "Importmicrdetails"
        Dim lcMenuCaption As String = "MICR-BankDetails"
        ' Checkrole is keyed by both the menu name and the caption. When it refuses, nothing is
        ' shown and no item is disabled.
        If Not Checkrole(lcMenuName, lcMenuCaption) Then ' gdvrights is false so exit the function
            Exit Sub
        End If
        ''rights
        MainformDisplay()
        frmImpData.MdiParent = Me
        'Bug-3114
        frmImpData.pcImpexpOption = "MICR-BankDetails(UTI)"
        frmImpData.Show()
        Me.mnuBank.Enabled = False
    End Sub

End Class
