' When a configuration flag is on, this checks the code typed into one box and fills a second box
' with its category; any unknown code is cleared, reported and refocused.
Option Compare Text

Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports LdSchil.ConSchil
Imports CCMService.Entity
Imports ChilkatDotNet4
Imports DevExpress.XtraBars


Partial Public Class UsrUserDefined
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldlabelidentifier27_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtldlabelidentifier27.Validating
        ' The whole check runs only when this configuration entry holds the text "True"; otherwise
        ' any input is accepted.
        If oAplicacion.configuracionGeneral(16) = "True" Then
            ' Option Compare Text makes these comparisons case-insensitive, so " empsuper " also
            ' gives "AREA".
            If ctxtldlabelidentifier27.Text.Trim = "EMPSUPER" Then
                ctxtldlabelidentifier28.Text = "AREA"
            ElseIf ctxtldlabelidentifier27.Text.Trim = "EMPDEP" Then
                ctxtldlabelidentifier28.Text = "DEPR"
            ElseIf ctxtldlabelidentifier27.Text.Trim = "BP1319" Then
                ctxtldlabelidentifier28.Text = "DEPR"
            ElseIf ctxtldlabelidentifier27.Text.Trim = "BP1316" Then
                ctxtldlabelidentifier28.Text = "DEPR"
            ElseIf ctxtldlabelidentifier27.Text.Trim = "BP1361" Then
                ctxtldlabelidentifier28.Text = "DEPR"
            ElseIf ctxtldlabelidentifier27.Text.Trim = "BP1362" Then
                ctxtldlabelidentifier28.Text = "DEPR"
            Else
                ' e.Cancel is never set, so the Focus call below is what returns the cursor to the
                ' cleared box.
                ctxtldlabelidentifier27.Text = ""
                oAplicacion.MostrarMensaje("El código indicado no es válido.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                ctxtldlabelidentifier27.Focus()
            End If
        End If
    End Sub


End Class
