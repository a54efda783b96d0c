' Menu click handlers on the MDI parent form, each opening one child form inside this window.
' Nearly every handler first refuses "Euser" users, and some also require chkuserpermision to
' return True for a fixed ID string before going on. A handler that proceeds sets the child's
' MdiParent to this form, shows it and disables the menu item that opened it. Several items share
' frmImpckycInstaBOID and set its pcImpexpOption first, so the import/export mode depends on which
' item was clicked last. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the bill category master for any user type except "Euser"; the empty If branch makes
    ''' the click do nothing for that type.
    ''' </summary>
    Private Sub mnuBillCategoryMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBillCategoryMaster.ItemClick
        ' Under Option Compare Text, a pcType of "EUSER" or "euser" also equals "Euser", so those
        ' users are blocked as well.
        If pcType = "Euser" Then
        Else
            ' MdiParent must be set before Show so the child opens inside this form's client area
            ' and not as a separate top-level window.
            frmbillcategorymaster.MdiParent = Me
            frmbillcategorymaster.Show()
            ' Disabling the item stops a second click from reopening the child. None of these
            ' handlers enables the item again.
            mnuBillCategoryMaster.Enabled = False
        End If
    End Sub

    Private Sub mnuPortfolioMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPortfolioMaster.ItemClick
        If pcType = "Euser" Then
        Else
            frmMasterPfolio.MdiParent = Me
            frmMasterPfolio.Show()
            mnuPortfolioMaster.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds a permission check on top of the user type test, and it runs only for users who pass
    ''' that test.
    ''' </summary>
    Private Sub mnuPOAmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPOAmodification.ItemClick
        If pcType = "Euser" Then
        Else
            Dim pcUtiid As String = "004-NSDL"
            Dim strmessage As String = ""
            ' The handler reads only the Boolean result. strmessage is not looked at after the
            ' call, so any text the check puts there is not shown from here.
            Dim pbln = chkuserpermision(pcUtiid, strmessage)
            If pbln = False Then Return

            frmPOAmodification.MdiParent = Me
            frmPOAmodification.Show()
            mnuPOAmodification.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Gives the same result as the empty If branch above: an early Return ends the click for
    ''' "Euser" users before any form is touched.
    ''' </summary>
    Private Sub mnuSTCIwmsReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSTCIwmsReport.ItemClick
        If pcType = "Euser" Then
            Return
        End If

        frmIwmsreport.MdiParent = Me
        frmIwmsreport.Show()
        mnuSTCIwmsReport.Enabled = False

    End Sub

    Private Sub mnuimpckycdata_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpckycdata.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "004-NSDL"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmImportckycData.MdiParent = Me
        frmImportckycData.Show()
        mnuimpckycdata.Enabled = False

    End Sub

    Private Sub mnuInstitutionalClient_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInstitutionalClient.ItemClick
        If pcType = "Euser" Then
        Else
            frmInstitutionalClient.MdiParent = Me
            frmInstitutionalClient.Show()
            mnuInstitutionalClient.Enabled = False
        End If
    End Sub

    Private Sub mnuUTIRMMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTIRMMaster.ItemClick
        If pcType = "Euser" Then
        Else
            UTIrmdetailsmaster.MdiParent = Me
            UTIrmdetailsmaster.Show()
            mnuUTIRMMaster.Enabled = False
        End If
    End Sub
    Private Sub mnuCddModification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCddModification.ItemClick
        If pcType = "Euser" Then
            Return
        End If

        frmCddModification.MdiParent = Me
        frmCddModification.Show()
        mnuCddModification.Enabled = False

    End Sub
    Private Sub mnuCIPScoreBranchMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCIPScoreBranchMaster.ItemClick
        If pcType = "Euser" Then
            Return
        End If

        frmCIPScoreBranchMaster.MdiParent = Me
        frmCIPScoreBranchMaster.Show()
        mnuCIPScoreBranchMaster.Enabled = False

    End Sub
    ''' <summary>
    ''' Has no pcType test or permission check, so every user type can open the data mismatch
    ''' report.
    ''' </summary>
    Private Sub mnuDatamissmatchReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDatamissmatchReport.ItemClick

        frmdatamissmatch.MdiParent = Me
        frmdatamissmatch.Show()
        mnuDatamissmatchReport.Enabled = False

    End Sub

    ''' <summary>
    ''' Same pattern as the other checked handlers, but the permission ID passed is "013-CVL" rather
    ''' than "004-NSDL".
    ''' </summary>
    Private Sub mnuAccountMerging_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAccountMerging.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "013-CVL"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmAccountMerging.MdiParent = Me
        frmAccountMerging.Show()
        mnuAccountMerging.Enabled = False

    End Sub

    Private Sub mnuimpInstaBOID_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuimpInstaBOID.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "004-NSDL"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmImpckycInstaBOID.MdiParent = Me
        ' The option is set before Show so the value is already in place when the form appears.
        ' The same object also serves the "IMPCVLKRADTL", "IMPBULKUID" and "IMPUTIUIDFILE" items,
        ' so each click overwrites the mode left by another.
        frmImpckycInstaBOID.pcImpexpOption = "IMPINSTABOID"
        frmImpckycInstaBOID.Show()
        mnuimpInstaBOID.Enabled = False

    End Sub

    Private Sub mnuBeneficiaryIDMapping_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBeneficiaryIDMapping.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        ' The permission ID comes from this string literal, and chkuserpermision receives it
        ' exactly as written.
        Dim pcUtiid As String = "<UTI ID>"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmBeneficiaryIDMapping.MdiParent = Me
        frmBeneficiaryIDMapping.Show()
        mnuBeneficiaryIDMapping.Enabled = False

    End Sub

    Private Sub mnucvlkradetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucvlkradetails.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "013-CVL"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmImpckycInstaBOID.MdiParent = Me
        ' Reuses frmImpckycInstaBOID with a different mode, checked against "013-CVL" instead of
        ' the "004-NSDL" used for the Insta BOID import.
        frmImpckycInstaBOID.pcImpexpOption = "IMPCVLKRADTL"
        frmImpckycInstaBOID.Show()
        mnucvlkradetails.Enabled = False

    End Sub
    Private Sub mnuBrokSchemeMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBrokSchemeMaster.ItemClick
        If pcType = "Euser" Then
        Else
            frmBrokMast.MdiParent = Me
            frmBrokMast.Show()
            mnuBrokSchemeMaster.Enabled = False
        End If
    End Sub

    Private Sub mnuJVfileExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuJVfileExport.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "<UTI ID>"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmGeneratejv.MdiParent = Me
        frmGeneratejv.Show()
        mnuJVfileExport.Enabled = False

    End Sub
    Private Sub mnuImportBulkUID_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImportBulkUID.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "005-CSDL"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmImpckycInstaBOID.MdiParent = Me
        ' Paired with a "005-CSDL" permission check, so each shared-form mode is guarded by its
        ' own ID.
        frmImpckycInstaBOID.pcImpexpOption = "IMPBULKUID"

        frmImpckycInstaBOID.Show()
        mnuImportBulkUID.Enabled = False

    End Sub
    Private Sub mnuMyExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMyExcel.ItemClick
        ' Unlike the MDI children, this creates a new frmFileExport on each click and shows it
        ' modally, so the menu stays usable and no item is disabled.
        Dim myform As New frmFileExport
        myform.Text = "MY EXCEL"
        ' ShowDialog(Me) blocks this handler until the dialog closes, and the caption is set
        ' before the dialog is shown.
        Dim dlgResult As DialogResult = myform.ShowDialog(Me)
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' explicitly once the dialog returns.
        myform.Dispose()
    End Sub
    Private Sub mnuNSDLPOAmod_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLPOAmod.ItemClick
        If pcType = "Euser" Then
        Else
            Dim pcUtiid As String = "<UTI ID>"
            Dim strmessage As String = ""
            Dim pbln = chkuserpermision(pcUtiid, strmessage)
            If pbln = False Then Return

            frmNsdlPOAmodify.MdiParent = Me
            frmNsdlPOAmodify.Show()
            mnuNSDLPOAmod.Enabled = False
        End If
    End Sub

    Private Sub mnuclmastmodification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuclmastmodification.ItemClick
        If pcType = "Euser" Then
        Else
            frmcmastmodification.MdiParent = Me
            frmcmastmodification.Show()
            mnuclmastmodification.Enabled = False
        End If
    End Sub

    Private Sub mnuUTIExportUIDDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUTIExportUIDDetails.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "006-CAMS"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        ' PrepareImpExpForm runs before MdiParent and pcImpExpOption are set, so whatever it
        ' changes on frmImpExpKRADetails comes before these assignments.
        PrepareImpExpForm()
        frmImpExpKRADetails.MdiParent = Me
        ' The "IMPEXPCAMSKRADETAILS" mode is paired with the "006-CAMS" permission ID checked
        ' above.
        frmImpExpKRADetails.pcImpExpOption = "IMPEXPCAMSKRADETAILS"
        frmImpExpKRADetails.Show()
        mnuUTIExportUIDDetails.Enabled = False

    End Sub


    Private Sub mnuImpUTIuidFile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpUTIuidFile.ItemClick
        If pcType = "Euser" Then
            Return
        End If
        Dim pcUtiid As String = "013-CVL"
        Dim strmessage As String = ""
        Dim pbln = chkuserpermision(pcUtiid, strmessage)
        If pbln = False Then Return

        frmImpckycInstaBOID.MdiParent = Me
        ' Sets the fourth mode for the shared import form, under the same "013-CVL" permission as
        ' the CVL KRA details and account merging items.
        frmImpckycInstaBOID.pcImpexpOption = "IMPUTIUIDFILE"
        frmImpckycInstaBOID.Show()
        mnuImpUTIuidFile.Enabled = False

    End Sub

End Class
