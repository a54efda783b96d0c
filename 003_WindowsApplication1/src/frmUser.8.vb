' Partial frmUser DevExpress form whose dispose releases designer components before the base form,
' plus two private fields; Option Compare Text makes this file's string comparisons
' case-insensitive.
Option Compare Text
Option Explicit On
Imports CCMBusinessLogic.clsBasicSetup
Imports CCMBusinessLogic.clsCommon
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports CCMBusinessLogic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization, and only
        ' when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, after the components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mCucat As String

    Private IsExiting As Boolean

End Class
