' A DevExpress form whose constructor builds its controls and whose disposal releases the
' designer's component container; fields hold a flag, a dataset and two check-box editor items.
Imports DevExpress.XtraEditors.Repository
Partial Public Class FrmMailMergeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim globalOpened As Boolean = False
    Dim DsMainELetter As New DataSet
    Dim RICheckEdit2 As New RepositoryItemCheckEdit
    Dim RICheckEdit as new RepositoryItemCheckEdit

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is only disposed when it exists; base disposal runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
