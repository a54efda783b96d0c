' Blocks closing unless an exit flag is set, and on load positions the form, opens the selection
' tab, disables action buttons and other controls, maps a grid checkbox to decimal 1 or 0, and
' fills the field list.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Form Closing "
    Private Sub frmLDGlobalmodification_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled unless IsExiting is True, and SetWorkingSet runs only on that
        ' exiting path.
        If IsExiting = False Then
            e.Cancel = True
        Else
            Call SetWorkingSet()
        End If
    End Sub
#End Region


#Region "Page Load"
    Private Sub frmLDGlobalmodification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Call LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            tbpage.SelectedTabPage = tbpageselectioncriteria
            leldfirmname.Enabled = True
            cboOption.SelectedIndex = 0
            leldfirmname.Focus()
            cmdImportClientList.Enabled = False
            cmdsave.Enabled = False
            cmdExcel.Enabled = False
            ' Checked maps to 1D, while unchecked, grayed and null all read as 0D.
            With repochk
                .ValueChecked = 1D
                .ValueGrayed = 0D
                .ValueUnchecked = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
            End With
            ' If any step before reenabling throws, the field list stays disabled.
            leFieldList.Enabled = False
            Call Disablecontrols()
            Call clearcontrol()
            Call FillFieldList()
            leFieldList.Enabled = True
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

End Class
