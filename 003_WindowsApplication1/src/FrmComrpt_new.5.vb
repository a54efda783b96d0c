' Sets up and drives a report-selection form that is shared by many report variants. The Load
' handler builds a toolbar with delete, refresh and help actions, then uses mNumberFormatBandMain
' to choose the window caption, group caption and default output file text, and enables extra
' options for a few variants. It then calls LoadNumberFormatBand and lesendoutputfill, which fills
' default values and, through ENABLETRUE, enables the inputs and sets focus. Toolbar clicks are
' routed by item image index to the delete, refresh and help handlers. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text
Imports LdSchil.UIClass
Imports CCM
Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
    Dim clsLdToolBarNew As LDToolBar
    ''' <summary>
    ''' Selects the report variant and is read when the form loads, so it must hold the variant
    ''' number before Load runs. With its default of 0 no Case matches, so the captions keep their
    ''' designed values.
    ''' </summary>
    Private mNumberFormatBandMain As Int32
#End Region

    Private Sub frmComRpt_new_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objArrCols As New Collections.ArrayList
        Dim objArrGrp As New Collections.ArrayList
        '-------------Tool Bar constant passing code
        clsLdToolBarNew = New LDToolBar
        ' Lists the toolbar actions passed to LD_ToolBar. The same three actions are dispatched in
        ' BarManagerRptAll_ItemClick by image index 0, 1 and 2.
        objArrCols = New Collections.ArrayList
        objArrCols.Add(CLStoolbar.DeleteClick)
        objArrCols.Add(CLStoolbar.REFRESHClick)
        objArrCols.Add(CLStoolbar.HelpClick)
        clsLdToolBarNew = New LDToolBar
        clsLdToolBarNew.LD_ToolBar(Me, BarManagerRptAll, Bar1, objArrCols)
        '----------End------------------------------------
        Dim mtext As String = ""

        ' Puts the form at the top-left corner of its container.
        Top = 0                        'MOVE TO TOP OF THE FORM
        Left = 0
        ' Sends the main form's logo picture and panel behind other controls, then brings this
        ' form forward so the logo does not cover it.
        frmMain.PicApexLogo.SendToBack()
        frmMain.PnlCntrApexlogo.SendToBack()
        BringToFront()
        ' These options start hidden or disabled for every variant. Only case 20 shows
        ' LayoutControlItem2 and enables rdoption, and only case 5 enables rdoptionInward.
        LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        rdoption.Enabled = False
        rdoptionInward.Enabled = False
        Try
            ' Cases are matched by value, so case 11 listed after 32 works the same as in order.
            ' Values with no Case, such as 12 to 14, 21 or 33 to 41, change no captions and still
            ' go on to the shared setup below.
            Select Case mNumberFormatBandMain
                Case 1
                    Me.Text = "OUTWARD DETAILS"
                    grpDateSelection.Text = " OUTWARD"
                    cTxtFileName.Text = "Default output File Name:Outward Details"
                Case 2
                    Me.Text = "INWARD DETAILS"
                    grpDateSelection.Text = " INWARD"
                    cTxtFileName.Text = "Default output File Name:Inward Details"
                Case 3
                    Me.Text = "BILL CANCELLATION DETAILS"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:Cancellatin Details"
                Case 4
                    Me.Text = "OUTWARD REGISTER"
                    grpDateSelection.Text = " OUTWARD"
                    cTxtFileName.Text = "Default output File Name:Outward register"
                Case 5
                    Me.Text = "INWARD REGISTER"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:Inward register "
                    rdoptionInward.Enabled = True
                Case 6
                    Me.Text = "VOUCHER STATUS REPORT"
                    grpDateSelection.Text = "Voucher Status"
                    cTxtFileName.Text = "Default output File Name:Voucher Status Reports "
                Case 7
                    Me.Text = "LOGIN DETAILS REPORT"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:Login Details "
                Case 8
                    Me.Text = "CHEQUE HOLD STATUS"
                    ' Because of Option Compare Text, "True", "TRUE" and "true" all match here.
                    ' When entry 16 of eVCHRIGHTS matches, the group caption is " CANCELLATION";
                    ' otherwise it is "VoucherDate".
                    If evch_Oracle.eVCHRIGHTS(16) = "True" Then
                        grpDateSelection.Text = " CANCELLATION"
                    Else
                        grpDateSelection.Text = "VoucherDate"
                    End If
                    cTxtFileName.Text = "Default output File Name:ChequeHoldStatus "

                Case 9
                    Me.Text = "CHEQUE DETAILS"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:ChequeDetails "
                Case 10
                    Me.Text = "CHEQUE TRANSACTION DETAILS"
                    grpDateSelection.Text = "Voucher Status"
                    cTxtFileName.Text = "Default output File Name:TransactionDetails "
                Case 15
                    Me.Text = "Send Rejected Vouchers Managment"
                    grpDateSelection.Text = "Send Rejected"
                    cTxtFileName.Text = "Default output File Name:RejectedVouchersFor Send "
                Case 16
                    Me.Text = "MIGS Summary"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:MIGS"
                Case 17
                    Me.Text = "FP Forwarding party summary"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:FP_Summary"
                Case 18
                    Me.Text = "FP Details "
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:FP_Details"
                Case 19
                    Me.Text = "ACK_PROCESS Summary "
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:ACK_Process_Summary"
                Case 20
                    ' Case 20 reuses chkPageSkip as an email-missing flag. lesendoutputfill later
                    ' sets it checked, so this flag starts as Y.
                    rdoption.Enabled = True
                    LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    chkPageSkip.Text = "Email ID Missing(Y/N)"
                    chkPageSkip.Enabled = True
                    Me.Text = "EMAIL ID VERIFICATION"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:EmailId Summary.xls"

                Case 22
                    Me.Text = "UNPROCESSED VOUCHER"
                    grpDateSelection.Text = " VOUCHER "
                    cTxtFileName.Text = "Unprocessed voucher details.xls"

                Case 23
                    Me.Text = "POST DEVOLUTION LIST"
                    grpDateSelection.Text = "POST DEVOLUTION "
                    cTxtFileName.Text = "Default output File Name:PostDevolution _List"
                Case 24
                    Me.Text = "SENDOUT FILE STATUS SUMMARY"
                    grpDateSelection.Text = "PRM FILE"
                    cTxtFileName.Text = "Default output File Name:Sendo _Status"
                Case 25
                    Me.Text = "FINISHED VOUCHER SUMMARY"
                    grpDateSelection.Text = "PRM FILE"
                    cTxtFileName.Text = "Default output File Name:Finished_Summary"
                Case 26
                    Me.Text = "SENDDET VOUCHER SUMMARY"
                    grpDateSelection.Text = "Send Rejected"
                    cTxtFileName.Text = "Default output File Name:SendDet_Summary"
                Case 27
                    Me.Text = "UNSPECIFIED REFERENCE NUMBER REPORT"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:ReferenceList"
                Case 28
                    Me.Text = "Migs Abstract Report"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name:MigsAbstractReport"
                Case 29
                    Me.Text = "LOGIN DETAILS USER WISE"
                    grpDateSelection.Text = "Login Details"
                    cTxtFileName.Text = "Default output File Name:Login Details Userwise"
                Case 30
                    Me.Text = "COMBINED PERMATOPERMNEL"
                    grpDateSelection.Text = "VoucherDate"
                    cTxtFileName.Text = "Default output File Name: PERMATOPERMNEL"
                Case 31
                    Me.Text = "ACK DETAILS"
                    grpDateSelection.Text = " CANCELLATION"
                    cTxtFileName.Text = "Default output File Name: ACK DETAILS"
                Case 32
                    Me.Text = "AC DC RATION CARD SUMMARY"
                    grpDateSelection.Text = "AcDc Ration Card"
                    cTxtFileName.Text = "Default output File Name: ACDC_RATIONCARD_SUMMARY"
                Case 11
                    Me.Text = "TN Report Details"
                    grpDateSelection.Text = " OUTWARD"
                    cTxtFileName.Text = "Outward Details"
                Case 42
                    Me.Text = "End Value Summary"
                    grpDateSelection.Text = "End Value"
                    cTxtFileName.Text = "INWARD REGISTER"
                Case 46
                    Me.Text = "FILE RECEIVED TIME"
                    grpDateSelection.Text = "Migs Abstract"
                    cTxtFileName.Text = "MigsAbstractReport"
                Case 47
                    Me.Text = "SEND DETAIL TIME"
                    grpDateSelection.Text = "Migs Abstract"
                    cTxtFileName.Text = "DETAILSUMMARY"
                Case 48
                    Me.Text = "PROCESS UPDATE"
                    grpDateSelection.Text = "Migs Abstract"
                    cTxtFileName.Text = "PROCESSUPDATE"
            End Select
            ' Lets the Enter key move focus to the next control from the file name and the two
            ' date editors.
            cTxtFileName.EnterMoveNextControl = True
            ddpFromdate.EnterMoveNextControl = True
            ddpTodate.EnterMoveNextControl = True
            ' The advancing-caret date mask moves the caret to the next date part after one part
            ' is complete.
            ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret

            ' These run after the captions are set. lesendoutputfill runs last, so its dates,
            ' check state and focus are the values the user sees when loading ends.
            LoadNumberFormatBand()
            lesendoutputfill()


        Catch ex As Exception
            ' Any exception in the setup above, including one from the two calls, goes to the
            ' shared handler with this form. The remaining setup steps are skipped.
            HandleErrorModule_Oracle_evch(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the inputs to their defaults. The output value becomes "RMDCR", page skip is checked,
    ''' and both dates are set to today, so the default range covers a single day. It then enables
    ''' the inputs.
    ''' </summary>
    Sub lesendoutputfill()
        Try
            Dim mQuery As String = ""
            LESendOutput.Text = "RMDCR"
            chkPageSkip.Checked = True
            ddpFromdate.DateTime = Date.Today
            ddpTodate.DateTime = Date.Today
            ENABLETRUE()
        Catch EX As Exception
            ' Errors here are reported on their own, so a failure in this method does not reach
            ' the Load handler's Catch.
            HandleErrorModule_Oracle_evch(EX, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Enables the check box, file name and both date editors for every variant, whatever Load set
    ''' earlier. It then focuses LESendOutput so typing starts there.
    ''' </summary>
    Sub ENABLETRUE()
        Try
            chkPageSkip.Enabled = True
            cTxtFileName.Enabled = True
            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True
            LESendOutput.Focus()
        Catch EX As Exception
            HandleErrorModule_Oracle_evch(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Routes toolbar clicks by the clicked item's ImageIndex rather than by item identity.
    ''' Changing an item's image index therefore changes which action it runs, and an index other
    ''' than 0, 1 or 2 does nothing. This method has no Try block, so errors raised in the three
    ''' handlers are not caught here.
    ''' </summary>
    Private Sub BarManagerRptAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick

        Select Case e.Item.ImageIndex
            Case 0
                delete_Click()


            Case 1
                REFRESH_Click()

            Case 2
                HELP_CLICK()
        End Select

    End Sub
End Class
