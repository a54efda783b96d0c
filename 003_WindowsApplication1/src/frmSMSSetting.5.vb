' Opens context help when F1 is pressed in any of the form's text fields, choosing a help topic
' from a property of the field that raised the key. It also exposes this form's menu item through
' IMenuDetails. Option Compare Text makes the Select Case string matches below case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.Office.Utils
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' One handler serves all ten fields, so the sender is the only way to tell which field had
    ''' focus.
    ''' </summary>
    Private Sub SettingField_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtFlashMsg.KeyDown, ctxtFlashCaption.KeyDown, ctxtPassword.KeyDown, ctxtUserID.KeyDown, ctxtMsgSender.KeyDown, ctxtMsgCaption.KeyDown, ctxtPhoneCaption.KeyDown, ctxtPasswdCaption.KeyDown, ctxtUserCaption.KeyDown, ctxtProviderLink.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' CallByName reads a property of the sender by name at run time, so the lookup
                ' works whatever control type raised the event. Select Case then runs only the
                ' first Case that matches.
                Select Case CallByName(sender, "", CallType.Get)
                    Case ""
                        ' Opens a help file under the application's startup folder at a topic id.
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                End Select
            End If
        Catch ex As Exception
            ' Errors such as a property that CallByName cannot find are shown to the user instead
            ' of escaping the key event.
            ErrorHandler.ShowError(ex, Me)
        End Try
    End Sub

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Lets callers working through IMenuDetails reach the bar button item tied to this
            ' form.
            Return Main.mnuSMSSetting
        End Get
    End Property

    ''' <summary>
    ''' Each delegate takes no arguments and returns nothing.
    ''' </summary>
    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
End Class
