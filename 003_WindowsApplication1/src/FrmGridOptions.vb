' Lets the user toggle the options of a DevExpress GridView through two checked list boxes, one
' for OptionsView and one for OptionsBehavior. The caller must assign grvOption before the form
' loads. Load then lists each option object's names with their current values, and each check
' change writes the new value back to the same option object by name. Escape closes the form.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Public Class FrmGridOptions
    Public grvOption As GridView

    Private Sub chklstBoxOptionsView_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles chklstBoxOptionsView.ItemCheck
        Dim val As Boolean
        If e.State = CheckState.Checked Then
            val = True
        Else
            val = False
        End If

        ' The item's display text is the option name added by SetOptions, so it maps straight back
        ' to the property.
        Dim paramName As String = chklstBoxOptionsView.GetDisplayItemValue(e.Index).ToString

        DevExpress.Utils.SetOptions.SetOptionValueByString(paramName, grvOption.OptionsView, val)
    End Sub

    Private Sub chklstBoxOptionsBehaviour_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles chklstBoxOptionsBehaviour.ItemCheck
        Dim val As Boolean
        If e.State = CheckState.Checked Then
            val = True
        Else
            val = False
        End If

        Dim paramName As String = chklstBoxOptionsBehaviour.GetDisplayItemValue(e.Index).ToString

        DevExpress.Utils.SetOptions.SetOptionValueByString(paramName, grvOption.OptionsBehavior, val)
    End Sub

    ''' <summary>
    ''' Fills the list from DevExpress's option-name lookup, using each option's current value as
    ''' the item's initial check state.
    ''' </summary>
    Private Sub SetOptions(ByVal target As Object, ByVal chklstBox As CheckedListBoxControl)

        Dim optionNames As ArrayList = DevExpress.Utils.SetOptions.GetOptionNames(target)
        Dim i As Integer = 0

        Do While (i < optionNames.Count)
            ' Option Compare Text makes this match ignore case.
            If optionNames(i).ToString = "ScrollInfoMode" Then
                i += 1
                Continue Do
            End If

            chklstBox.Items.Add(New CheckedListBoxItem(optionNames(i), DevExpress.Utils.SetOptions.OptionValueByString(optionNames(i).ToString, target)))

            i += 1
        Loop
    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            FncGlobal.ShowWMSg(ex, Me)
        End Try

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets Escape reach the form while a list box has focus.
        Me.KeyPreview = True
        SetOptions(grvOption.OptionsView, chklstBoxOptionsView)
        SetOptions(grvOption.OptionsBehavior, chklstBoxOptionsBehaviour)
    End Sub
End Class
