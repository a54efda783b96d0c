' Validation for the CDSL power-of-attorney fields, active only when a POA search class is set.
' One handler rejects an operational account flag unless the GPA/BPA flag names a GPA or BPA
' holder. The other copies the chosen DP and client ids into shared fields and, in Edit mode,
' refreshes the grids.
Option Compare Text
Option Strict Off
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtcdslpoagpabpaflag_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslpoagpabpaflag.Validating
        Try
            If gobjCDSLPOA.gstrCDSLPOASearchClass = "" Then Exit Sub
            If ctxtcdslpoaoperatoracflag.Text <> "" Then
                ' Option Compare Text makes these comparisons case-insensitive, so "gpa holder"
                ' also passes.
                If ctxtcdslpoagpabpaflag.Text <> "GPA Holder" And ctxtcdslpoagpabpaflag.Text <> "BPA Holder" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Operational Account Flag is only for GPA/BPA Holder" + vbCrLf + "Press Cancel to enter data in the required field.", "Solvolin CCM")
                    e.Cancel = True
                    ctxtcdslpoaoperatoracflag.Focus()
                End If
            End If

        Catch ex As Exception
            ' Errors here are only reported; unlike the DP id handler, validation is not
            ' cancelled.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub lecdsldpid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdsldpid.Validating
        Try
            If gobjCDSLPOA.gstrCDSLPOASearchClass = "" Then Exit Sub
            ' DP id comes from the lookup's value and client id from its displayed text. Both must
            ' be numeric, or the cast throws, ErrorHandler reports it and validation is cancelled.
            gintcdslpoaDPId = CInt(lecdsldpid.EditValue.ToString.Trim)
            gintcdslpoaClientId = CLng(lecdsldpid.Text.ToString.Trim)
            ' Runs after both ids are stored, and only in Edit mode.
            If gobjCDSLPOA.gstrCDSLPOASearchClass = "Edit" Then gobjCDSLPOA.setCDSLGrids("FillEmployeeDetails")
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
            e.Cancel = True
        End Try
    End Sub

End Class
