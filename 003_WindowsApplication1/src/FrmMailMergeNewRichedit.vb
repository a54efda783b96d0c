' Partial form class that holds the mail-merge form's fields and its designer lifecycle: the
' constructor builds the controls, and Dispose releases them.
Imports DevExpress.Spreadsheet
Imports iTextSharp.text.pdf
Imports System.ComponentModel


Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Public and created empty with the form, so outside code can fill or read it.
    ''' </summary>
    Public loMailMergeDataset As New DataSet
    Dim WithEvents lotimernew As New Timer
    Dim ce2fa0ef1c5238a92f1e0304d2b8ea5d4 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim c857e337ac92afb0c448dd5bd5db061d3 As New OpenFileDialog
    Dim mcDataFileName As String = String.Empty
    Dim c6563fdfaf8e0a680584c79292e429b89 As Object = [Shared].frmTitle(5744797)
    Dim cc0d21d3e056e7bccc762ad5df613ab5f As String = String.Empty
    Dim c3a597bbd3b2c3bd6bceb83c159d1569c As String = ""
    Dim cb23293e4b10dccf7e39d7304a0cc6695 As String = [Shared].frmTitle(2134)

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, not during finalization, and
        ' only if the designer created one; the base call runs in every case.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
