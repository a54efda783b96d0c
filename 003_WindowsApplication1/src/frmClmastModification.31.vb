' Handles the option checkboxes and double-click events of a client modification form. Each option
' checkbox first calls checkAddFormPermission. When the option is allowed, the handler swaps a
' fresh user control into that option's tab page and shows the page. The promotion checkboxes all
' share one page and the single usrOtherDetails held in lousrOtherDetails, so checking any of them
' rebuilds that control and re-enables the group of every box still checked. Unchecking disables
' only its own group and hides the page once all ten tested groups are disabled. The double-clicks
' open modal viewers: a PDF viewer fed from a memory stream, and a scan viewer given the first
' holder or rep code found in dt_Document.
Option Compare Text

Imports DevExpress.XtraTab

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Viewer whose page count is checked when the clicked document control is read-only.
    ''' </summary>
    Private pdfDocumentViewer As DevExpress.XtraPdfViewer.PdfViewer

    ''' <summary>
    ''' Table of document rows for the upload tab; the upload double-click reads its docHolder and
    ''' Repcode columns and hands the whole table to frmVSign.loadimage.
    ''' </summary>
    Private dt_Document As DataTable

#Region "OtherandSegmentdetails"
    ''' <summary>
    ''' Shows the PDF held in a memory stream in frmPdfviewer as a modal dialog owned by this form;
    ''' the dialog opens only when the stream holds bytes, so an empty stream makes the double-click
    ''' do nothing visible.
    ''' </summary>
    Private Sub pcDocument_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcDocument.DoubleClick
        Try
            Dim ms = New IO.MemoryStream()
            ' sender is typed Object, so ReadOnly is resolved late-bound at run time; a sender
            ' without that property throws, and the Catch below reports it.
            If sender.ReadOnly = "True" Then
                If pdfDocumentViewer.PageCount > 0 Then
                End If
            End If
            ' The length guard keeps LoadDocument from ever receiving an empty stream.
            If ms.Length > 0 Then
                ' frmPdfviewer is the form's default instance, so every double-click reuses the
                ' same viewer form and replaces whatever document it last showed.
                frmPdfviewer.PdfViewer1.LoadDocument(ms)
                Dim returnValue As DialogResult = frmPdfviewer.ShowDialog(Me)
            End If
        Catch ex As Exception
            ' Any failure in reading the sender, loading or showing is reported against this form
            ' rather than propagating out of the event.
            showerrormessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the segment details tab; on check it builds a new usrSegmentDetails, so
    ''' earlier edits on that page do not survive a re-check.
    ''' </summary>
    Private Sub chkSegmentdetails_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSegmentdetails.CheckStateChanged
        If chkSegmentdetails.Checked = True Then
            Dim strFormCode As Integer = 8
            ' A True result from checkAddFormPermission refuses the option; unchecking the box
            ' raises this event again and runs the Else branch, which hides the page.
            If checkAddFormPermission(strFormCode) = True Then
                chkSegmentdetails.Checked = False
                Exit Sub
            End If
            tbpagesegmentdetails.PageVisible = True
            ' Keep the previous control so it can be disposed only after Clear has detached it
            ' from the page, leaving no disposed control hosted in the tab.
            Dim oldSegmentDetails As usrSegmentDetails = lousrsegmentdetails
            lousrsegmentdetails = New usrSegmentDetails
            lousrsegmentdetails.Dock = DockStyle.Fill
            ' Clearing before Add guarantees the page hosts exactly one segment control, docked to
            ' fill it.
            tbpagesegmentdetails.Controls.Clear()
            tbpagesegmentdetails.Controls.Add(lousrsegmentdetails)
            If oldSegmentDetails IsNot Nothing Then oldSegmentDetails.Dispose()
            ' Runs only after the field points at the new, attached control, so any work it does
            ' through lousrsegmentdetails lands on the control the user sees.
            showSegmentdetails()
        Else
            tbpagesegmentdetails.PageVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the change-details form modally with this form as owner; this handler does nothing
    ''' after the dialog closes.
    ''' </summary>
    Private Sub cmdchangedata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdchangedata.Click
        Dim openpcrchangesdetails As New frmPcrChangesDetailsNew
        Dim returnValue As DialogResult = openpcrchangesdetails.ShowDialog(Me)
    End Sub
#End Region

