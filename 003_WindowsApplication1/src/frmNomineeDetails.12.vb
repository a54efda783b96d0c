' Runs when the CDSL share-count box is validated, and enables or disables the second and third
' nominee and guardian groups to match its value.
Option Compare Text

Imports TORVEDOR.ChannelFactory
Imports TORVEDOR.Clsdbutilities
Imports TORVEDOR.Clsgeneral
Imports TORVEDOR.ClsPhotocopyLedger
Imports TORVEDOR.Export
Imports TORVEDOR.FncCMGeneral
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ctxtcdslnomperofshares_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslnomperofshares.Validating
        ' A count of "0" while a second or third nominee first name is already typed is rejected:
        ' the box is cleared and the groups keep their current state.
        If ctxtcdslnomperofshares.Text.Trim = "0" And (ctxtcdsl2ndnomfirstname.Text.Trim <> "" Or ctxtcdsl3rdnomfirstname.Text.Trim <> "") Then
            Dim confirm = XtraMessageBox.Show("Cannot Enter Nominee Details Kindly Enter Number Of Share To Continue", "Account Desk", MessageBoxButtons.OK)
            ctxtcdslnomperofshares.Text = ""
        ElseIf ctxtcdslnomperofshares.Text.Trim = "0" Then
            ' A "0" with no nominee names locks all four groups.
            grpcdsl2ndNomineedet.Enabled = False
            grpcdsl2ndNmguardiandet.Enabled = False
            grpcdsl3rdNomineedet.Enabled = False
            grpcdsl3rdNmguardiandet.Enabled = False
        Else
            ' Any other text, including an empty box, opens both nominee groups but always leaves
            ' the guardian groups disabled.
            grpcdsl2ndNomineedet.Enabled = True
            grpcdsl2ndNmguardiandet.Enabled = False
            grpcdsl3rdNomineedet.Enabled = True
            grpcdsl3rdNmguardiandet.Enabled = False
        End If
    End Sub

End Class
