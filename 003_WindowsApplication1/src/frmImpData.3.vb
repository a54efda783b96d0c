' Pressing Escape asks for confirmation, then clears the grid's data, re-enables the ledpcode
' editor and resets the toolbar so that Add is disabled and every other captioned item is enabled.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.ServiceModel
Imports CCMService.Common
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CCMService.Entity

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmImpData_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to clear the data entered?", "Warning.!! " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    grConMain.DataSource = Nothing
                    ledpcode.Enabled = True

                    ' Items whose caption is blank or only spaces are left as they are; because of
                    ' Option Compare Text, the "Add" match ignores case, so a caption of "ADD" is
                    ' disabled too.
                    For Each i As Object In BarManagerImpdata.Items
                        If Not (i.Caption.Trim = "") Then
                            If i.Caption = "Add" Then
                                i.Enabled = False
                            Else
                                i.Enabled = True
                            End If
                        End If
                    Next
                    ChangeLanguage()
                    Me.Cursor = Cursors.Arrow
                End If

            End If
        Catch ex As Exception
            ' Any exception from clearing or resetting is passed to CC.ErrEditing.ExMessage with
            ' this form.
            CC.ErrEditing.ExMessage(ex, Me)
        End Try

    End Sub
End Class
