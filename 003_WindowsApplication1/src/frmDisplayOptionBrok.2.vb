' Declares part of a form class: grid and checked-combo controls, plus a default flag whose setter
' converts between Boolean and "Y"/"N" text.
Imports DevExpress.XtraEditors
Imports CCMService.Classes
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Partial Public Class frmDisplayOptionBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit

    Private Property IsPreviewKeyDown As Boolean

    Public Property IsDefault As Object
        Get
            Return mIsDefault
        End Get
        Set(value As Object)
            ' Each assignment swaps the representation: True stores "Y", "Y" stores True, False
            ' stores "N", and "N" stores False. Any other value leaves the stored value unchanged,
            ' and Nothing throws at this first Equals call.
            If value.Equals(True) Then
                mIsDefault = "Y"
            ElseIf value.Equals("Y") Then
                mIsDefault = True
            ElseIf value.Equals(False) Then
                mIsDefault = "N"
            ElseIf value.Equals("N") Then
                mIsDefault = False
            End If
        End Set
    End Property
End Class
