' Builds a combined name for each of up to three holders by joining first, middle and last name
' editors, choosing the holder from the text of the control that raised the event. The Enter
' handler maps "Sole", "1st Holder" and "2nd Holder" to the fh, sh and th groups, and the
' selection-change handler rebuilds the fh name when the sender's text is empty. Both handlers
' read sender.Text late-bound. Under Option Compare Text every string comparison here ignores
' case, so "sole" also matches "Sole".
Option Compare Text

Imports System.Net.Mail
Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Imports DevExpress.Spreadsheet
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' The editors form triples of first, middle and last name, one triple per prefix fh, sh and
    ''' th. The joined results go to ctxtldnameasperPAN, ctxtldshnameasperPAN and
    ''' ctxtldthnameasperPAN respectively.
    ''' </summary>
    Friend WithEvents ctxtfhfnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhmnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhlnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnameasperPAN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshfnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshmnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshlnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthfnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthmnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthlnameaspan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnameasperPAN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldshnameasperPAN As DevExpress.XtraEditors.TextEdit

    Private Sub ctxtldnameasperPAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Any sender text other than the three listed values leaves all three result editors
        ' unchanged.
        If sender.Text = "Sole" Then
            ' A blank middle name is skipped so only one space separates the parts: "A", "", "C"
            ' gives "A C", while "A", "B", "C" gives "A B C". Parts are trimmed first, so a middle
            ' name of only spaces counts as blank.
            If ctxtfhmnameaspan.Text.Trim = "" Then
                ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhlnameaspan.Text.Trim
            Else
                ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
            End If
        ElseIf sender.Text = "1st Holder" Then
            ' The same joining rule applies here, written to the sh result editor.
            If ctxtshmnameaspan.Text.Trim = "" Then
                ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshlnameaspan.Text.Trim
            Else
                ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
            End If
        ElseIf sender.Text = "2nd Holder" Then
            ' The same joining rule applies here, written to the th result editor.
            If ctxtthmnameaspan.Text.Trim = "" Then
                ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthlnameaspan.Text.Trim
            Else
                ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
            End If
        End If
    End Sub
    Private Sub ctxtdeclaration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' With an empty sender text, the fh triple is joined in one expression, and the IIf adds
        ' the second space only when the trimmed middle name is non-empty: "A", "", "C" becomes
        ' "A" & " " & "" & "" & "C", which is "A C".
        If sender.Text = "" Then
            ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
        ElseIf sender.Text = "" Then
            ctxtldnameasperPAN.Text = ctxtfhfnameaspan.Text.Trim & " " & ctxtfhmnameaspan.Text.Trim & IIf(ctxtfhmnameaspan.Text.Trim = "", "", " ") & ctxtfhlnameaspan.Text.Trim
        ElseIf sender.Text = "" Then
            ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
        ElseIf sender.Text = "" Then
            ctxtldshnameasperPAN.Text = ctxtshfnameaspan.Text.Trim & " " & ctxtshmnameaspan.Text.Trim & IIf(ctxtshmnameaspan.Text.Trim = "", "", " ") & ctxtshlnameaspan.Text.Trim
        ElseIf sender.Text = "" Then
            ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
        ElseIf sender.Text = "" Then
            ctxtldthnameasperPAN.Text = ctxtthfnameaspan.Text.Trim & " " & ctxtthmnameaspan.Text.Trim & IIf(ctxtthmnameaspan.Text.Trim = "", "", " ") & ctxtthlnameaspan.Text.Trim
        End If
    End Sub
End Class
