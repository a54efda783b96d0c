' Shows the boolean settings of a grid view's view and behavior option groups as two checked
' lists, and writes each check change back to the grid view. On load, each list is filled with
' option names read from the matching options object, and each item starts checked or unchecked
' from that option's current value. Both ItemCheck handlers look up the changed item's name and
' set that option by name on the same options object. Escape closes the form.
Option Compare Text

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Public Class FrmGridOptions

#Region " Public: Fields "

    ''' <summary>
    ''' The caller must set this before the form loads, since Load and both ItemCheck handlers use
    ''' it without a null check.
    ''' </summary>
    Public grvOption As DevExpress.XtraGrid.Views.Grid.GridView

#End Region

#Region " Private: Methods "

    Private Sub chklstBoxOptionsView_ItemCheck(sender As System.Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles chklstBoxOptionsView.ItemCheck
        Dim strValueOption As String
        Dim bSetTrue As Boolean

        ' Only Checked turns the option on; any other state turns it off.
        If e.State = CheckState.Checked Then
            bSetTrue = True
        Else
            bSetTrue = False
        End If

        ' The display value is the option name that Fill_Options added.
        strValueOption = chklstBoxOptionsView.GetDisplayItemValue(e.Index).ToString()

        DevExpress.Utils.SetOptions.SetOptionValueByString(strValueOption, grvOption.OptionsView, bSetTrue)

    End Sub

    Private Sub chklstBoxOptionsBehaviour_ItemCheck(sender As System.Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles chklstBoxOptionsBehaviour.ItemCheck
        Dim strValueOption As String
        Dim bSetTrue As Boolean

        If e.State = CheckState.Checked Then
            bSetTrue = True
        Else
            bSetTrue = False
        End If

        strValueOption = chklstBoxOptionsBehaviour.GetDisplayItemValue(e.Index).ToString()

        DevExpress.Utils.SetOptions.SetOptionValueByString(strValueOption, grvOption.OptionsBehavior, bSetTrue)
    End Sub

    ''' <summary>
    ''' Adds one item per option name, with the option's current value as its initial check state.
    ''' </summary>
    Private Sub Fill_Options(options As Object, checkedListBox As DevExpress.XtraEditors.CheckedListBoxControl)
        Dim arrColNames As ArrayList

        arrColNames = DevExpress.Utils.SetOptions.GetOptionNames(options)

        For i As Integer = 0 To arrColNames.Count - 1
            ' Option Compare Text makes this check ignore case, so "Editable" is never listed and
            ' can't be toggled here.
            If arrColNames(i).ToString() <> "Editable" Then
                checkedListBox.Items.Add(New CheckedListBoxItem(arrColNames(i), DevExpress.Utils.SetOptions.OptionValueByString(arrColNames(i).ToString(), options)))
            Else
                Continue For
            End If
        Next

    End Sub

    Private Sub FrmGridOptions_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Nhấn ESC để đóng Form
            If e.KeyCode = Keys.Escape Then
                Me.Close()
                Exit Sub
            End If
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmGridOptions_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Lets the form see Escape before the focused list does.
        KeyPreview = True

        Fill_Options(grvOption.OptionsView, chklstBoxOptionsView)
        Fill_Options(grvOption.OptionsBehavior, chklstBoxOptionsBehaviour)
    End Sub
#End Region

End Class
