' Shows or hides a free-text "other relation" box for each of three nominees, based on the value
' left in that nominee's relation field. One Validating handler serves all three relation editors
' and tells them apart by control Name. Choosing Others unlocks and focuses the box, and any other
' value locks and clears it. Option Compare Text makes the Name and Others comparisons ignore
' case.
Option Compare Text
Imports CDSL2.SDHoldingService
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.XSource

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lecdslnomrelation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslnomrelation.Validating, lecdslshnomrelation.Validating, lecdslthnomrelation.Validating

        ' Sender is untyped, so Name and Text are looked up at run time; a sender matching none of
        ' the three names changes nothing.
        If sender.Name = "NomineeRelation1" Then
            If sender.Text = "Others" Then
                ctxtNomOtherRelation.ReadOnly = False
                ctxtNomOtherRelation.Enabled = True
                ' BeginInvoke posts the focus change to run after validation finishes, instead of
                ' moving focus inside the Validating event.
                BeginInvoke(New Action(Sub() ctxtNomOtherRelation.Focus()))
            Else
                ctxtNomOtherRelation.Enabled = False
                ctxtNomOtherRelation.ReadOnly = True
                ' Clearing the box means a custom relation typed earlier is not kept.
                ctxtNomOtherRelation.Text = ""
            End If
        End If


        If sender.Name = "NomineeRelation2" Then
            If sender.Text = "Others" Then
                ctxt2ndNomOtherRelation.ReadOnly = False
                ctxt2ndNomOtherRelation.Enabled = True
                BeginInvoke(New Action(Sub() ctxt2ndNomOtherRelation.Focus()))
            Else
                ctxt2ndNomOtherRelation.ReadOnly = True
                ctxt2ndNomOtherRelation.Enabled = False
                ctxt2ndNomOtherRelation.Text = ""
            End If
        End If


        If sender.Name = "NomineeRelation3" Then
            If sender.Text = "Others" Then
                ctxt3rdNomOtherRelation.ReadOnly = False
                ctxt3rdNomOtherRelation.Enabled = True
                BeginInvoke(New Action(Sub() ctxt3rdNomOtherRelation.Focus()))
            Else
                ctxt3rdNomOtherRelation.ReadOnly = True
                ctxt3rdNomOtherRelation.Enabled = False
                ctxt3rdNomOtherRelation.Text = ""
            End If
        End If

    End Sub

End Class
