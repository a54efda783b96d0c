' Declares the designer-managed part of this form: disposal of its component container, a layout
' item, a grid lookup editor with its grid view, and two private fields. Option Compare Text makes
' string comparisons in this file ignore case.
Option Compare Text
Option Explicit On
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container exists only when the designer added components, so the Nothing check
        ' avoids a null call; managed parts are released only when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs last, after the container is released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this class attach to this editor.
    ''' </summary>
    Friend WithEvents leDpId As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView

    Private mcFirm As String
    Private mbClose As Boolean
End Class
