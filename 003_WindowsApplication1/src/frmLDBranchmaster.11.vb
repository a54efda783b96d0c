Option Compare Text

Imports DevExpress.XtraEditors

Imports System
Imports DevExpress.Utils.Frames

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False when called from the finalizer, and managed objects must not
        ' be touched then. components stays Nothing when the designer added no container-owned
        ' parts, so the check avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths, even when components is Nothing, so the base form always
        ' releases its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl

#Region "Private and Friend Declarations"
    ''' <summary>
    ''' Option Compare Text makes string comparisons with = in this file case-insensitive. Other
    ''' partial files of this class follow their own Option Compare setting.
    ''' </summary>
    Private mcUact As String               ' Variable to store the user action
#End Region

    ''' <summary>
    ''' This is False until something sets it.
    ''' </summary>
    Private IsExiting As Boolean

#Region "Toolbar Events"

#End Region
End Class
