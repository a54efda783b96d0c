' Adds to frmDisplayCarrybrok a default-flag property and two overrides that let the base class
' act first and then call objCarryBrok.CarryBrokClear.
Imports DevExpress.XtraEditors
Imports CCMService.Entity

Partial Public Class frmDisplayCarrybrok
    Inherits FrmLdBase
    Implements IOperationRole, IZensatroOperation

    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit

    Private Property IsPreviewKeyDown As Boolean

    ''' <summary>
    ''' Setting True stores "Y", False stores "N" and an empty string stores True; any other value
    ''' leaves mIsDefault unchanged.
    ''' </summary>
    Public Property IsDefault As Object
        Get
            Return mIsDefault
        End Get
        Set(value As Object)
            If value.Equals(True) Then
                mIsDefault = "Y"
            ElseIf value.Equals("") Then
                mIsDefault = True
            ElseIf value.Equals(False) Then
                mIsDefault = "N"
            ElseIf value.Equals("") Then
                mIsDefault = False
            End If
        End Set
    End Property

    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' The base operation runs before the clear, so CarryBrokClear always comes last.
        MyBase.CommonAfterOperation(grVwFirmDetails)
        objCarryBrok.CarryBrokClear()
    End Sub
    Public Overrides Sub ClearForm(e As KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' CarryBrokClear runs only when the args, cast to CcmKeyEventArgs, report that the user
        ' cleared the form.
        If CType(CObj(e), CcmKeyEventArgs).UserDidClearForm Then
            objCarryBrok.CarryBrokClear()
        End If

    End Sub


End Class
