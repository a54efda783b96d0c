' Sends report files by Outlook and opens depository child forms from menu items on the main form.
' pSendMailSync stops the mail thread, makes sure the attachment folder exists, and splits the
' pipe-separated CDSLReportPath into attachments. It then sends the message and empties the
' attachment folders only after a successful send. Each menu handler follows one order: return for
' the "ADMN" staff right, call COmmon_Condition, show the form as an MDI child of this form, then
' disable its own menu item. With Option Compare Text, text comparisons such as the "ADMN" check
' ignore case.
Option Compare Text

Imports Microsoft.Office.Interop
Imports System.IO
Imports CCMDPBase

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' sAttPath2 holds the attachment directory; sAttPath is copied from it when a send starts, and
    ''' the cleanup uses sAttPath2.
    ''' </summary>
    Dim sAttPath2, sAttPath As String

    Private Sub pSendMailSync()
        Dim mobjOutLook As Outlook.Application = New Outlook.Application
        Dim mobjCDNex As New DZACTXLib.dzactxctrl

        ' mThreadEmail must be non-null here, since this call sits outside the Try and a Nothing
        ' field would raise an exception that ErrMsg never sees.
        mThreadEmail.Abort()
        mThreadEmail = Nothing

        Dim blnSendMail As Boolean = False

        Try
            Dim objMailMessage
            Dim olNS
            Dim olNS_DefaltInBox
            olNS = mobjOutLook.GetNamespace("MAPI")
            ' Despite its variable name, this fetches the Outbox folder.
            olNS_DefaltInBox = olNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)

            'Create Attachment directory
            sAttPath = sAttPath2
            ' Dir returns an empty string when the folder is absent, so the folder is created only
            ' on first use.
            If Dir(sAttPath, FileAttribute.Directory) = "" Then MkDir(sAttPath)

            'Now Check Attachment File Exist or Not
            Dim myFile As String
            myFile = CDSLReportPath
            blnSendMail = False
            ' A blank or all-space report path skips the whole send, leaving blnSendMail False so
            ' no cleanup runs.
            If Len(Trim(myFile)) > 0 Then
                Dim sFileName
                'Bind attachment Device if Attament File exist
                sFileName = Dir(sAttPath, vbNormal)
                If sFileName <> "" Then
                    'Create new mail message
                    objMailMessage = mobjOutLook.CreateItem(Outlook.OlItemType.olMailItem)
                    objMailMessage.Subject = "Report Mail"
                    ' The message window is shown before the attachments are added and the message
                    ' is sent.
                    objMailMessage.Display()

                    Dim sFileDname As String


                    'Add attachment to mail
                    Dim iCount As Integer

                    ' Splits myFile on "|". For "a.pdf|b.pdf", InStr(1) finds the pipe at 6, so
                    ' Mid takes "a.pdf". iCount becomes 6 and Next moves it to 7. InStr(7) is 0,
                    ' so Mid(myFile, 7) gives "b.pdf" and the loop exits. With a trailing pipe,
                    ' iCount passes Len and the loop ends without the Else branch.
                    For iCount = 1 To Len(myFile)
                        If InStr(iCount, myFile, "|", CompareMethod.Text) > 0 Then
                            sFileDname = Mid(myFile, iCount, InStr(iCount, myFile, "|", CompareMethod.Text) - iCount)

                            objMailMessage.Attachments.Add(sFileDname)

                            ' iCount is set to the pipe's position so that the loop's own
                            ' increment starts the next scan just after the pipe.
                            iCount = InStr(iCount, myFile, "|", CompareMethod.Text)
                        Else
                            sFileDname = Mid(myFile, iCount)
                            objMailMessage.Attachments.Add(sFileDname)
                            Exit For
                        End If
                    Next

                    Refresh()
                    'Send the mail
                    objMailMessage.Send()

                    blnSendMail = True
                End If
            End If
            ' Cleanup runs only after Send returns; an exception anywhere earlier leaves
            ' blnSendMail False and keeps the files.
            If blnSendMail = True Then

                ' Cleanup runs only after Send and only when sAttPath2 names an existing directory.
                If Directory.Exists(sAttPath2) = True Then

                    'Delete all attachment file from directory
                    For Each sDelFile As String In Directory.GetFiles(sAttPath2)
                        ' Only files directly in sAttPath2 are deleted here. The separate
                        ' AppPath\Attachment folder is then removed recursively with its
                        ' subfolders.
                        File.Delete(sDelFile)
                    Next

                    'Now DeleteAttachemnt File
                    If Directory.Exists(AppPath & "\Attachment") Then Directory.Delete(AppPath & "\Attachment", True)

                End If
            End If

        Catch ex As Exception
            ' Any failure, including Outlook or file errors, is reported through ErrMsg instead of
            ' propagating.
            ErrMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one also requires gfunSecurity("SS", "") to return True
    ''' before the form opens.
    ''' </summary>
    Private Sub mnudailyDataVerify_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnudailyDataVerify.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        If gfunSecurity("SS", "") = False Then Exit Sub
        COmmon_Condition()

        ' The form is referenced by name rather than created with New, as are NetDepositoryMaster,
        ' NSDLSMSMessageDetails, NSDLRegionMaster, ClientFeesModification and
        ' ClientTicketTermMaster below.
        With frmDailyDataVerification
            .MdiParent = Me
            .Show()
        End With
        ' Disabling the menu item stops this handler from running again while it stays disabled.
        mnudailyDataVerify.Enabled = False

    End Sub

    Private Sub mnuCDSLCourierMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLCourierMaster.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        ' The courier master takes the depository as a DpDetail, and the NSDL handler below builds
        ' the same form class with Depository.NSDL.
        With New FrmCDSLCourierMaster(New DpDetail(Depository.CDSL))
            .MdiParent = Me
            .Show()
        End With


        mnuCDSLCourierMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLSMSMessageDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSMSMessageDetails.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With NetDepositoryMaster
            .MdiParent = Me
            .Show()

        End With
        mnuCDSLSMSMessageDetails.Enabled = False
    End Sub

    Private Sub mnuCDSLGeneralAccount_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLGeneralAccount.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With New FrmCDSLGeneralAccount(New DpDetail(Depository.CDSL))
            .MdiParent = Me
            .Show()
        End With
        mnuCDSLGeneralAccount.Enabled = False
    End Sub

    Private Sub mnuNSDLSMSMessageDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLSMSMessageDetails.ItemClick

        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With NSDLSMSMessageDetails
            .MdiParent = Me
            .Show()
        End With
        mnuNSDLSMSMessageDetails.Enabled = False
    End Sub

    Private Sub mnuNSDLRemissier_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRemissier.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With New FrmNSDLRemissierMaster(New DpDetail(Depository.NSDL))
            .MdiParent = Me
            .Show()
        End With
        mnuNSDLRemissier.Enabled = False
    End Sub

    Private Sub mnuNSDLRegionMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRegionMaster.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With NSDLRegionMaster
            .MdiParent = Me
            .Show()
        End With

        mnuNSDLRegionMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLGeneralAccount_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLGeneralAccount.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        ' The NSDL general account screen is built from the CDSL-named form class, given an NSDL
        ' DpDetail.
        With New FrmCDSLGeneralAccount(New DpDetail(Depository.NSDL))
            .MdiParent = Me
            .Show()
        End With
        mnuNSDLGeneralAccount.Enabled = False
    End Sub

    Private Sub mnuNSDLCourierMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLCourierMaster.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With New FrmCDSLCourierMaster(New DpDetail(Depository.NSDL))
            .MdiParent = Me
            .Show()
        End With
        mnuNSDLCourierMaster.Enabled = False
    End Sub

    Private Sub mnuClientFeesMidification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientFeesMidification.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With ClientFeesModification
            .MdiParent = Me
            .Show()
        End With


        mnuClientFeesMidification.Enabled = False
    End Sub

    Private Sub mnuCTCLTermMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCTCLTermMast.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        With ClientTicketTermMaster
            ' A WinForms form that is itself an MDI container cannot be made an MDI child, so
            ' IsMdiContainer is cleared before MdiParent is set.
            .IsMdiContainer = False
            .MdiParent = Me
            .Show()
        End With


        mnuCTCLTermMast.Enabled = False
    End Sub

    Private Sub mnuCDSLDebarredEntityMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDebarredEntityMast.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        ' The debarred entity master is built with a CDSL DpDetail.
        With New FrmCDSLDebarredEntityMaster(New DpDetail(Depository.CDSL))
            .MdiParent = Me
            .Show()
        End With

        mnuCDSLDebarredEntityMast.Enabled = False

    End Sub


    Private Sub mnuCDSLDepositoryMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDepositoryMaster.ItemClick
        If cStaffRight = "ADMN" Then Exit Sub

        COmmon_Condition()

        ' The depository master is also built with a CDSL DpDetail and then shown as an MDI child.
        With New FrmCDSLDepositoryMaster(New DpDetail(Depository.CDSL))
            .MdiParent = Me
            .Show()
        End With
        mnuCDSLDepositoryMaster.Enabled = False
    End Sub

End Class