#Region "Promotion Tabcontrols"

    ''' <summary>
    ''' Margin trading option. This and the five handlers below share one pattern: check permission,
    ''' rebuild the shared usrOtherDetails, then re-enable every checked option's group. On uncheck,
    ''' the handler disables its own group and hides the page when no group is left enabled.
    ''' </summary>
    Private Sub chkMarginTrading_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarginTrading.CheckStateChanged
        If chkMarginTrading.Checked = True Then
            ' Each promotion handler passes its own form code to the permission check: 27 here,
            ' then 28, 29, 22, 21 and 7 below.
            Dim strFormCode As Integer = 27
            If checkAddFormPermission(strFormCode) = True Then
                chkMarginTrading.Checked = False
                Exit Sub
            End If
            tbpageOtherdetails.PageVisible = True
            ' A new usrOtherDetails replaces the shared one, so any group enabled on the old
            ' instance is lost; the checks below restore the groups for every checked box.
            Dim oldOtherDetails As usrOtherDetails = lousrOtherDetails
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            ' Disposed only after Clear has removed it from the page.
            If oldOtherDetails IsNot Nothing Then oldOtherDetails.Dispose()
            showOtherdetails()
            lousrOtherDetails.grpMarginTrading.Enabled = True


            ' Re-applies every promotion checkbox to the rebuilt control. Example: with SEBI and
            ' promotional SMS already checked, checking margin trading yields a new control with
            ' grpMarginTrading, grpsebiretain and grpPromotionSms enabled.
            If chkMarginTrading.Checked = True Then
                lousrOtherDetails.grpMarginTrading.Enabled = True
            End If
            If chkSebiretain.Checked = True Then
                lousrOtherDetails.grpsebiretain.Enabled = True
            End If
            If chkpromotional.Checked = True Then
                lousrOtherDetails.grpPromotionSms.Enabled = True
            End If
            If chkAnnualIncome.Checked = True Then
                lousrOtherDetails.grpIncomeDetails.Enabled = True
            End If
            If chkauthorequest.Checked = True Then
                lousrOtherDetails.grprunningauthodetails.Enabled = True
            End If
            If chkclstatus.Checked = True Then
                lousrOtherDetails.grpclientstatus.Enabled = True
            End If
            If chkOnlineDiet.Checked = True Then
                lousrOtherDetails.grpOnlineDiet.Enabled = True
            End If
            If chkMobileTrading.Checked = True Then
                lousrOtherDetails.grpMobileTrading.Enabled = True
            End If
            If chkSchemecode.Checked = True Then
                lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else

            ' Unchecking does not rebuild the control; it disables only this group, so groups
            ' enabled by other checked boxes keep their state.
            lousrOtherDetails.grpMarginTrading.Enabled = False

            ' VB And evaluates all ten tests, and the page hides only when every group is
            ' disabled. Example: unchecking margin trading while grpsebiretain is still enabled
            ' leaves the page visible; unchecking SEBI afterwards can then hide it.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' SEBI option, following the same rebuild-and-reapply pattern as margin trading with form code
    ''' 28.
    ''' </summary>
    Private Sub chkSebiretain_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSebiretain.CheckStateChanged
        If chkSebiretain.Checked = True Then
            Dim strFormCode As Integer = 28
            If checkAddFormPermission(strFormCode) = True Then
                chkSebiretain.Checked = False
                Exit Sub
            End If

            ' The page is made visible before the control is swapped in, as in the other promotion
            ' handlers.
            tbpageOtherdetails.PageVisible = True
            Dim oldOtherDetails As usrOtherDetails = lousrOtherDetails
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            If oldOtherDetails IsNot Nothing Then oldOtherDetails.Dispose()
            showOtherdetails()
            lousrOtherDetails.grpsebiretain.Enabled = True


            If chkMarginTrading.Checked = True Then
                lousrOtherDetails.grpMarginTrading.Enabled = True
            End If
            ' The box just checked is tested again here along with the others, so its group ends
            ' enabled whichever line enables it.
            If chkSebiretain.Checked = True Then
                lousrOtherDetails.grpsebiretain.Enabled = True
            End If
            If chkpromotional.Checked = True Then
                lousrOtherDetails.grpPromotionSms.Enabled = True
            End If
            If chkAnnualIncome.Checked = True Then
                lousrOtherDetails.grpIncomeDetails.Enabled = True
            End If
            If chkauthorequest.Checked = True Then
                lousrOtherDetails.grprunningauthodetails.Enabled = True
            End If
            If chkclstatus.Checked = True Then
                lousrOtherDetails.grpclientstatus.Enabled = True
            End If
            If chkOnlineDiet.Checked = True Then
                lousrOtherDetails.grpOnlineDiet.Enabled = True
            End If
            If chkMobileTrading.Checked = True Then
                lousrOtherDetails.grpMobileTrading.Enabled = True
            End If
            If chkSchemecode.Checked = True Then
                lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Only grpsebiretain is switched off; the shared control keeps every other group as it
            ' was.
            lousrOtherDetails.grpsebiretain.Enabled = False
            ' Same ten-group test as in the margin handler; grpODITDiet is part of it.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Promotional SMS option, same pattern with form code 29.
    ''' </summary>
    Private Sub chkpromotional_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpromotional.CheckStateChanged
        If chkpromotional.Checked = True Then
            Dim strFormCode As Integer = 29
            If checkAddFormPermission(strFormCode) = True Then
                chkpromotional.Checked = False
                Exit Sub
            End If
            ' From here on the steps match the margin handler: show page, swap in a fresh control,
            ' fill it, then re-enable groups.
            tbpageOtherdetails.PageVisible = True
            Dim oldOtherDetails As usrOtherDetails = lousrOtherDetails
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            If oldOtherDetails IsNot Nothing Then oldOtherDetails.Dispose()
            showOtherdetails()
            lousrOtherDetails.grpPromotionSms.Enabled = True


            If chkMarginTrading.Checked = True Then
                lousrOtherDetails.grpMarginTrading.Enabled = True
            End If
            If chkSebiretain.Checked = True Then
                lousrOtherDetails.grpsebiretain.Enabled = True
            End If
            If chkpromotional.Checked = True Then
                lousrOtherDetails.grpPromotionSms.Enabled = True
            End If
            If chkAnnualIncome.Checked = True Then
                lousrOtherDetails.grpIncomeDetails.Enabled = True
            End If
            If chkauthorequest.Checked = True Then
                lousrOtherDetails.grprunningauthodetails.Enabled = True
            End If
            If chkclstatus.Checked = True Then
                lousrOtherDetails.grpclientstatus.Enabled = True
            End If
            If chkOnlineDiet.Checked = True Then
                lousrOtherDetails.grpOnlineDiet.Enabled = True
            End If
            If chkMobileTrading.Checked = True Then
                lousrOtherDetails.grpMobileTrading.Enabled = True
            End If
            If chkSchemecode.Checked = True Then
                lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Disables grpPromotionSms on the existing control before the visibility test, so that
            ' test already sees this group as off.
            lousrOtherDetails.grpPromotionSms.Enabled = False
            ' Page stays visible while any of the ten groups is still enabled.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Annual income option, same pattern with form code 22.
    ''' </summary>
    Private Sub chkAnnualIncome_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnnualIncome.CheckStateChanged
        If chkAnnualIncome.Checked = True Then
            Dim strFormCode As Integer = 22

            ' Refusal unchecks the box, which re-enters this handler through its Else branch.
            If checkAddFormPermission(strFormCode) = True Then
                chkAnnualIncome.Checked = False
                Exit Sub
            End If
            tbpageOtherdetails.PageVisible = True
            Dim oldOtherDetails As usrOtherDetails = lousrOtherDetails
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            If oldOtherDetails IsNot Nothing Then oldOtherDetails.Dispose()
            showOtherdetails()
            ' grpIncomeDetails is enabled straight after showOtherdetails, then all checked boxes
            ' are re-applied below.
            lousrOtherDetails.grpIncomeDetails.Enabled = True


            If chkMarginTrading.Checked = True Then
                lousrOtherDetails.grpMarginTrading.Enabled = True
            End If
            If chkSebiretain.Checked = True Then
                lousrOtherDetails.grpsebiretain.Enabled = True
            End If
            If chkpromotional.Checked = True Then
                lousrOtherDetails.grpPromotionSms.Enabled = True
            End If
            If chkAnnualIncome.Checked = True Then
                lousrOtherDetails.grpIncomeDetails.Enabled = True
            End If
            If chkauthorequest.Checked = True Then
                lousrOtherDetails.grprunningauthodetails.Enabled = True
            End If
            If chkclstatus.Checked = True Then
                lousrOtherDetails.grpclientstatus.Enabled = True
            End If
            If chkOnlineDiet.Checked = True Then
                lousrOtherDetails.grpOnlineDiet.Enabled = True
            End If
            If chkMobileTrading.Checked = True Then
                lousrOtherDetails.grpMobileTrading.Enabled = True
            End If
            If chkSchemecode.Checked = True Then
                lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else

            ' Disables grpIncomeDetails on the existing control before the visibility test.
            lousrOtherDetails.grpIncomeDetails.Enabled = False

            ' The income group is already off at this point, so only the other nine decide whether
            ' the page stays visible.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Running authorisation request option, same pattern with form code 21.
    ''' </summary>
    Private Sub chkauthorequest_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkauthorequest.CheckStateChanged
        If chkauthorequest.Checked = True Then
            Dim strFormCode As Integer = 21
            If checkAddFormPermission(strFormCode) = True Then
                chkauthorequest.Checked = False
                Exit Sub
            End If
            ' As in the other handlers, the page is shown before permission-independent setup of
            ' the control.
            tbpageOtherdetails.PageVisible = True
            Dim oldOtherDetails As usrOtherDetails = lousrOtherDetails
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            If oldOtherDetails IsNot Nothing Then oldOtherDetails.Dispose()
            showOtherdetails()
            ' Enables this option's group before the full re-apply pass below.
            lousrOtherDetails.grprunningauthodetails.Enabled = True

            If chkMarginTrading.Checked = True Then
                lousrOtherDetails.grpMarginTrading.Enabled = True
            End If
            If chkSebiretain.Checked = True Then
                lousrOtherDetails.grpsebiretain.Enabled = True
            End If
            If chkpromotional.Checked = True Then
                lousrOtherDetails.grpPromotionSms.Enabled = True
            End If
            If chkAnnualIncome.Checked = True Then
                lousrOtherDetails.grpIncomeDetails.Enabled = True
            End If
            If chkauthorequest.Checked = True Then
                lousrOtherDetails.grprunningauthodetails.Enabled = True
            End If
            If chkclstatus.Checked = True Then
                lousrOtherDetails.grpclientstatus.Enabled = True
            End If
            If chkOnlineDiet.Checked = True Then
                lousrOtherDetails.grpOnlineDiet.Enabled = True
            End If
            If chkMobileTrading.Checked = True Then
                lousrOtherDetails.grpMobileTrading.Enabled = True
            End If
            If chkSchemecode.Checked = True Then
                lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Disables grprunningauthodetails before the shared visibility test.
            lousrOtherDetails.grprunningauthodetails.Enabled = False
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Client status option, same pattern with form code 7.
    ''' </summary>
    Private Sub chkclstatus_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkclstatus.CheckStateChanged
        If chkclstatus.Checked = True Then
            Dim strFormCode As Integer = 7
            If checkAddFormPermission(strFormCode) = True Then
                chkclstatus.Checked = False
                Exit Sub
            End If
            ' Shows the shared page; the control swap below discards any earlier group state.
            tbpageOtherdetails.PageVisible = True
            Dim oldOtherDetails As usrOtherDetails = lousrOtherDetails
            lousrOtherDetails = New usrOtherDetails
            lousrOtherDetails.Dock = DockStyle.Fill
            tbpageOtherdetails.Controls.Clear()
            tbpageOtherdetails.Controls.Add(lousrOtherDetails)
            If oldOtherDetails IsNot Nothing Then oldOtherDetails.Dispose()
            showOtherdetails()
            ' Enables grpclientstatus on the new control, then the pass below restores the other
            ' checked groups.
            lousrOtherDetails.grpclientstatus.Enabled = True

            If chkMarginTrading.Checked = True Then
                lousrOtherDetails.grpMarginTrading.Enabled = True
            End If
            If chkSebiretain.Checked = True Then
                lousrOtherDetails.grpsebiretain.Enabled = True
            End If
            If chkpromotional.Checked = True Then
                lousrOtherDetails.grpPromotionSms.Enabled = True
            End If
            If chkAnnualIncome.Checked = True Then
                lousrOtherDetails.grpIncomeDetails.Enabled = True
            End If
            If chkauthorequest.Checked = True Then
                lousrOtherDetails.grprunningauthodetails.Enabled = True
            End If
            If chkclstatus.Checked = True Then
                lousrOtherDetails.grpclientstatus.Enabled = True
            End If
            If chkOnlineDiet.Checked = True Then
                lousrOtherDetails.grpOnlineDiet.Enabled = True
            End If
            If chkMobileTrading.Checked = True Then
                lousrOtherDetails.grpMobileTrading.Enabled = True
            End If
            If chkSchemecode.Checked = True Then
                lousrOtherDetails.grpSchemecode.Enabled = True
            End If
        Else
            ' Disables grpclientstatus on the current control before the visibility test.
            lousrOtherDetails.grpclientstatus.Enabled = False
            ' Hides the shared page only when all ten groups are disabled.
            If lousrOtherDetails.grpMarginTrading.Enabled = False And lousrOtherDetails.grpsebiretain.Enabled = False And lousrOtherDetails.grpPromotionSms.Enabled = False And lousrOtherDetails.grpIncomeDetails.Enabled = False And lousrOtherDetails.grpOnlineDiet.Enabled = False And lousrOtherDetails.grprunningauthodetails.Enabled = False And lousrOtherDetails.grpclientstatus.Enabled = False And lousrOtherDetails.grpMobileTrading.Enabled = False And lousrOtherDetails.grpODITDiet.Enabled = False And lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

#End Region

#Region "DocumentsTab"
    ''' <summary>
    ''' Opens the scan viewer for the document tab: it collects holder and rep codes from
    ''' dt_Document and passes the first one found, with the table and the selected tab's caption,
    ''' to frmVSign.
    ''' </summary>
    Private Sub tabCtrlUploadDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCtrlUploadDoc.DoubleClick
        Try
            Dim strClientCode As String = ""
            dt_Document = dt_Document
            Dim strFileName As String = ""
            ' The name comes from the selected page of tabCtrl_DOCForm, not from tabCtrlUploadDoc,
            ' which raised the event.
            strFileName = tabCtrl_DOCForm.SelectedTabPage.Text.ToString
            Dim intDocumentDocID As Integer = 0
            intDocumentDocID = tabCtrlUploadDoc.SelectedTabPageIndex
            Dim ls_test1 As Integer = 0
            ' Codes collected in row order; ls_test1 counts how many were added.
            Dim mystr As New ArrayList

            ' An empty table adds nothing, so ls_test1 stays 0 and no viewer opens.
            For i_Doc As Integer = 0 To dt_Document.Rows.Count - 1
                ' Whitespace-only values are skipped; a DBNull cell's ToString is an empty string,
                ' so null cells are skipped too.
                If Not dt_Document.Rows(i_Doc)("docHolder").ToString.Trim = "" Then
                    strClientCode = dt_Document.Rows(i_Doc)("docHolder").ToString.Trim
                    If strClientCode <> "" Then
                        mystr.Add(strClientCode)
                        ls_test1 += 1
                    End If
                End If

                ' Repcode is tested independently of docHolder, so one row can contribute two
                ' codes, holder first.
                If Not dt_Document.Rows(i_Doc)("Repcode").ToString.Trim = "" Then
                    strClientCode = dt_Document.Rows(i_Doc)("Repcode").ToString.Trim
                    If strClientCode <> "" Then
                        mystr.Add(strClientCode)
                        ls_test1 += 1
                    End If
                End If
            Next

            ' Only the first collected code is used. Example: row 0 with a blank docHolder and
            ' Repcode R1, and row 1 with docHolder H2, gives the list R1, H2, so R1 is passed on.
            If ls_test1 <> 0 Then
                strClientCode = mystr.Item(0).ToString

                ' frmVSign is the default instance; loadimage runs before ShowDialog so the images
                ' are in place when the dialog appears.
                With frmVSign
                    .loadimage(strClientCode, dt_Document, strFileName)
                    .Text = "Scan Document"
                    Dim returnValue As DialogResult = .ShowDialog(Me)
                End With
            End If

        Catch ex As Exception
            ' A missing table or missing docHolder or Repcode column throws inside the Try and is
            ' reported here instead of escaping the event.
            showerrormessage(ex, Me)
        End Try
    End Sub
#End Region

End Class
