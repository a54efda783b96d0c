' Opens a context-sensitive help topic when F1 is pressed on one of the form's input controls, and
' exposes the main-menu button linked to this form through IMenuDetails. One shared key handler
' reads the sender's Name and maps it to a topic in the compiled help file beside the executable.
' Option Compare Text makes the name matching in Select Case case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Four parameterless delegate types for the form's Excel, exit, refresh and send events; none
    ''' is raised within this part of the class.
    ''' </summary>
    Public Delegate Sub frmExcelEventHandler()
    Public Delegate Sub frmExitEventHandler()
    Public Delegate Sub frmRefreshEventHandler()
    Public Delegate Sub frmSendSMSEventHandler()

    ''' <summary>
    ''' One handler serves all thirteen listed controls, so it has to tell them apart by the
    ''' sender's Name rather than by the event. Keys other than F1 fall through and do nothing.
    ''' </summary>
    Private Sub dtFromDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTodate.KeyDown, dtFromDate.KeyDown, leSMSProvider.KeyDown, chkDefaultMessage.KeyDown, chkClearAllSend.KeyDown, chkSelectAllSend.KeyDown, chkClearAllResend.KeyDown, chkSelectAllResend.KeyDown, chkAutoRefresh.KeyDown, SpneMinutes.KeyDown, grvwSMSType.KeyDown, grvwMessage.KeyDown, chkMessageEdit.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Name is read through late binding because sender is typed as Object, which only
                ' works with Option Strict Off.
                Dim s As Object = sender.name
                Select Case s
                    Case "dtFromDate"
                        ' The help file path is built from the application's startup folder, and
                        ' the topic ID is passed as a string with the TopicId navigator.
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1099")
                    Case "dtTodate"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1100")
                    Case "leSMSProvider"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1101")
                    Case "chkDefaultMessage"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1102")
                    Case "chkAutoRefresh"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1103")
                    Case "SpneMinutes"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1104")
                    Case "chkMessageEdit"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1105")

                    Case "grvwMessage"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1106")
                    Case "grvwSMSType"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1108")
                    Case "chkSelectAllSend"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1109")
                    Case "chkClearAllSend"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1110")
                    Case "chkSelectAllResend"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1111")
                    Case "chkClearAllResend"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1112")
                    ' A sender whose name matches none of the cases gets no help and raises no
                    ' error.
                    Case Else
                End Select
            End If
        Catch ex As System.Exception
            ' Any exception from reading the name or showing help goes to CatchOperations together
            ' with this form, so it never escapes the key event.
            CatchOperations(ex, Me)
        End Try
    End Sub

#Region "IMenuDetails"

    ''' <summary>
    ''' Returns the Send SMS button that frmMenu exposes as mnuSendSMS, letting the menu code find
    ''' the item that belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuSendSMS
        End Get
    End Property
#End Region
End Class
