' Runs a transmit request on a client brokerage form after asking the user to confirm. It checks
' that five named files exist in the shared file path, deletes them, then sends a message listing
' the user, check date, file names, segment and firm to the first recipient. The reply text is
' shown, and on success the form is cleared. Every path that does not exit early ends by
' re-enabling the transmit button and leaving edit mode.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports ZENSATRO

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private strUserId As String
    Private intCheckDate As Int32
    Private strFileName2 As String
    Private strFileName3 As String
    Private strFileName4 As String
    Private strFileName5 As String
    Private strFileName1 As String

    ''' <summary>
    ''' Any exception, including one raised by validation, goes to the shared error display. That
    ''' path skips the button and edit-mode reset.
    ''' </summary>
    Private Sub TransmitClientChanges() Handles Me.TransmitRequested
        Try
            ValidateData()
            Dim strResult As String = CStr(XtraMessageBox.Show("Do you want to Continue?", "Client Amendment - " & Me.Text, MessageBoxButtons.YesNoCancel))
            If strResult = DialogResult.Yes Then

                ' All five files are checked before any is deleted, so a single missing file stops
                ' the run with nothing removed.
                If Not modGlobal.CheckFile(modGlobal.FilePath, strFileName1) Then Exit Sub
                If Not modGlobal.CheckFile(modGlobal.FilePath, strFileName2) Then Exit Sub
                If Not modGlobal.CheckFile(modGlobal.FilePath, strFileName3) Then Exit Sub
                If Not modGlobal.CheckFile(modGlobal.FilePath, strFileName5) Then Exit Sub
                If Not modGlobal.CheckFile(modGlobal.FilePath, strFileName4) Then Exit Sub

                Kill(modGlobal.FilePath & "\" & strFileName1)
                Kill(modGlobal.FilePath & "\" & strFileName2)
                Kill(modGlobal.FilePath & "\" & strFileName3)
                Kill(modGlobal.FilePath & "\" & strFileName4)
                Kill(modGlobal.FilePath & "\" & strFileName5)


                Dim alMessage As New ArrayList()
                Dim strResponse As String
                With alMessage
                    .Add("Anil Verma")
                    .Add("User ID-" & strUserId)
                    .Add("Check MRD Hsly Data for Date - " & intCheckDate)
                    .Add("File Name - " & strFileName1)
                    .Add("File Name - " & strFileName2)
                    .Add("File Name - " & strFileName3)
                    .Add("File Name - " & strFileName4)
                    .Add("File Name - " & strFileName5)
                    .Add("Into NSE for " & modGlobal.Segment)
                    .Add("Firm - " & leFirm.EditValue.ToString())
                End With

                ' The reply's first two characters are a status code and the rest is text for the
                ' user.
                strResponse = CStr(CommonService.SendMessage("Client Brokerage Updation", alMessage, modGlobal.SenderId, modGlobal.SenderName, modGlobal.Recipients(0), 1L))
                ' On a non-"00" status the text is shown and the sub returns early, so the form
                ' keeps its values and the button is not re-enabled.
                If strResponse.Substring(0, 2) <> "00" Then
                    XtraMessageBox.Show(strResponse.Substring(2), "Client Amendment - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(strResponse.Substring(2), "Client Amendment - " & Me.Text, MessageBoxButtons.OK)
                alMessage.Clear()
                ClearControls()
            ElseIf strResult = DialogResult.No Then
                ' Choosing No leaves the form unchanged and skips the reset below.
                Exit Sub
            Else
                ' Cancel discards the input, then still falls through to the reset.
                If strResult = DialogResult.Cancel Then
                    ClearControls()
                End If
            End If
            btnTransmitInLD.Enabled = True
            SetEditMode(False)
        Catch ex As Exception
            modGlobal.ShowError(ex, Me)
        End Try
    End Sub
End Class
