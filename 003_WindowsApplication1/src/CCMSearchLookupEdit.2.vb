' A multi-select search lookup editor over a DataTable whose first column acts as a check flag: a
' row counts as checked when that column equals the string "1". Each time display text is
' requested, the checked rows' DisplayMember values are joined by Separator into the shown text,
' and their ValueMember values into the EditValue string field. When the popup opens, a button in
' it is relabelled and a handler is attached to its search text box so Enter closes the popup.
' CloseUp detaches that handler, and ClearText resets every flag to "0".
Option Compare Text

Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Public Class CCMSearchLookupEdit
    Inherits SearchLookUpEdit

    Friend WithEvents CCMSearchLookupEditView As CCMSearchLookupEditView

    ''' <summary>
    ''' Splits and joins EditValue and the display text; defaults to a comma.
    ''' </summary>
    Private _Separator As Char = ","c

    Friend EditValue As String = String.Empty

    ''' <summary>
    ''' Returns EditValue with every pcOldChar replaced by pcNewChar, e.g. "1,2" with "," and ";"
    ''' gives "1;2".
    ''' </summary>
    Default Friend ReadOnly Property EditValue_Custom(pcOldChar As String, pcNewChar As String) As String
        Get
            Return EditValue.Replace(pcOldChar, pcNewChar)
        End Get
    End Property

    ''' <summary>
    ''' Number of separator-delimited values in EditValue; an empty EditValue still splits into one
    ''' empty item, so it gives 1.
    ''' </summary>
    Friend ReadOnly Property Count() As Integer
        Get
            Return EditValue.Split(Separator).Count
        End Get
    End Property

    Public Property Separator As Char
        Get
            Return _Separator
        End Get
        Set(value As Char)
            _Separator = value
        End Set
    End Property

    Public Sub New()
        OnInitialise()
    End Sub


    Private Sub OnInitialise()

        ' The view is set up before being assigned to Properties.View; multi-select lets several
        ' rows be picked in the popup grid.
        CCMSearchLookupEditView = New CCMSearchLookupEditView()
        CCMSearchLookupEditView.OptionsView.ColumnAutoWidth = True
        CCMSearchLookupEditView.FocusRectStyle = DrawFocusRectStyle.CellFocus
        CCMSearchLookupEditView.OptionsSelection.EnableAppearanceFocusedCell = False
        CCMSearchLookupEditView.OptionsSelection.MultiSelect = True
        CCMSearchLookupEditView.OptionsView.ShowGroupPanel = False

        Me.Name = "SearchLookupEdit"
        Properties.View = CCMSearchLookupEditView
        ' Adds a predefined Delete button beside the editor.
        Properties.Buttons.AddRange(New EditorButton() {New EditorButton(ButtonPredefines.Delete)})
        Properties.NullText = ""
        ' Registers the view's check-edit repository item with this editor's repository.
        Properties.RepositoryItems.AddRange(New RepositoryItem() {CCMSearchLookupEditView.RepositoryItemCheckEdit0})
    End Sub

    Private Sub SetGridView_DisplayTxt(e As CustomDisplayTextEventArgs)

        If Me.Properties.DataSource Is Nothing Then Return
        ' Without both member names the columns to join are unknown, so the current text is left
        ' unchanged.
        If Me.Properties.DisplayMember.Equals(String.Empty) Or Me.Properties.ValueMember.Equals(String.Empty) Then Return

        Dim lcDataTable = CType(Me.Properties.DataSource, DataTable)

        ' Rows whose first column equals "1" are the checked ones; none checked clears both the
        ' text and EditValue.
        Dim lofilteredRows = From row In lcDataTable.Rows.Cast(Of Object)() Where row.Item(0).Equals("1") Select row
        If lofilteredRows.Count = 0 Then
            e.DisplayText = String.Empty
            EditValue = String.Empty
        Else
            Dim lcSelected As New Text.StringBuilder
            Dim lcValue As New Text.StringBuilder
            For Each iRow As Object In lofilteredRows
                lcSelected.Append(iRow.Item(Me.Properties.DisplayMember) & Separator)
                lcValue.Append(iRow.Item(Me.Properties.ValueMember) & Separator)
            Next

            If lcSelected.ToString.Equals(String.Empty) Then
                e.DisplayText = String.Empty
            Else
                ' Drops the trailing separator left by the loop, e.g. "A,B," cut at its last comma
                ' gives "A,B".
                e.DisplayText = lcSelected.ToString().Substring(0, lcSelected.ToString().LastIndexOf(Separator)).Trim
                EditValue = lcValue.ToString().Substring(0, lcValue.ToString().LastIndexOf(Separator)).Trim
                lcSelected = Nothing
                lcValue = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resets every checked flag to "0"; the text and EditValue follow at the next display-text
    ''' request.
    ''' </summary>
    Friend Sub ClearText()

        If Me.Properties.DataSource Is Nothing Then Return
        Dim lcDatatable = CType(Me.Properties.DataSource, DataTable)

        Dim lofilteredRows = From row In lcDatatable.Rows.Cast(Of Object)() Where row.Item(0).Equals("1") Select row
        For Each iRow As Object In lofilteredRows
            iRow.item(0) = "0"
        Next

    End Sub

    Private Sub SearchLookUpEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Me.CustomDisplayText

        If Me.Properties.View Is Nothing Then Return
        ' While the view reports work in progress, the text is not rebuilt.
        If TryCast(Me.Properties.View, CCMSearchLookupEditView).IsWorkInProgress = True Then Exit Sub
        ' Update calls bracket the rebuild of text and EditValue.
        Me.BeginUpdate()
        SetGridView_DisplayTxt(e)
        Me.EndUpdate()
    End Sub

    Private Sub SearchLookUpEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Space opens the popup; other keys pass through.
        If Not e.KeyCode.Equals(Keys.Space) Then Exit Sub
        Me.ShowPopup()
    End Sub

    ''' <summary>
    ''' Kept on the view so CloseUp can find the same text box whose handler Popup attached.
    ''' </summary>
    Private Property ViewTxtEdit As TextEdit
        Get
            Return TryCast(Me.Properties.View, CCMSearchLookupEditView).LookUpTextEdit
        End Get

        Set(value As TextEdit)
            TryCast(Me.Properties.View, CCMSearchLookupEditView).LookUpTextEdit = value
        End Set
    End Property

    Private Sub CCMSearchLookupEdit_Popup(sender As Object, e As EventArgs) Handles Me.Popup
        ' Locates the popup's inner form by fixed child positions in the DevExpress popup window;
        ' indexes 6 and 7 below are the button and the search text box in that layout.
        Dim PopUpForm As [Control] = TryCast(sender, DevExpress.Utils.Win.IPopupControl).PopupWindow.Controls(2).Controls(0)

        Dim ButtonCtrl As Control = PopUpForm.Controls(6)
        TryCast(ButtonCtrl, DevExpress.XtraEditors.SimpleButton).Text = "OK"

        ViewTxtEdit = DirectCast(PopUpForm.Controls(7), TextEdit)

        ' Attached on every popup, so the matching removal in CloseUp keeps handlers from piling
        ' up.
        AddHandler ViewTxtEdit.KeyDown, AddressOf TxtKeyDown
    End Sub

    Private Sub TxtKeyDown(sender As Object, e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.Enter) Then Exit Sub
        Me.ClosePopup()
    End Sub

    Private Sub CCMSearchLookupEdit_CloseUp(sender As Object, e As CloseUpEventArgs) Handles Me.CloseUp
        ' Nothing to detach if the popup never supplied a text box.
        If ViewTxtEdit Is Nothing Then Return

        RemoveHandler ViewTxtEdit.KeyDown, AddressOf TxtKeyDown
    End Sub


End Class
