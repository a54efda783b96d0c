' Enforces required-field and pincode-length rules on the terminal entry form through Validating
' handlers, and filters keystrokes in the pincode and telephone boxes through KeyPress handlers.
' Each Validating handler reads the form-level STRACTION mode and skips its check in DELETE mode,
' so a record can be deleted without filling its fields. A failed check shows an exclamation
' tooltip through ShowToolTip and sets e.Cancel, which keeps focus in the control until it is
' corrected. Some checks also require CmbFirmNumber to hold text. Option Compare Text makes every
' string comparison here case-insensitive, so a mode of "delete" also counts as DELETE.
Option Compare Text

Imports Microsoft.VisualBasic.ApplicationServices
Imports System.ServiceModel.Configuration
Imports System.Web
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.Utils.Behaviors.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraExport.Helper
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.Tutorials
Imports DevExpress.XtraCharts.Todo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraScheduler.Internal
Imports ChilkatDotNet4
Imports DevExpress.CodeParser
Imports System.Web.UI.WebControls
Imports DevExpress.Data.ODataLinq.Helpers
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Pdf.Native.BouncyCastle.Asn1
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraPrinting.Native.WebClientUIControl
Imports System.ComponentModel

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This handler never sets e.Cancel and does not look at STRACTION. An empty firm number shows
    ''' the tooltip and calls Focus, but the Validating event itself is not cancelled.
    ''' </summary>
    Private Sub CmbFirmNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirmNumber.Validating
        If CmbFirmNumber.Text = "" Then
            Call ShowToolTip(Me.CmbFirmNumber, "Please Enter The Firm Number", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            CmbFirmNumber.Focus()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Setting e.Cancel rejects the pending focus change, so the user cannot tab away from an empty
    ''' leased line ID outside DELETE mode.
    ''' </summary>
    Private Sub cTxtLeasedLineID_Validating(sender As Object, e As CancelEventArgs) Handles cTxtLeasedLineID.Validating
        If cTxtLeasedLineID.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtLeasedLineID, "Please Enter LeasedLineID", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Wrapped in Try because this handler also moves focus, not just validates.
    ''' </summary>
    Private Sub cTxtUserID_Validating(sender As Object, e As CancelEventArgs) Handles cTxtUserID.Validating
        Try
            If cTxtUserID.Text = "" And STRACTION <> "DELETE" Then
                Call ShowToolTip(Me.cTxtUserID, "Please Enter UserID", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                e.Cancel = True : Exit Sub
            Else
                ' Reached when the ID is filled or the mode is DELETE. Focus is requested on
                ' cTxtAddress1 no matter which control the user was moving to.
                cTxtAddress1.Focus()
            End If

        Catch ex As Exception
            ' A thrown exception is logged with the form for context and then swallowed, and the
            ' handler ends without setting e.Cancel.
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

    Private Sub cTxtAddress1_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAddress1.Validating
        If cTxtAddress1.Text = "" And STRACTION <> "DELETE" And CmbFirmNumber.Text <> "" Then
            Call ShowToolTip(Me.cTxtAddress1, "Please Enter AddressLine1", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode, with no dependence on the firm number.
    ''' </summary>
    Private Sub cTxtAddress2_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAddress2.Validating
        If cTxtAddress2.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAddress2, "Please Enter AddressLine1", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same required-field pattern as the other address lines.
    ''' </summary>
    Private Sub cTxtAddress3_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAddress3.Validating
        If cTxtAddress3.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAddress3, "Please Enter AddressLine3", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Two ordered checks. Emptiness is tested first so that an empty box gets the "enter" message
    ''' rather than the length message.
    ''' </summary>
    Private Sub cTxtPinCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPinCode.Validating
        Try
            If cTxtPinCode.Text = "" And STRACTION <> "DELETE" Then
                Call ShowToolTip(Me.cTxtPinCode, "Please Enter Pincode", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                e.Cancel = True : Exit Sub
            ElseIf cTxtPinCode.Text.Length < 6 And STRACTION <> "DELETE" Then
                ' Text shorter than 6 characters is rejected: "12345" (length 5) cancels and
                ' "123456" passes. Only the minimum length is tested. Digits are enforced
                ' separately by cTxtPinCode_KeyPress.
                Call ShowToolTip(Me.cTxtPinCode, "Enter 6 digits in Pincode", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                e.Cancel = True : Exit Sub
            End If

        Catch ex As Exception
            ' Logged and swallowed, so focus may leave the control after an error.
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only emptiness is tested here. Which characters can be typed is governed by
    ''' cTxtTelephone_KeyPress.
    ''' </summary>
    Private Sub cTxtTelephone_Validating(sender As Object, e As CancelEventArgs) Handles cTxtTelephone.Validating
        If cTxtTelephone.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtTelephone, "Please Enter Telephone No", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode.
    ''' </summary>
    Private Sub cTxtContactPerson_Validating(sender As Object, e As CancelEventArgs) Handles cTxtContactPerson.Validating
        If cTxtContactPerson.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtContactPerson, "Please Enter Contact Person", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Like cTxtAddress1, the APS name is only required when CmbFirmNumber has text. An empty firm
    ''' number lets an empty name through.
    ''' </summary>
    Private Sub cTxtAPSName_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSName.Validating
        If cTxtAPSName.Text = "" And CmbFirmNumber.Text <> "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPSName, "Please Enter APS Name", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode regardless of the firm number.
    ''' </summary>
    Private Sub cTxtAPSFatherName_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSFatherName.Validating
        If cTxtAPSFatherName.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPSFatherName, "Please Enter APS Father Name", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The date editor is checked through its Text, so an editor showing no text counts as a
    ''' missing date.
    ''' </summary>
    Private Sub DtAPSDOF_Validating(sender As Object, e As CancelEventArgs) Handles DtAPSDOF.Validating
        If DtAPSDOF.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.DtAPSDOF, "Please Enter APS Date of Birth", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode.
    ''' </summary>
    Private Sub cTxtAPSResidential_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSResidential.Validating
        If cTxtAPSResidential.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPSResidential, "Please Enter APS Residential No", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same required-field pattern, shown with the residential-number message.
    ''' </summary>
    Private Sub cTxtAPSAdderess1_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSAdderess1.Validating
        If cTxtAPSAdderess1.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPSAdderess1, "Please Enter APS Residential No", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same required-field pattern as cTxtAPSAdderess1.
    ''' </summary>
    Private Sub cTxtAPSAddress2_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPSAddress2.Validating
        If cTxtAPSAddress2.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPSAddress2, "Please Enter APS Residential No", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The mode is tested once in an outer If, and the empty and length checks are nested inside
    ''' it. This gives the same result as testing the mode in each branch.
    ''' </summary>
    Private Sub cTxtAPDPincode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPincode.Validating
        Try
            If STRACTION <> "DELETE" Then
                If cTxtAPDPincode.Text = "" Then
                    Call ShowToolTip(Me.cTxtAPDPincode, "Please Enter Aps Pincode", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                    e.Cancel = True : Exit Sub
                ElseIf cTxtAPDPincode.Text.Length < 6 Then
                    ' Same minimum of 6 characters as cTxtPinCode: "1234" cancels and "123456"
                    ' passes.
                    Call ShowToolTip(Me.cTxtAPDPincode, "Enter 6 digits in Pincode", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                    e.Cancel = True : Exit Sub
                End If
            End If
        Catch ex As Exception
            ' An error is logged and the control is left uncancelled.
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode.
    ''' </summary>
    Private Sub cTxtAPDPermanentAdd1_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermanentAdd1.Validating
        If cTxtAPDPermanentAdd1.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPDPermanentAdd1, "Please Enter Aps Permanent Address Line1", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    Private Sub cTxtPermanentAdd2_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPermanentAdd2.Validating
        If cTxtPermanentAdd2.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtPermanentAdd2, "Please Enter Aps Permanent Address Line1", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    Private Sub cTxtAPDPermanentAdd3_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermanentAdd3.Validating
        If cTxtAPDPermanentAdd3.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPDPermanentAdd3, "Please Enter Aps Permanent Address Line1", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode.
    ''' </summary>
    Private Sub cTxtAPDPermCity_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermCity.Validating
        If cTxtAPDPermCity.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtAPDPermCity, "Please Enter Aps Permanent City", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Both branches are gated on CmbFirmNumber having text as well as on the mode. With an empty
    ''' firm number, any pincode passes, even "" or "123". With a firm number of any value, "123"
    ''' fails the length test.
    ''' </summary>
    Private Sub cTxtAPDPermntPincode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtAPDPermntPincode.Validating
        Try
            If STRACTION <> "DELETE" Then
                If cTxtAPDPermntPincode.Text = "" And CmbFirmNumber.Text <> "" Then
                    Call ShowToolTip(Me.cTxtAPDPermntPincode, "Please Enter Aps Permanent Pincode", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                    e.Cancel = True : Exit Sub
                ElseIf cTxtAPDPermntPincode.Text.Length < 6 And CmbFirmNumber.Text <> "" Then
                    Call ShowToolTip(Me.cTxtAPDPermntPincode, "Enter 6 digits in PersonPincode", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                    e.Cancel = True : Exit Sub
                End If
            End If
        Catch ex As Exception
            ' An exception is logged and swallowed, and the pending focus change is not blocked.
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Required outside DELETE mode.
    ''' </summary>
    Private Sub cTxtODCtclNo_Validating(sender As Object, e As CancelEventArgs) Handles cTxtODCtclNo.Validating
        If cTxtODCtclNo.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.cTxtODCtclNo, "Please Enter Od Terminal No.", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' As with DtAPSDOF, empty editor text is treated as a missing allotment date.
    ''' </summary>
    Private Sub DtODAlloted_Validating(sender As Object, e As CancelEventArgs) Handles DtODAlloted.Validating
        If DtODAlloted.Text = "" And STRACTION <> "DELETE" Then
            Call ShowToolTip(Me.DtODAlloted, "Please Enter OD AllotedDate", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' A new validation rule object is created for every keystroke. Validate receives the form, the
    ''' typed character, the sending control's type name and the rule name "NUMBER".
    ''' </summary>
    Private Sub cTxtPinCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtPinCode.KeyPress
        Dim CT As New clsValidate.CustomValidationRule
        Dim bool = CT.Validate(Me, e.KeyChar, sender.GetType.Name, "NUMBER", False)
        ' When Validate returns False, KeyChar is overwritten so the typed key is not entered into
        ' the box.
        If bool = False Then e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Uses the same "NUMBER" filter as the pincode box. Unlike the pincode, the telephone number
    ''' has no length check in its Validating handler.
    ''' </summary>
    Private Sub cTxtTelephone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtTelephone.KeyPress
        Dim CT As New clsValidate.CustomValidationRule
        Dim bool = CT.Validate(Me, e.KeyChar, sender.GetType.Name, "NUMBER", False)
        If bool = False Then e.KeyChar = ""
    End Sub

End Class
