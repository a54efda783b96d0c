' Colours a target control and a chosen option blue, captions the target with the field picked in
' leFieldList, and shows the option. Choosing rbFieldValue then calls SetLimit to cap input length
' by that field's EditValue, while choosing rbImportFile reveals the import-file controls. Option
' Compare Text makes the string tests below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SelectOption(ByVal target As Object, ByVal item As Object)
        Try
            target.ForeColor = Color.Blue
            ' Both operands of And are evaluated, and Name is resolved at runtime because item is
            ' Object.
            If leFieldList.Text = "Num Allottee" And item.Name = "rbFieldValue" Then
                target.Caption = "Allottee No."
            Else
                target.Caption = leFieldList.Text
            End If
            item.ForeColor = Color.Blue
            item.Visible = True

            If item.Name = "rbFieldValue" Then
                Call SetLimit()
            End If

            If item.Name = "rbImportFile" Then
                item.ForeColor = Color.Black
                item.Visible = True
                lblImportFile.Visible = True
                btnImportFile.Visible = True
                grConImportData.Visible = True
                hylnkSampleFile.Visible = True
            End If
        Catch ex As Exception
            Call ErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub SetLimit()
        Try
            ' EditValue 45 gives MaxLength 10, an unlisted value keeps the previous limit, and the
            ' mask from case 11 is never cleared.
            Select Case leFieldList.EditValue
                Case 2
                    ctrlTextEdit1.Properties.MaxLength = 2
                Case 3
                    ctrlTextEdit1.Properties.MaxLength = 10
                Case 4, 45
                    ctrlTextEdit1.Properties.MaxLength = 10
                Case 6, 9, 10
                    ctrlTextEdit1.Properties.MaxLength = 1
                Case 11
                    ctrlTextEdit1.Properties.MaxLength = 2
                    ctrlTextEdit1.Properties.Mask.EditMask = "D"
            End Select


        Catch ex As Exception
            Call ErrorMessage(ex, Me)
        End Try
    End Sub

End Class
