' Adds keyboard shortcuts to a data-entry form. P and N step the DNFillDisplay navigator backward
' and forward, and F1 opens help topic 1 from the help file beside the executable. These shortcuts
' work only while cFilterScreen holds a value other than L09_EMPLOYEE_ID.
Option Compare Text
Imports System.Data.OleDb
Imports CCMSERVICELOG
Imports ccm
Imports CCM.ccm
Imports LdSchil

Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "
    Private cFilterScreen As String

#End Region

    Private Delegate Sub UiCallback1()
    Private Delegate Sub UiCallback2()
    Private Delegate Sub UiCallback3()
    Private Delegate Sub UiCallback4()
    Private Delegate Sub UiCallback5()
    Private Delegate Sub UiCallback6()
    Private Delegate Sub UiCallback7()
    Private Delegate Sub UiCallback8()
    Private Delegate Sub UiCallback9()

    Private Sub frmidbiteamleaderdstmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' When cFilterScreen is empty or equals L09_EMPLOYEE_ID, every key is ignored here. Option
        ' Compare Text makes both comparisons case-insensitive.
        If cFilterScreen <> L09_EMPLOYEE_ID And cFilterScreen <> "" Then
            If e.KeyCode = Keys.P Then
                ' DoClick runs the navigator's own Prev button handling, so moving between records
                ' behaves as if that button were clicked.
                DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & L04_HELP_FILE, HelpNavigator.TopicId, "1")
            End If
        End If
    End Sub
End Class
