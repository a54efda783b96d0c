' Opens the compliance report letter's email form after a notice box, showing it only when strPath
' exists on disk; any exception goes to AddLogFile.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Path checked before the email dialog opens; Dir returns an empty string when nothing exists
    ''' there.
    ''' </summary>
    Dim strPath As String

    Private Sub btnEmail_Click()
        Try
            Using m_objEmailDisplay As New frmEmailDisplay
            m_objEmailDisplay.Text = "Compliance Report Letter"
            m_objEmailDisplay.StartPosition = FormStartPosition.Manual
            ' A quarter of this form's size is added to its position, so an 800-wide form at X=100
            ' places the dialog at X=300.
            m_objEmailDisplay.Location = New System.Drawing.Point(Me.Location.X + Me.Width / 4, Me.Location.Y + Me.Height / 4)
            Dim result As DialogResult = XtraMessageBox.Show(Me, "Upon clicking 'OK', you'll be redirected to the email generation page." & vbCrLf &
                               "Please note: If the email body needs to be adjusted, return to the document editor to revise the content before sending the email.",
                               "Email Confirmation - " & Me.Text, MessageBoxButtons.OK)


            If Dir(strPath, vbDirectory) <> "" Then
                Dim resultmail As DialogResult = m_objEmailDisplay.ShowDialog()
            End If
            End Using

            ' Runs once Using has disposed the email form, whether or not the dialog was shown.
            btnEmail.Enabled = True
        Catch ex As Exception
            AddLogFile(ex, Me)
        End Try
    End Sub

End Class
