Option Compare Text
Imports System
Imports DevExpress.XtraBars
Imports CCMAuthentication


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuldglobalmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldglobalmodification.ItemClick
        MainformDisplay()
        frmLDGlobalmodification.MdiParent = Me
        frmLDGlobalmodification.Show()
        mnuldglobalmodification.Enabled = False
    End Sub

    Private Sub mnuaddmodifylet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaddmodifylet.ItemClick
        ' frmComRptLet is one shared default instance behind the four letter items, so all four
        ' are disabled together. Otherwise a second item could overwrite pnMenuIndex on the form
        ' already open.
        frmComRptLet.MdiParent = Me

        ' pnMenuIndex is assigned before Show. It is 16 here and 17 in mnuRptRENRIZALet, both on the
        ' same form instance.
        frmComRptLet.pnMenuIndex = 16
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuRptRENRIZALet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptRENRIZALet.ItemClick
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 17
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnukraexportincdslformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportincdslformat.ItemClick
        Try
            ' Only firm codes in this list get the export. Any other code falls through the Select
            ' silently, with no message and no role check. The list is repeated in the NSDL
            ' handler, and the two must be kept in step.
            Select Case gCompanyinfo(16)
                Case "0014", "0015", "0003", "0007", "0002", "0018", "0006", "0005", "0019", "0022", "0017", "0020", "0023", "0024", "0025", "0026", "0013", "0027", "0028", "0029", "0008", "0030", "0031", "0011", "0032", "0034", "0036", "0035", "0037", "0038", "0039", "0040", "0041", "0042"

                    Dim lcCAN As String = "EXPORTKRAINCDSLFORMAT"
                    Dim lcDisplayname As String = "Export KRA Details in CDSL format"

                    ' The role check runs only after the firm-code gate, so unlisted firms never
                    ' reach it.
                    If Not Checkrole(lcCAN, lcDisplayname) Then
                        Exit Sub
                    End If

                    MainformDisplay()
                    frmexpdata.MdiParent = Me
                    ' Both KRA items open the same frmexpdata instance. This string is what
                    ' separates the CDSL export from the NSDL one.
                    frmexpdata.pcImpExpOption = "KRA Details File Export"
                    frmexpdata.Show()
                    mnukraexportincdslformat.Enabled = False

            End Select
        Catch ex As Exception
            ' Any exception from the role check or from opening the form is handed to
            ' CatchOperations with this form, instead of escaping the menu handler.
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub mnukraexportinnsdlformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportinnsdlformat.ItemClick
        Try
            ' Same firm-code list as the CDSL handler; change both together.
            Select Case gCompanyinfo(16)
                Case "0014", "0015", "0003", "0007", "0002", "0018", "0006", "0005", "0019", "0022", "0017", "0020", "0023", "0024", "0025", "0026", "0013", "0027", "0028", "0029", "0008", "0030", "0031", "0011", "0032", "0034", "0036", "0035", "0037", "0038", "0039", "0040", "0041", "0042"

                    Dim lcCAN As String = "EXPORTKRAINNSDLFORMAT"
                    Dim lcDisplayname As String = "Export KRA Details in NSDL format"

                    If Not Checkrole(lcCAN, lcDisplayname) Then
                        Exit Sub
                    End If

                    MainformDisplay()
                    frmexpdata.MdiParent = Me
                    ' This differs from the CDSL handler only in role name, display name and this
                    ' option string.
                    frmexpdata.pcImpExpOption = "KRA Details File Export in NSDL Format"
                    frmexpdata.Show()
                    mnukraexportinnsdlformat.Enabled = False

            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub PicApexLogo_DoubleClick(sender As Object, e As EventArgs) Handles PicApexLogo.DoubleClick
        ' The flag is set before the form is shown, so it is already in place when frmVerifyPAN
        ' can read it.
        mbcalledfromlogo = True
        frmVerifyPAN.SetParam("", "frmClientMaster")
        frmVerifyPAN.Show()
    End Sub

End Class
