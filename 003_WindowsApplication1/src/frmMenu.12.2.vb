' Menu-item handlers on the MDI main form, plus the routine that e-mails the error report. Each
' screen handler calls MainformDisplay, makes the target form an MDI child of this form, shows it
' and disables the menu item that opened it. Some handlers first pass a connection, role or
' company-code check. For error reporting, frmemail marshals onto the UI thread and runs
' setErrorEmail, which builds and sends an Outlook mail with the error file attached and then
' deletes the error files. Option Compare Text makes the string comparisons here case-insensitive,
' including the Select Case on the company code.
Option Compare Text

Imports WindowsApplication1.Get_Input
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports System.Security.Cryptography
Imports System.Web
Imports System.Xml.XPath
Imports System.Drawing
Imports Microsoft.Office.Interop

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
#End Region

    Private Sub mnuClientUnverifyRetransmission_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientUnverifyRetransmit.ItemClick
        ' The screen opens only when checkconnection returns "Y" and Check_Checker then returns
        ' True; otherwise the click silently does nothing.
        lcCheckConnect = checkconnection()
        If lcCheckConnect = "Y" Then
            If Check_Checker("U", "N"c) = True Then
                Call MainformDisplay()
                frmClientUnverify.MdiParent = Me
                ' The purpose is set on the default instance before Show, so it is in place when
                ' the form is displayed.
                frmClientUnverify.Form_Purpose = frmClientUnverify.FormPurpose.UpdateToUnverify
                frmClientUnverify.Show()
                ' Both unverify entries are disabled, not only the one that was clicked.
                mnuClientUnverify.Enabled = False
                mnuClientUnverifyRetransmit.Enabled = False
            End If
        End If
    End Sub

