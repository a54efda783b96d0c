' Runs the bank-detail screen's grid handlers, the transmit button, a checkbox toggle, an MICR
' validator and the firm lookup loader. The grid handlers read TRNX_NO from the focused row and
' pass messages to ProcessBankDetail, but only once strBoId is non-empty. The transmit button
' turns intentrymode into three flags and sends up to three web-service requests in a fixed order:
' LD transmit, CDSL update, NSDL update. It stops at the first reply whose two-character status is
' not cMsg_Success. strBoId, intCurrentSrNo and intentrymode are shared by these handlers and must
' be set before the user acts.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' When empty, both grid handlers skip ProcessBankDetail; otherwise it is sent as TrnxNo in the
    ''' LD transmit request.
    ''' </summary>
    Dim strBoId As String
    Dim strTrnxNo As String
    ''' <summary>
    ''' Sent as Firmno in every transmit request and passed to the CDSL validation check.
    ''' </summary>
    Dim intCurrentSrNo As Integer
    ''' <summary>
    ''' Read as a set of bits: 1, 3, 5 and 7 select LD transmit, 2, 3, 6 and 7 select the CDSL
    ''' update, and 4, 5, 6 and 7 select the NSDL update. For example, 5 selects LD transmit and
    ''' NSDL but not CDSL.
    ''' </summary>
    Dim intentrymode As Integer
    ''' <summary>
    ''' Copied into the NSDL IFSC box whenever the NSDL MICR box is validated.
    ''' </summary>
    Dim cdslIFSCCode As String
    ''' <summary>
    ''' Must be assigned before FillFirmLookup runs, because that method calls it without a null
    ''' check.
    ''' </summary>
    Dim objclsclientbyl As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' The inner Try lets Exit Try leave early while the outer Catch is still in place. Inner
    ''' exceptions are logged without the form; outer ones are logged with it.
    ''' </summary>
    Private Sub grvwldbankdetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwMultifirmDetails.RowCellClick
        Try
            Try
                If grVwMultifirmDetails.FocusedRowHandle < 0 Then Exit Try
                If e.Column.FieldName = colClientCodeGrid Then
                    ' Only rows whose chkSelect value converts to 1 are processed; other clicks on
                    ' the client-code column do nothing.
                    If CDbl(grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, "chkSelect").ToString) = 1 Then
                        strTrnxNo = (grVwMultifirmDetails.GetRowCellValue(grVwMultifirmDetails.FocusedRowHandle, "TRNX_NO")).ToString
                        ' With no strBoId, an NSDL company reloads the multi-firm details for the
                        ' current serial number, and ProcessBankDetail is not called.
                        If strBoId = "" Then
                            If globalvar.ldCompcode = gNSDL Then
                                getMutilfirmsdetailsbysrano(intCurrentSrNo)
                            End If
                            Exit Try
                        End If
                        Call ProcessBankDetail("Cannot update IFSC deatils", GetDpCode, gNSDL)
                        Call ProcessBankDetail("Please enter the correct A/C No.", GetDpCode, gNSDL)
                        Call ProcessBankDetail("", strTrnxNo, gNSDL)
                    End If
                End If
            Catch ex As Exception
                logWriteLine(ex)
            End Try
        Catch ex As Exception
            logWriteLine(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before an in-cell editor opens, so setting e.Cancel keeps the cell read-only.
    ''' </summary>
    Private Sub grvwMFBankDetails_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwMFBankDetails.ShowingEditor
        Try
            ' An empty strBoId leaves the handler before the colNewadd check as well, so that
            ' column stays editable in this case.
            If strBoId = "" Then
                Exit Sub
            End If
            If grvwMFBankDetails.FocusedRowHandle < 0 Then
                Exit Try
            End If
            If grvwMFBankDetails.FocusedColumn.FieldName = "IFSCCODE" Then
                Call ProcessBankDetail("Cannot update IFSC deatils", " (Trnx No. " & grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "TRNX_NO") & ")", gNSDL)
            ElseIf grvwMFBankDetails.FocusedColumn.FieldName = colbankaccno Then
                Call ProcessBankDetail("Please enter the correct A/C No.", " (Trnx No. " & grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "TRNX_NO") & ")", gNSDL)
            ElseIf grvwMFBankDetails.FocusedColumn.FieldName = "bnkactype" Then
                Call ProcessBankDetail("Please enter the correct Type of A/C", " (Trnx No. " & grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "TRNX_NO") & ")", gNSDL)
            End If
            If grvwMFBankDetails.FocusedColumn.FieldName = colNewadd Then
                ' The colNewadd cell can be edited only when the row's ISACTIVE value, trimmed and
                ' upper-cased, is "Y".
                e.Cancel = Not grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "ISACTIVE").ToString.ToUpper.Trim.Equals("Y")
            End If
        Catch ex As Exception
            logWriteLine(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Supplies the home-form menu item that IMenuDetails callers use for this screen.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmHome.mnuldBankModification
        End Get
    End Property

    Private Sub btnTransmitInLD_Click(sender As System.Object, e As System.EventArgs) Handles btnTransmitInLD.Click
        Dim results As String
        Dim msg As String
        Dim blnSendcdslUpdate As Boolean = False
        Dim blncdsltransmitted As Boolean = False
        Dim blnCheckNSDLDP As Boolean = False
        Try
            results = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Transmit Bank Details to CDSL/NSDL?", gCDSLmsgBoxCaption & Text, MessageBoxButtons.YesNoCancel)

            Select Case results
                Case DialogResult.Yes
                    ' The wait form is hidden again after each web-service reply, on every early
                    ' exit, after the send steps and in the Catch block.
                    WaitForm.Instance("Connecting and getting data from LD", Me) = True
                    ' The explicit value lists stand in for bit tests on intentrymode and match
                    ' them only for 1 through 7. Any other value, such as 8 or 9, clears all three
                    ' flags.
                    If intentrymode = 1 Or intentrymode = 3 Or intentrymode = 5 Or intentrymode = 7 Then
                        If strStateLD = gNSDL Then
                            blncdsltransmitted = False
                        Else
                            blncdsltransmitted = True
                        End If
                    Else
                        blncdsltransmitted = False
                    End If
                    If intentrymode = 2 Or intentrymode = 3 Or intentrymode = 6 Or intentrymode = 7 Then
                        ' A failed CDSL validation shows a message and drops only the CDSL update;
                        ' the LD transmit and NSDL steps still run.
                        If Not blncdslvalidations(intCurrentSrNo) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("CDSL Details Dont' Have Required Information")
                            blnSendcdslUpdate = False
                        Else
                            ' When the state equals gNSDL, the step is skipped and the button is
                            ' disabled straight away. The NSDL branch below follows the same rule.
                            If strStateCdsl = gNSDL Then
                                blnSendcdslUpdate = False
                                btnTransmitInLD.Enabled = False
                            Else
                                blnSendcdslUpdate = True
                            End If
                        End If
                    Else
                        blnSendcdslUpdate = False
                    End If
                    If intentrymode = 4 Or intentrymode = 5 Or intentrymode = 6 Or intentrymode = 7 Then
                        If strStateNsdl = gNSDL Then
                            blnCheckNSDLDP = False
                            btnTransmitInLD.Enabled = False
                        Else
                            blnCheckNSDLDP = True
                        End If
                    Else
                        blnCheckNSDLDP = False
                    End If

                    If blncdsltransmitted Then
                        ' The first element names the request owner and the rest are key=value
                        ' pairs. The LD transmit request marks this TrnxNo and firm with
                        ' Transmit=Y.
                        Dim strExistsStatus As New ArrayList
                        strExistsStatus.Add(CLTCODE)
                        strExistsStatus.Add("TrnxNo=" & strBoId)
                        strExistsStatus.Add("Firmno=" & intCurrentSrNo)
                        strExistsStatus.Add("Transmit=Y")

                        msg = funcExecuteWS(cMsg_UpdateTransmitIntoFirmDetails, strExistsStatus, gCLTDPNO, gCLTDPID, gDPType(0), 1)
                        WaitForm.Instance("Connecting and getting data from LD") = False

                        ' The first two characters of a reply are its status code and the rest is
                        ' text for the user. A reply shorter than two characters throws from
                        ' Substring, and the outer Catch handles it.
                        If msg.Substring(0, 2) <> cMsg_Success Then
                            XtraMessageBox.Show(msg.Substring(2), gCDSLmsgBoxCaption & Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        strExistsStatus.Clear()
                    End If

                    ' The CDSL and NSDL requests are sent only when the DP checkbox is ticked; the
                    ' LD transmit above does not depend on it.
                    If chkTransmittoDP.Checked Then
                        If blnSendcdslUpdate Then
                            Dim strUpdateCDSlDetails As New ArrayList
                            ' The CDSL request takes every value from the on-screen CDSL boxes.
                            ' lecdslBankactype and lecdslcurrency must hold a value, or ToString
                            ' on their EditValue throws.
                            strUpdateCDSlDetails.Add(CCMOrderName)
                            strUpdateCDSlDetails.Add("Firmno=" & intCurrentSrNo)
                            strUpdateCDSlDetails.Add("boid=" & ctxtcdslID.Text.ToString.Trim) 'boid
                            strUpdateCDSlDetails.Add("divFlag=" & ctxtcdsldivflag.Text.ToString.Trim) 'divFlag
                            strUpdateCDSlDetails.Add("Micr=" & ctxtcdslBankMICR.Text.ToString.Trim)
                            strUpdateCDSlDetails.Add("Ifsc=" & ctxtcdslIFSC.Text.ToString.Trim) 'Ifsc
                            strUpdateCDSlDetails.Add("BankAccNo=" & ctxtcdslacno.Text.ToString.Trim) 'BankAccNo
                            strUpdateCDSlDetails.Add("bastype=" & lecdslBankactype.EditValue.ToString.Trim)
                            strUpdateCDSlDetails.Add("instruction=" & ctxtcdslInstruction.Text.ToString.Trim)
                            strUpdateCDSlDetails.Add("curr=" & lecdslcurrency.EditValue.ToString.Trim) 'currency
                            msg = funcExecuteWS(cMsg_UpdateCDSLFirmDetails, strUpdateCDSlDetails, gCLTDPNO, gCLTDPID, gDPType(0), 1)
                            WaitForm.Instance("Connecting and getting data from LD") = False
                            If msg.Substring(0, 2) <> cMsg_Success Then
                                DevExpress.XtraEditors.XtraMessageBox.Show(msg.Substring(2), gCDSLmsgBoxCaption & Text, MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            strUpdateCDSlDetails.Clear()
                        End If
                        If blnCheckNSDLDP Then
                            Dim strUpdateNSDLDetails As New ArrayList
                            strUpdateNSDLDetails.Add(CCMOrderName)
                            strUpdateNSDLDetails.Add("Boid=" & CStr(ctxtNsdlBoId.Text.Trim()))
                            ' Trnxno is sent with no value; the NSDL request identifies the record
                            ' by Boid and Firmno.
                            strUpdateNSDLDetails.Add("Trnxno=")
                            strUpdateNSDLDetails.Add("Firmno=" & intCurrentSrNo)
                            Dim strTransmit As String = funcExecuteWS(cMsg_UpdateNSDLBankdetails, strUpdateNSDLDetails, gCLTDPNO, gCLTDPID, gDPType(0), 1)
                            WaitForm.Instance("Connecting and getting data from LD") = False
                            If strTransmit.Substring(0, 2) <> cMsg_Success Then
                                XtraMessageBox.Show(strTransmit.Substring(2), gCDSLmsgBoxCaption & Text, MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            strUpdateNSDLDetails.Clear()
                        End If
                    Else
                        ' Clearing the flags when the box is unticked keeps the summary below from
                        ' reporting updates that were never sent.
                        blnSendcdslUpdate = False
                        blnCheckNSDLDP = False
                    End If
                    WaitForm.Instance("Connecting and getting data from LD") = False

                    msg = ""
                    ' The summary is built in step order. If only CDSL was sent, it reads
                    ' "Successfully Update In LD". If LD transmit also ran, the combined CDSL
                    ' phrase is appended to the transmit text instead.
                    If blncdsltransmitted Or blnSendcdslUpdate Or blnCheckNSDLDP Then
                        If blncdsltransmitted Then
                            If msg.Trim = "" Then
                                msg = msg & "Successfully Transmited In LD"
                            End If
                        End If
                        If blnSendcdslUpdate Then
                            If msg.Trim = "" Then
                                msg = msg & "Successfully Update In LD"
                            Else
                                msg = msg & "Successfully Update And Transmited In Ld"
                            End If
                        End If
                        If blnCheckNSDLDP Then
                            If msg.Trim = "" Then
                                msg = msg & "Successfully IFSC In LD"
                            Else
                                msg = msg & "Successfully IFSC And Details Update  In Ld"
                            End If
                        End If
                        XtraMessageBox.Show(gCDSLmsgBoxCaption & vbCrLf & msg)

                    End If
                    ' After a confirmed run the button stays disabled, so the same details cannot
                    ' be sent twice from this screen.
                    btnTransmitInLD.Enabled = False
                    chkTransmittoDP.Enabled = True


                Case DialogResult.Cancel
                    Exit Sub
                Case DialogResult.No
                    Exit Sub
            End Select
        Catch ex As Exception
            WaitForm.Instance("Connecting and getting data from LD") = False
            logWriteLine(ex, Me)
            XtraMessageBox.Show(ex.Message, gCDSLmsgBoxCaption & Text, MessageBoxButtons.OK)
        End Try
    End Sub


    Private Sub chkDefaultBankChange_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDefaultBankChange.CheckStateChanged
        If chkDefaultBankChange.CheckState = CheckState.Checked Then
            ' The best-bank column can be edited only while the default-bank checkbox is ticked.
            grVwldbankdetails.Columns(colbestbank).OptionsColumn.AllowEdit = True
        Else
            grVwldbankdetails.Columns(colbestbank).OptionsColumn.AllowEdit = False
        End If
    End Sub

    Private Sub ctxtnsdlMICRNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtnsdlMICRNo.Validating
        ' Any IFSC the user typed into the NSDL box is replaced by the stored cdslIFSCCode each
        ' time the MICR box loses focus.
        ctxtnsdlIFSCCode.Text = cdslIFSCCode
    End Sub

    Private Sub FillFirmLookup(ByVal intSrNo As Integer)
        Dim strFirmDetails As String = ""
        leFirm.Properties.DataSource = Nothing
        ' Mode 4 with the serial number fetches separator-delimited firm rows, which
        ' funcConvertToDataTable turns into the lookup's data source.
        strFirmDetails = objclsclientbyl.getldFirmdetails(gLdUserCode, 4, "", CStr(intSrNo), "", gDataSeparator)
        With leFirm
            .Properties.DataSource = funcConvertToDataTable(strFirmDetails, gDataSeparator).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            ' Columns are added only on the first call, so reloading for another serial number
            ' does not duplicate them.
            If .Properties.Columns.Count = 0 Then
                .Properties.Columns.Add(New LookUpColumnInfo(colClientCodeGrid, 20, "Firm"))
                .Properties.Columns.Add(New LookUpColumnInfo("TRNX_NO", 20, "Trnx No"))
            End If
            .Properties.DisplayMember = colClientCodeGrid
            ' The firm code is shown while TRNX_NO is the hidden value, so EditValue returns the
            ' transaction number.
            .Properties.ValueMember = "TRNX_NO"
            .Properties.Columns("TRNX_NO").Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        ' Selects the first firm so the lookup always starts with a value once rows are loaded.
        leFirm.ItemIndex = 0
    End Sub

End Class
