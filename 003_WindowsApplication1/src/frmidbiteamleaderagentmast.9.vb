' Form-level keyboard shortcuts: when UcaseStr is not "CB", P and N move the DNFillDisplay
' navigator and F1 opens a help topic.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim UcaseStr As String

    Private Sub KeyPressControlEnter(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Option Compare Text makes this comparison case-insensitive, so "cb" also turns the
        ' shortcuts off.
        If UcaseStr <> "CB" And UcaseStr <> "CB" Then
            ' The key code is checked without any modifier, so a plain P or N press triggers
            ' navigation.
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' The help file path is built from the executable's startup folder.
                Help.ShowHelp(Me, Application.StartupPath & "\help.chm", HelpNavigator.TopicId, "5062558")
            End If
        End If

    End Sub

    ''' <summary>
    ''' These parameterless delegate types fit Control.Invoke calls that run code on the UI thread.
    ''' </summary>
    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()
    Private Delegate Sub InvokeCallback9()
End Class