#Region "Email functions"
    Private Sub mnurptutifatca_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptutifatca.ItemClick
        Call MainformDisplay()
        ' This handler creates a fresh report form on every click and does not disable its menu
        ' item, so several copies can be open at once.
        Dim frm As New frmcomrpt
        frm.MdiParent = Me
        frm.pnMenuIndex = 31
        frm.Show()
    End Sub

    ''' <summary>
    ''' setErrorEmail runs only when the caller is off the UI thread; called from the UI thread,
    ''' nothing happens. Invoke is synchronous, so the calling thread waits for the mail to finish.
    ''' Exceptions are stored in pcThreadErrmsg rather than rethrown.
    ''' </summary>
    Private Sub frmemail()
        Try
            If InvokeRequired Then
                Invoke(New MethodInvoker(AddressOf setErrorEmail))
            End If

        Catch ex As Exception
            pcThreadErrmsg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through frmemail. It sends pcerrormsg with the file at mErrorFile to
    ''' each address in pcerrorrecepient.
    ''' </summary>
    Private Sub setErrorEmail()
        Dim xlstring As String
        Dim xlpath As String
        Dim xlsend As Boolean

        Dim obody As Object
        ' The Outlook object is created before the Try, so a failure here is not handled by
        ' CatchOperations but passes back through Invoke into frmemail's Catch.
        Dim outlookObj As New Outlook.Application
        Dim msg As String
        Dim recipients As Object
        Dim objMail As Object
        Dim recNum As Object
        Dim MSKSend As New DZACTXLib.dzactxctrl
        ' mThreadEmail must be set when this runs, because Abort on Nothing would throw outside
        ' the Try. The field is cleared before any mail work starts.
        mThreadEmail.Abort()
        mThreadEmail = Nothing
        xlsend = False
        msg = " "
        xlstring = ""

        Try
            recipients = outlookObj.GetNamespace("MAPI")
            obody = recipients.GetDefaultFolder(4)
            mcTargetFile = mErrorFile
            ' Ensures the target file's directory exists before Dir is used on the file itself.
            If Dir(Path.GetDirectoryName(mcTargetFile), vbDirectory) = "" Then
                MkDir(Path.GetDirectoryName(mcTargetFile))
            End If

            xlpath = pcerrorrecepient
            xlsend = False
            ' The mail is built only when the recipient string is non-blank and Dir finds the
            ' error file; otherwise xlsend stays False and the files are kept.
            If Len(Trim(xlpath)) > 0 Then
                Dim cmpname As Object
                cmpname = Dir(mcTargetFile)
                If cmpname <> "" Then
                    objMail = outlookObj.CreateItem(Outlook.OlItemType.olMailItem)
                    objMail.Subject = "ZENSATRO - Error Report"
                    objMail.body = pcerrormsg

                    ' The error file itself goes out as the attachment, and the message text goes
                    ' in the body.
                    objMail.Attachments.Add(mcTargetFile, , 1, " ")

                    Dim i As Int32 = 1
                    Dim lenstr As Int32
                    lenstr = Len(xlpath)

                    ' Splits pcerrorrecepient on commas or semicolons, whichever comes first.
                    ' Worked example: "a@x,b@y" gives "a@x" from positions 1 to 3, then i jumps to
                    ' the comma at 4 and Next moves it to 5, where "b@y" is the rest and the loop
                    ' exits. With a trailing separator, as in "a@x,", i passes the length and no
                    ' empty recipient is added.
                    For i = 1 To lenstr
                        ' A comma is used when one remains and either no semicolon remains or the
                        ' comma comes first; otherwise the nearest semicolon is used. And/Or do
                        ' not short-circuit, so every InStr here is evaluated.
                        If InStr(i, xlpath, ",", CompareMethod.Text) > 0 And (InStr(i, xlpath, ";", CompareMethod.Text) = 0 Or InStr(i, xlpath, ",", CompareMethod.Text) < InStr(i, xlpath, ";", CompareMethod.Text)) Then
                            xlstring = Mid(xlpath, i, InStr(i, xlpath, ",", CompareMethod.Text) - i)
                            recNum = objMail.Recipients.Add(xlstring)
                            i = InStr(i, xlpath, ",", CompareMethod.Text)
                        ElseIf InStr(i, xlpath, ";", CompareMethod.Text) > 0 Then
                            xlstring = Mid(xlpath, i, InStr(i, xlpath, ";", CompareMethod.Text) - i)
                            recNum = objMail.Recipients.Add(xlstring)
                            i = InStr(i, xlpath, ";", CompareMethod.Text)
                        Else
                            ' No separator remains after i, so the rest of the string is the last
                            ' recipient.
                            xlstring = Mid(xlpath, i)
                            recNum = objMail.Recipients.Add(xlstring)
                            Exit For
                        End If
                    Next i
                    Me.Refresh()

                    ' The item is saved and then sent. xlsend becomes True only if Send returns
                    ' without an exception.
                    objMail.Save()
                    objMail.Send()
                    xlsend = True
                End If
            End If
            If xlsend = True Then
                ' Files are deleted only after a successful send. File.Delete raises no error when
                ' ApplnErrorsWithLn.txt is absent, provided gcLocalOutPutFolder exists.
                If System.IO.File.Exists(mErrorFile) = True Then
                    File.Delete(mErrorFile)
                    File.Delete(gcLocalOutPutFolder & "\ApplnErrorsWithLn.txt")
                End If
            End If

        Catch ex As Exception
            ' Send and file errors are handed to CatchOperations with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub mnudailyDataVerify_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudailyDataVerify.ItemClick
        Dim Fname As String = "LdDailyDataVerify"
        Dim Fcaption As String = ""
        ' Checkrole is asked about the LdDailyDataVerify key with an empty caption; when it
        ' returns False, nothing is opened or disabled.
        If Checkrole(Fname, Fcaption) = False Then Exit Sub

        Call MainformDisplay()
        FrmDailyDataVerify.MdiParent = Me
        FrmDailyDataVerify.Show()
        mnudailyDataVerify.Enabled = False
    End Sub

#End Region

    ''' <summary>
    ''' Master screens from here on use the form's default instance; disabling the item stops a
    ''' further click on the same entry.
    ''' </summary>
    Private Sub mnuldBenefiaryMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBenefiaryMaster.ItemClick
        Call MainformDisplay()
        FrmLdBeneficiaryMaster.MdiParent = Me
        FrmLdBeneficiaryMaster.Show()
        mnuldBenefiaryMaster.Enabled = False
    End Sub

    Private Sub mnuldDebarredEntityMast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldDebarredEntityMast.ItemClick
        Call MainformDisplay()
        frmLDDebarredEntityMaster.MdiParent = Me
        frmLDDebarredEntityMaster.Show()
        mnuldDebarredEntityMast.Enabled = False
    End Sub

    Private Sub mnuldDepositoryMast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldDepositoryMast.ItemClick
        Call MainformDisplay()
        frmLDDepositoryMaster.MdiParent = Me
        frmLDDepositoryMaster.Show()
        mnuldDepositoryMast.Enabled = False
    End Sub


    Private Sub mnubravaNixsMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnubravaNixsMaster.ItemClick
        Call MainformDisplay()
        FrmBravaNixsMaster.MdiParent = Me
        FrmBravaNixsMaster.Show()
        mnubravaNixsMaster.Enabled = False
    End Sub
    Private Sub mnuLdBackOfficeTerminal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdBackOfficeTerminal.ItemClick
        Call MainformDisplay()
        FrmLdBackOfficeTerminal.MdiParent = Me
        FrmLdBackOfficeTerminal.Show()
        mnuLdBackOfficeTerminal.Enabled = False

    End Sub

    Private Sub mnuLdCTCLTerminal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdCTCLTerminal.ItemClick
        Call MainformDisplay()
        FrmLDCTCLTerminal.MdiParent = Me
        FrmLDCTCLTerminal.Show()
        mnuLdCTCLTerminal.Enabled = False
    End Sub

    Private Sub ClientInfoforacchange_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ClientInfoforacchange.ItemClick
        ' These shared globals are set before the client master is shown, so it opens with the
        ' "changeactype" option and not as if called from quick search.
        pCalledFromQuickSearch = False
        gcClmastOption = "changeactype"
        ' Three menu entries are disabled around this call, covering the retransmit and
        ' master-info entries as well as this one.
        Clientinfoforretransmit.Enabled = False
        Call MainformDisplay()
        MastInfo.Enabled = False
        ClientInfoforacchange.Enabled = False
        FrmClientMaster_New.MdiParent = Me
        FrmClientMaster_New.Show()
    End Sub

    Private Sub mnuCDSLSubFamily_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSubFamily.ItemClick
        Call MainformDisplay()
        FrmCDSLSubFamily.MdiParent = Me
        FrmCDSLSubFamily.Show()
        mnuCDSLSubFamily.Enabled = False
    End Sub

    Private Sub mnucdslzonal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslzonal.ItemClick
        Call MainformDisplay()
        FrmCDSLZonalmaster.MdiParent = Me
        FrmCDSLZonalmaster.Show()
        mnucdslzonal.Enabled = False
    End Sub

    Private Sub mnucdslregion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslregion.ItemClick
        Call MainformDisplay()
        FrmCDSLRegionMaster.MdiParent = Me
        FrmCDSLRegionMaster.Show()
        mnucdslregion.Enabled = False
    End Sub

    Private Sub mnuCDSLRemissier_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLRemissier.ItemClick
        Call MainformDisplay()
        FrmCDSLRemissierMaster.MdiParent = Me
        FrmCDSLRemissierMaster.Show()
        mnuCDSLRemissier.Enabled = False
    End Sub

    Private Sub mnuCDSLCourierMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLCourierMaster.ItemClick
        Call MainformDisplay()
        ' A new courier form is built for CDSL through its DpDetail argument; the NSDL courier
        ' handler reuses this same class with an NSDL DpDetail.
        Dim frm As New FrmCDSLCourierMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frm.MdiParent = Me
        frm.Show()
        mnuCDSLCourierMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLSMSMessageDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSMSMessageDetails.ItemClick
        Call MainformDisplay()
        FrmCDSLSMSMessageDetails.MdiParent = Me
        FrmCDSLSMSMessageDetails.Show()
        mnuCDSLSMSMessageDetails.Enabled = False
    End Sub

    Private Sub mnuCDSLGeneralAccount_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLGeneralAccount.ItemClick
        Call MainformDisplay()
        Dim frm As New FrmCDSLGeneralAccount(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frm.MdiParent = Me
        frm.Show()
        mnuCDSLGeneralAccount.Enabled = False
    End Sub

    Private Sub mnuNSDLSMSMessageDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLSMSMessageDetails.ItemClick
        Call MainformDisplay()
        FrmNSDLSMSMessageDetails.MdiParent = Me
        FrmNSDLSMSMessageDetails.Show()
        mnuNSDLSMSMessageDetails.Enabled = False
    End Sub

    Private Sub mnuNSDLRemissier_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRemissier.ItemClick
        Call MainformDisplay()
        ' NSDL remissier uses its own form class, unlike NSDL general account and courier, which
        ' reuse the CDSL classes.
        Dim frm As New FrmNSDLRemissierMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frm.MdiParent = Me
        frm.Show()
        mnuNSDLRemissier.Enabled = False
    End Sub

    Private Sub mnuNSDLRegionMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRegionMaster.ItemClick
        Call MainformDisplay()
        FrmNSDLRegionMaster.MdiParent = Me
        FrmNSDLRegionMaster.Show()
        mnuNSDLRegionMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLGeneralAccount_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLGeneralAccount.ItemClick
        Call MainformDisplay()
        ' The CDSL general account form class serves NSDL here, with the depository chosen only by
        ' the DpDetail passed in.
        Dim frm As New FrmCDSLGeneralAccount(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frm.MdiParent = Me
        frm.Show()
        mnuNSDLGeneralAccount.Enabled = False
    End Sub

    Private Sub mnuNSDLCourierMaster_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLCourierMaster.ItemClick
        Call MainformDisplay()
        Dim frm As New FrmCDSLCourierMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frm.MdiParent = Me
        frm.Show()
        mnuNSDLCourierMaster.Enabled = False
    End Sub

    Private Sub mnukraexportindotexformat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnukraexportindotexformat.ItemClick
        Try
            ' Only the listed company codes in gCompanyinfo(16) open the export. With no Case
            ' Else, any other code, such as "0004", makes the click do nothing, with no message.
            Select Case gCompanyinfo(16)
                Case "0014", "0015", "0003", "0007", "0002", "0018", "0006", "0005", "0019", "0022", "0017", "0020", "0023", "0024", "0025", "0026", "0013", "0027", "0028", "0029", "0008", "0030", "0031", "0011", "0032", "0034", "0036", "0035", "0037", "0038", "0039", "0040", "0041", "0042"
                    Dim Fname As String = "EXPORTKRAINDOTEXFORMAT"
                    Dim Fcaption As String = "Export KRA Details in DotEx format"
                    ' The role check uses the EXPORTKRAINDOTEXFORMAT key and a readable caption,
                    ' unlike the empty caption in the daily-verify handler.
                    If Checkrole(Fname, Fcaption) = False Then
                        Exit Sub
                    End If

                    Call MainformDisplay()
                    frmexpdata.MdiParent = Me
                    ' The import/export option text is set on the shared export form before Show,
                    ' so it opens in KRA DotEx export mode.
                    frmexpdata.pcImpExpOption = "KRA Details File Export in DotEx Format"
                    frmexpdata.Show()
                    mnukraexportindotexformat.Enabled = False
            End Select
        Catch ex As Exception
            ' Errors from the role check or from showing the form are reported through
            ' CatchOperations rather than propagating out of the click handler.
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
