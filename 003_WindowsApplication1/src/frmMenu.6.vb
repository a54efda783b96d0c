' Menu click handlers for import and export open one of two MDI child forms, each time with an
' option code that tells it which job to run. Most handlers first require a non-empty gSITEDBNAME,
' then ask fin_import_closechk with a mode ("I" or "E") and a tag whether to go on, then call
' closesubform before showing the child. The clicked menu item is then disabled. A separate
' routine shows or hides whole NSDL and CDSL menu groups based on two flags.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils.Menu


Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

#Region "IMPORT SECTION"


    Private Sub mnuImpDPA5_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImpDPA5.ItemClick
        ' Every handler here begins with this guard, so nothing opens until gSITEDBNAME holds a
        ' value.
        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "I"
        tagname = "D5"
        ' A False result from the check aborts the handler before any open form is closed or a new
        ' one is shown.
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        ' Any existing sub form is closed before f5_5 is made a child of this MDI container.
        closesubform()
        f5_5.MdiParent = Me
        ' The code is set before Show, so it is already in place when the form is displayed; "D5"
        ' here and "D4" in the next handler pick the variant.
        f5_5.pcImpexpOption = "D5"
        f5_5.Show()

        ' The item stays disabled after the form opens; nothing in these handlers turns it back
        ' on.
        mnuImpDPA5.Enabled = False


    End Sub


    Private Sub mnuImoDPE4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuImoDPE4.ItemClick

        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "I"
        tagname = "D4"
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f5_5.MdiParent = Me
        f5_5.pcImpexpOption = "D4"
        f5_5.Show()

        mnuImoDPE4.Enabled = False
    End Sub


    Private Sub mnuNsdlImpMaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNsdlImpMaster.ItemClick

        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "I"
        tagname = "MNR"
        ' Import mode with tag "MNR"; the NSDL client POA mapping export below passes the same tag
        ' but with mode "E".
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f5_5.MdiParent = Me
        f5_5.pcImpexpOption = "MNR"
        f5_5.Show()

        mnuNsdlImpMaster.Enabled = False
    End Sub


    ''' <summary>
    ''' This is the only handler here that skips fin_import_closechk, so it opens the form without
    ''' the close check.
    ''' </summary>
    Private Sub mnuPOALink_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuPOALink.ItemClick
        If gSITEDBNAME = "" Then Exit Sub
        closesubform()
        f5_5.MdiParent = Me
        f5_5.pcImpexpOption = "IPL"
        f5_5.Show()
        mnuPOALink.Enabled = False
    End Sub

#End Region

#Region "EXPORT SECTION"


    Private Sub mnuExpCDSLFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuExpCDSLFront.ItemClick

        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "E"
        ' The tag "F.R." is also used by the NSDL front export handler; the two differ only in the
        ' option code given to f6_2.
        tagname = "F.R."
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f6_2.MdiParent = Me
        f6_2.pcImpExpOption = "ECF"
        f6_2.Show()
        mnuExpCDSLFront.Enabled = False
    End Sub

    Private Sub mnuexpCDSLBack_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpCDSLBack.ItemClick
        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "E"
        ' The tag passed to the check ("E P") differs from the option code given to the form
        ' ("CSM").
        tagname = "E P"
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f6_2.MdiParent = Me
        f6_2.pcImpExpOption = "CSM"
        f6_2.Show()
        mnuexpCDSLBack.Enabled = False
    End Sub

    Private Sub mnuexpNSDLFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpNSDLFront.ItemClick
        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "E"
        tagname = "F.R."
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f6_2.MdiParent = Me
        f6_2.pcImpExpOption = "NSM"
        f6_2.Show()
        mnuexpNSDLFront.Enabled = False
    End Sub

    Private Sub mnuexpNSDLClientPoaMapping_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpNSDLClientPoaMapping.ItemClick
        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "E"
        tagname = "MNR"


        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f6_2.MdiParent = Me
        f6_2.pcImpExpOption = "NCP"
        f6_2.Show()

        mnuexpNSDLClientPoaMapping.Enabled = False
    End Sub

    Private Sub mnuutiexport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuutiexport.ItemClick
        If gSITEDBNAME = "" Then Exit Sub

        Dim pchkval As String
        Dim tagname As String
        pchkval = "E"
        tagname = "NUTI"
        If fin_import_closechk(pchkval, tagname) = False Then
            Exit Sub
        End If

        closesubform()
        f6_2.MdiParent = Me
        f6_2.pcImpExpOption = "NUI"
        ' The check tag is "NUTI" but the option code sent to f6_2 is "NUI".
        f6_2.Show()

        mnuutiexport.Enabled = False

    End Sub


#End Region

    ''' <summary>
    ''' Each argument must not be Nothing, because ToString is called on it. An empty string hides
    ''' its group. For example, ("", "X") hides the NSDL items and leaves the CDSL items at the
    ''' enum's default value.
    ''' </summary>
    Private Sub enable_disabled_NSDL_CDSL_menu(ByVal pNSDLenable As String, ByVal pCDSLenable As String)

        ' Both variables start as Nothing, which for an enum is its zero value; they only change
        ' to Never when the matching flag is empty.
        Dim vEnable As DevExpress.XtraBars.BarItemVisibility = Nothing
        Dim vDisable As DevExpress.XtraBars.BarItemVisibility = Nothing

        If pNSDLenable.ToString().ToUpper.Equals("") Then
            vEnable = DevExpress.XtraBars.BarItemVisibility.Never
        End If
        If pCDSLenable.ToString().ToUpper.Equals("") Then
            vDisable = DevExpress.XtraBars.BarItemVisibility.Never
        End If


        mnunsdlmasters.Visibility = vEnable
        mnuexpNSDLFront.Visibility = vEnable
        mnuexpNSDLClientPoaMapping.Visibility = vEnable

        mnuexpnsdlmodclpoa.Visibility = vEnable
        mnuNsdlImpMaster.Visibility = vEnable
        nsdlpoa.Visibility = vEnable
        mnukraexportinnsdlformat.Visibility = vEnable

        ' Despite its name, vDisable controls the CDSL items and is not the opposite of vEnable;
        ' both groups can be visible or hidden together.
        mnucdslmasters.Visibility = vDisable
        mnuExpCDSLFront.Visibility = vDisable
        mnuexpCDSLBack.Visibility = vDisable
        mnuCDSLImpBank.Visibility = vDisable
        mnuexpCDSLMasPOA.Visibility = vDisable
        mnuImpBOMaster.Visibility = vDisable
        mnuPOALink.Visibility = vDisable
        mnuCDSLImpPin.Visibility = vDisable


        mnukraexportincdslformat.Visibility = vDisable

    End Sub

End Class
