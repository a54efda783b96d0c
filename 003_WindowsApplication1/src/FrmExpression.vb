' Edits the expression-type style format conditions of a DevExpress GridView in a dialog. Init or
' Load fills a list with a wrapper per expression condition and a combo with the view's columns.
' Choosing a list entry runs UpdateUI, which binds the property grid to that condition's
' Appearance and loads its row and column settings. The checkbox and column combo write back to
' the selected condition unless isUpdateLocked is set. Toolbar buttons add a condition and open
' its expression editor, delete the selected one, or close the form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Design
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Public Class FrmExpression

    Public ExpressionGridView As GridView

    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.propertyGrid1.ShowDescription = False
        ' Chained assignments copy False from ShowDescription, so description, categories and
        ' buttons all end up hidden.
        Me.propertyGrid1.ShowCategories = Me.propertyGrid1.ShowDescription
        Me.propertyGrid1.ShowButtons = Me.propertyGrid1.ShowCategories

    End Sub
    ''' <summary>
    ''' The view must be stored before filling because both fill methods return early while
    ''' ExpressionGridView is Nothing; Load repeats the same fill steps.
    ''' </summary>
    Public Sub Init(ByVal view As GridView)
        Me.ExpressionGridView = view
        InitItems()
        InitColumns()
        If Me.FormatItemList.Items.Count > 0 Then
            Me.FormatItemList.SelectedIndex = 0
        End If
    End Sub
    Private Sub InitColumns()
        If Me.ExpressionGridView Is Nothing Then
            Return
        End If

        Dim column As GridColumn
        Me.imageComboBoxEdit1.Properties.Items.Clear()
        For Each column In Me.ExpressionGridView.Columns
            ' The GridColumn itself is the item value, so EditValue maps straight to a column; -1
            ' means no image.
            Me.imageComboBoxEdit1.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(column.GetTextCaption, column, -1))
        Next column
    End Sub
    Private Sub InitItems()
        If Me.ExpressionGridView Is Nothing Then
            Return
        End If
        ' Paired with EndUpdate in Finally so repainting resumes even if the refill throws.
        Me.FormatItemList.BeginUpdate()
        Try
            Me.FormatItemList.Items.Clear()
            Dim cond As StyleFormatCondition
            For Each cond In Me.ExpressionGridView.FormatConditions
                Dim item As New ItemExpressionCondition(cond)
                ' Non-expression conditions are skipped, so list positions need not match
                ' positions in FormatConditions.
                If item.IsExpressionCondition Then
                    Me.FormatItemList.Items.Add(item)
                End If
            Next cond
        Finally
            Me.FormatItemList.EndUpdate()
        End Try
    End Sub
    Private ReadOnly Property SelectedCondition() As StyleFormatCondition
        Get
            If Not (Me.FormatItemList.SelectedItem Is Nothing) Then
                ' The cast holds because InitItems only adds ItemExpressionCondition items.
                Return CType(Me.FormatItemList.SelectedItem, ItemExpressionCondition).Condition
            End If
            Return Nothing
        End Get
    End Property
    Private Sub EditExpression(ByVal condition As StyleFormatCondition)
        ' The expression changes only on OK; Cancel leaves the condition as it was, and Using
        ' disposes the editor either way.
        Using editor As ExpressionEditorForm = New ConditionExpressionEditorForm(condition, Nothing)
            editor.StartPosition = FormStartPosition.CenterParent
            If editor.ShowDialog(Me) = DialogResult.OK Then
                condition.Expression = editor.Expression
            End If
        End Using
    End Sub
    Private Sub EditExpression()
        If Me.SelectedCondition Is Nothing Then
            Return
        End If
        EditExpression(Me.SelectedCondition)
        ' Refresh repaints the entries so the edited expression shows in the list.
        Me.FormatItemList.Refresh()
    End Sub
    Private Sub FormatItemList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FormatItemList.MouseDoubleClick
        EditExpression()
    End Sub
    ''' <summary>
    ''' True while UpdateUI loads controls, so the checkbox and combo handlers don't write those
    ''' values back into the condition.
    ''' </summary>
    Private isUpdateLocked As Boolean = False
    Private Sub UpdateUI()
        ' Skipped while a delete is underway, because RemoveAt can raise SelectedIndexChanged
        ' before removal has finished.
        If isDeleted Then
            Return
        End If
        ChangeCheckChangedHandler()
        isUpdateLocked = True
        If Me.SelectedCondition Is Nothing Then
            Me.propertyGrid1.Enabled = False
            Me.propertyGrid1.PropertyGrid.SelectedObject = Nothing
            Me.panelControl1.Visible = False
        Else
            Me.propertyGrid1.Enabled = True
            Me.propertyGrid1.PropertyGrid.SelectedObject = Me.SelectedCondition.Appearance
            Me.panelControl1.Visible = True
            Me.checkEdit1.Checked = Me.SelectedCondition.ApplyToRow
            Me.imageComboBoxEdit1.EditValue = Me.SelectedCondition.Column
        End If
        isUpdateLocked = False
    End Sub
    Private Sub FormatItemList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FormatItemList.SelectedIndexChanged
        UpdateUI()
    End Sub

    Private Sub ChangeCheckChangedHandler()

    End Sub
    Private isDeleted As Boolean = False
    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        isDeleted = True
        If Me.SelectedCondition Is Nothing Then
            isDeleted = False
            Return
        End If
        ' The condition is removed from the view before its list entry, while SelectedIndex still
        ' points at it.
        Me.ExpressionGridView.FormatConditions.Remove(Me.SelectedCondition)
        Me.FormatItemList.Items.RemoveAt(Me.FormatItemList.SelectedIndex)
        isDeleted = False
        ' Rebinds the controls once to whatever selection remains after the delete.
        UpdateUI()
    End Sub
    Private Sub BarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Dim condition As New StyleFormatCondition
        condition.Condition = FormatConditionEnum.Expression
        Me.ExpressionGridView.FormatConditions.Add(condition)
        ' The count before refilling becomes the new entry's position: with 3 entries, index is 3
        ' and the appended expression condition is the 4th item after InitItems.
        Dim index As Integer = Me.FormatItemList.Items.Count
        InitItems()
        Me.FormatItemList.SelectedIndex = index
        ' Opens the expression editor at once for the new condition.
        EditExpression()
    End Sub

    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEdit1.CheckedChanged
        If Me.SelectedCondition Is Nothing OrElse isUpdateLocked Then
            Return
        End If
        Me.SelectedCondition.ApplyToRow = Me.checkEdit1.Checked
    End Sub

    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imageComboBoxEdit1.SelectedIndexChanged
        If Me.SelectedCondition Is Nothing OrElse isUpdateLocked Then
            Return
        End If
        ' TryCast yields Nothing when no column is chosen, which clears the condition's column.
        Dim col As GridColumn = TryCast(Me.imageComboBoxEdit1.EditValue, GridColumn)
        Me.SelectedCondition.Column = col
    End Sub

    Private Sub FrmExpression_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure while closing is written out by ExportExceptionToFile instead of
            ' propagating.
            ExportExceptionToFile(ex, Me)
        End Try
    End Sub

    Private Sub FrmExpression_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets the form see Escape in KeyDown even when a child control has focus.
        Me.KeyPreview = True
        InitItems()
        InitColumns()
        If Me.FormatItemList.Items.Count > 0 Then
            Me.FormatItemList.SelectedIndex = 0
        End If
        ' With nothing selected, the grid shows the Appearance of a condition that is never added
        ' to the view, so edits made there are not kept.
        If Me.SelectedCondition Is Nothing Then
            Dim newCondition As New StyleFormatCondition
            Me.propertyGrid1.Enabled = True
            Me.propertyGrid1.PropertyGrid.SelectedObject = newCondition.Appearance
            Me.panelControl1.Visible = True
        End If
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Me.Close()
    End Sub
End Class
