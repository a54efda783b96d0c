' Part of an employee form built on the DevExpress XtraForm that implements IMenuDetails, holding
' designer-style disposal and two private fields; Option Compare Text makes string comparisons
' with = and Like in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Data
Imports Microsoft.VisualBasic
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only dispose the component container on an explicit Dispose call, since disposing is
        ' False during finalization, and skip it when no designer components were created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mCucat As String
    Private mbFormClose As Boolean
End Class
