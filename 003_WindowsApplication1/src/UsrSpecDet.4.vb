' Event handlers on this user control that turn input fields and grid behaviour on or off as the
' user edits. Most handlers do nothing while SpGDefault.UserID is empty, so changes made before a
' user is set leave the controls as they are. Option Compare Text makes the "Others" string tests
' case-insensitive.
Option Compare Text

Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwrejectiondetails_validaterow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwRejectionDetails.ValidateRow
        If SpGDefault.UserID = "" Then
            Exit Sub
        Else

            ' Once a row passes validation, the view is made editable and a new blank row is
            ' appended for the next entry.
            grVwRejectionDetails.OptionsBehavior.Editable = True

            grVwRejectionDetails.AddNewRow()


        End If
    End Sub

    Private Sub chkutipoaflag_CheckedChanged(sender As Object, e As EventArgs) Handles chkutipoaflag.CheckedChanged
        If SpGDefault.UserID = "" Then
            Exit Sub
        Else


            ' Each of these fields follows the checkbox: checking it enables them and unchecking
            ' it disables them.
            ctxtutipoaname.Enabled = chkutipoaflag.Checked
            ctxtutipoacontact.Enabled = chkutipoaflag.Checked
            ctxtutipoamobile.Enabled = chkutipoaflag.Checked
            ctxtutipoapan.Enabled = chkutipoaflag.Checked
            ddputipoadob.Enabled = chkutipoaflag.Checked
            ccboutipoarelation.Enabled = chkutipoaflag.Checked
            ctxtutipoaemailid.Enabled = chkutipoaflag.Checked
            ddputipoadate.Enabled = chkutipoaflag.Checked
            ctxtutipoaaddress1.Enabled = chkutipoaflag.Checked
            ctxtutipoaaddress2.Enabled = chkutipoaflag.Checked
            ctxtutipoaaddress3.Enabled = chkutipoaflag.Checked
            ctxtutipoafinalstatus.Enabled = chkutipoaflag.Checked
            ctxtutipoacity.Enabled = chkutipoaflag.Checked
            ctxtutipoastate.Enabled = chkutipoaflag.Checked
            ctxtutipoacountry.Enabled = chkutipoaflag.Checked
            ctxtutipoastdno.Enabled = chkutipoaflag.Checked
            ctxtutipoaisdno.Enabled = chkutipoaflag.Checked
            ctxtutipoabirthplace.Enabled = chkutipoaflag.Checked
            ctxtutipincode.Enabled = chkutipoaflag.Checked
            ' The other-relation box needs both the checkbox and the relation text "Others". Under
            ' text comparison, "others" also matches.
            ctxtutipoaOtherRelation.Enabled = chkutipoaflag.Checked AndAlso ccboutipoarelation.Text = "Others"
            ' Focus moves to the name box even when the fields have just been disabled.
            ctxtutipoaname.Focus()

        End If
    End Sub

    Private Sub chkutisuitabilitycheck_CheckedChanged(sender As Object, e As EventArgs) Handles chkutisuitabilitycheck.CheckedChanged

        If SpGDefault.UserID = "" Then
            Exit Sub
        Else

            ' Only the fully Checked state enables the rating. Unchecked and Indeterminate both
            ' disable it.
            If chkutisuitabilitycheck.CheckState = CheckState.Checked Then
                spnedutisutabilityrating.Enabled = True

            Else
                spnedutisutabilityrating.Enabled = False


            End If

        End If

    End Sub

    Private Sub ccboutipoarelation_Validated(sender As Object, e As EventArgs) Handles ccboutipoarelation.Validated
        If SpGDefault.UserID = "" Then
            Exit Sub
        Else


            ' The same "Others" rule as in the checkbox handler, applied again after the relation
            ' combo is validated.
            If ccboutipoarelation.Text = "Others" Then
                ctxtutipoaOtherRelation.Enabled = True

            Else

                ctxtutipoaOtherRelation.Enabled = False

            End If
        End If
    End Sub

    Private Sub grvwUTISAdetails_cellvaluechanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwUTISAdetails.CellValueChanging
        If e.Column.FieldName = "Select" Then
            ' This runs on CellValueChanging, so GetRowCellValue still returns the old Select
            ' value. That value is saved to RowValue before the new value is written at once. For
            ' example, changing Select from False to True stores False in RowValue. A DBNull old
            ' value skips both steps.
            If Not IsDBNull(grVwUTISAdetails.GetRowCellValue(e.RowHandle, "Select")) Then

                grVwUTISAdetails.SetRowCellValue(e.RowHandle, "RowValue", grVwUTISAdetails.GetRowCellValue(e.RowHandle, "Select"))

                grVwUTISAdetails.SetRowCellValue(e.RowHandle, "Select", e.Value)

            End If
        End If
    End Sub
End Class
