' Sends this form's current field values to an online stored-procedure call, and shows a signature
' image for the current account type. Both actions read the shared sCDSLDPID field, which drives
' the authorization check, the AID parameter and the signature lookup. Transmission runs only for
' an authorized ID, outside Add mode and after the user confirms.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports CDSLServices.Common

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim sCDSLDPID As Integer
    ''' <summary>
    ''' Sent unchanged as the declaration-date parameter; nothing in this class assigns it.
    ''' </summary>
    Dim cdslpoadeclarationdate As String

    Private Sub btnTransmitInLD_Click(sender As Object, e As EventArgs) Handles btnTransmitInLD.Click
        ' Records whether the wait form is open, so the Catch block closes it only when it was
        ' actually shown.
        Dim bWaitShown As Boolean = False
        Try


            If clsCommon.IsAuthorizeForOnlineTransmission(sCDSLDPID) = False Then

                Dim result1 = XtraMessageBox.Show(Messages.NotAuthorize)
                Exit Sub
            End If

            ' In Add mode nothing is sent and only the not-allowed message appears.
            If clsCommon.Mode <> Modes.Add Then

                Dim result3 As String = XtraMessageBox.Show("This will copy the records in LD while adding table respectively  Are you sure you want to continue", cCaption & Text, MessageBoxButtons.YesNoCancel)
                ' Only Yes transmits; No and Cancel both leave the form as it is.
                Select Case result3
                    Case DialogResult.Yes

                        WaitForm.Instance("Please Wait...", Me) = True
                        bWaitShown = True

                        ' Each entry is a "name='value" string after the leading "Add" entry, and
                        ' values are taken from the editors' text as typed.
                        Dim param = New ArrayList
                        Dim sResult As String
                        param.Add("Add")
                        param.Add("AID='" & sCDSLDPID)
                        param.Add("cdslpoasetupdate='" & ddpcdslpoasetupdate.Text.ToString.Trim)
                        param.Add("cdslsetuppoaid='" & ctxtcdslsetuppoaid.Text.ToString.Trim)
                        param.Add("cdslpoaoperatoracflag='" & ctxtcdslpoaoperatoracflag.Text.ToString.Trim)
                        param.Add("cdslpoaeffectivefrom='" & ddpcdslpoaeffectivefrom.Text.ToString.Trim)
                        param.Add("cdslpoaeffectiveupto='" & ddpcdslpoaeffectiveupto.Text.ToString.Trim)
                        param.Add("cdslpoagpabpaflag='" & ctxtcdslpoagpabpaflag.Text.ToString.Trim)
                        param.Add("cdslpoaoremarks='" & ctxtcdslpoaoremarks.EditValue.ToString.Trim)
                        param.Add("cdslpoadeclarationdate='" & cdslpoadeclarationdate)
                        param.Add("cdslpoamaker='" & clsCommon.sUserName)
                        param.Add("cdslpoamakerdatetime='")

                        sResult = CStr(Util.CallSP(LSOnlineService.cdslpoamodification, param, clsCommon.sOnlineUserId, clsCommon.sOnlineKey, clsCommon.arrOnlineUrl(0), 1))

                        ' Closing here also clears bWaitShown, so a later exception will not try
                        ' to close the wait form a second time.
                        WaitForm.Instance("Close", Nothing) = False
                        bWaitShown = False
                        ' A result such as "55OK" counts as success, while "07Bad date" shows "Bad
                        ' date". A result shorter than two characters throws and reaches
                        ' HandleError.
                        If sResult.Substring(0, 2) <> "55" Then
                            XtraMessageBox.Show(sResult.Substring(2), cCaption & Text, MessageBoxButtons.OK)

                            Exit Sub
                        Else
                            XtraMessageBox.Show(Messages.UpdateLDSuccessfully, sCaption)
                            ' Disabling the button after success stops the same record from being
                            ' sent again from this form instance.
                            btnTransmitInLD.Enabled = False
                        End If

                        param.Clear()

                    Case DialogResult.No
                        Exit Sub
                    Case DialogResult.Cancel

                End Select
            Else
                Dim result2 = XtraMessageBox.Show(Messages.OnlineTransmissionNotAllow)
            End If

        Catch ex As Exception
            If bWaitShown Then WaitForm.Instance("Close", Nothing) = False
            clsCommon.HandleError(ex, Nothing)
        End Try
    End Sub

    Public ReadOnly Property Menu As BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMain.mnuPOAmodification
        End Get
    End Property

    Private Sub CmdShowSign_Click(sender As Object, e As EventArgs) Handles CmdShowSign.Click
        ' Cleared first so an earlier account's signature never lingers.
        frmSignature.PictureEdit1.Image = Nothing

        ' A Nothing result skips the dialog entirely, while an empty stream still opens it with no
        ' image.
        Dim objSignature = clsCommon.NewImage(leAcType.Text, sCDSLDPID, clsCommon.sCDSLDPName)
        If Not IsNothing(objSignature) Then
            If objSignature.Length > 0 Then
                frmSignature.PictureEdit1.Image = System.Drawing.Image.FromStream(objSignature)
            Else
                frmSignature.PictureEdit1.Image = Nothing
            End If

            frmSignature.boolsignature = True
            Dim result = frmSignature.ShowDialog(Me)
        End If

    End Sub

    Private Delegate Sub LoadDataCallback()
    Private Delegate Sub ClearDataCallback()
    Private Delegate Sub EnableControlsCallback()
    Private Delegate Sub DisableControlsCallback()
    Private Delegate Sub RefreshGridCallback()
    Private Delegate Sub CloseFormCallback()

End Class
