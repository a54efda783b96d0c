' Checks the three PAN edit fields on this form as each one is validated on losing focus. It
' splits the entered text into fixed slices and passes each slice, with a resource message, to
' clsValidate.CustomValidationRule.Validate. The first slice that fails shows its own message,
' cancels the focus change and returns the cursor to the field, so later slices are checked only
' after earlier ones pass. Any exception is passed to ErrorLogger.HandleExceptions.
Option Compare Text
Imports System.Text
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports CDSL_EXE_STD.Objects
Imports CDSL_EXE_STD
Imports CDSL_EXE_STD.BusinessLogic
Imports System.Web

Partial Public Class frmcdslholdermove
   Inherits DevExpress.XtraEditors.XtraForm


   ''' <summary>
   ''' The handler is shared by three fields, and sender is typed Object, so its Text and Focus
   ''' members are resolved at run time.
   ''' </summary>
   Private Sub repolenomPan_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles repolenomPan.Validating, repolenomguarPan.Validating, repolecdslholderPan.Validating
      Try

         Dim validate As New clsValidate.CustomValidationRule
         Dim valid_z As Boolean = False
         Dim msg6an As String = Me.GetResourceManager.GetString("msg6an")
         Dim msg9a As String = Me.GetResourceManager.GetString("msg9a")
         ' An empty field skips every check and is accepted. Text shorter than ten characters
         ' is rejected before the parts are checked.
         If sender.Text.ToString <> "" Then

            If sender.Text.ToString.Length < 10 Then
               DevExpress.XtraEditors.XtraMessageBox.Show(Me.GetResourceManager.GetString("rmsg24a"), Me.GetResourceManager.GetString("msg"))
               e.Cancel = True
               ' Focus goes back to whichever of the three controls raised the event.
               sender.Focus()
               Return
            End If

            ' For "ABCDE1234F", this checks "ABCDE", the next check "1234" and the last "F".
            valid_z = validate.Validate(sender, sender.Text.ToString.Substring(0, 5), msg9a, CType(clsValidate.Pattern.AlphaNumeric, String), False)
            If valid_z = False Then


               Dim ctdefault__1 As System.Windows.Forms.DialogResult
               ctdefault__1 = DevExpress.XtraEditors.XtraMessageBox.Show(Me.GetResourceManager.GetString("rmsg24a"), Me.GetResourceManager.GetString("msg"))
               e.Cancel = True
               sender.Focus()
               Return
            Else

            End If


            ' Checks indices 5 to 8 with msg6an rather than msg9a, and a failure shows rmsg25b
            ' instead of rmsg24a.
            valid_z = validate.Validate(sender, sender.Text.ToString.Substring(5, 4), msg6an, CType(clsValidate.Pattern.AlphaNumeric, String), False)
            If valid_z = False Then



               Dim ctdefault__1 As System.Windows.Forms.DialogResult
               ctdefault__1 = DevExpress.XtraEditors.XtraMessageBox.Show(Me.GetResourceManager.GetString("rmsg25b"), Me.GetResourceManager.GetString("msg"))
               e.Cancel = True
               sender.Focus()
               Return
            Else

            End If


            ' Index 9 is the last character sliced, so any text beyond the tenth character goes
            ' through no slice check here.
            valid_z = validate.Validate(sender, sender.Text.ToString.Substring(9, 1), msg9a, CType(clsValidate.Pattern.AlphaNumeric, String), False)
            If valid_z = False Then


               Dim ctdefault__1 As System.Windows.Forms.DialogResult
               ctdefault__1 = DevExpress.XtraEditors.XtraMessageBox.Show(Me.GetResourceManager.GetString("rmsg25c"), Me.GetResourceManager.GetString("msg"))
               e.Cancel = True
               sender.Focus()
               Return
            Else

            End If

         End If
      Catch ex As Exception
         ErrorLogger.HandleExceptions(ex, Nothing)
      End Try
   End Sub

End Class
