' Filters typing in three account-number editors, keeping a key only when a custom validation rule
' accepts it against the rule text held in that editor's Properties.Tag.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports System.Math
Imports System
Imports GarmeLio.COMMONFUNCTION
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub ctxtldbankacno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtldbankacno.KeyPress, ctxtcdslacno.KeyPress, ctxtnsdlacno.KeyPress
        Try
            Dim oClsValidate As New clsValidate.CustomValidationRule
            ' Properties is reached by late binding on sender, so each handled control must expose
            ' Properties.Tag.
            Dim breturnResult As Boolean = oClsValidate.Validate(CType(sender, Control), e.KeyChar, CStr(sender.Properties.Tag), "", False)
            If breturnResult = False Then
                ' Replacing the character with Chr(0) drops the rejected key.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            Call CommonException(ex, Me)
        End Try
    End Sub

End Class
