' Holds the designer half of an XtraForm implementing IMenuDetails, with form-level path,
' file-transfer, XML file and reject-count fields; Option Compare Text makes string comparisons
' here case-insensitive.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.IO
Imports System.Data.OleDb
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not during finalization, and
        ' skipped when none exist.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim ccmToolTip As CCMToolTipCtrl

    Dim fileTransfer As CCMFileTransfer
    Dim xmlFile As System.IO.FileInfo

    Dim lcRejectCount As String

#Region "Private File Variables"
    Dim mcfile As String
    Dim mcSourceFile As String
    Dim mcTargetFile As String
    Dim mcDoccumentdir As String

#End Region
#Region "Private Ctrl Variables"

#End Region
End Class
