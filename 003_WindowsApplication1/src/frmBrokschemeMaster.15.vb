' Declares the designer-managed part of the form: it disposes the form's component list and holds
' the form-level fields. Option Compare Text makes string comparisons in this file ignore letter
' case.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is released only on an explicit Dispose call and only if it exists.
        ' On finalization, disposing is False, so managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so that the form is torn down after its components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim loldBenID As DataTable
    Dim movalidate As clsValidate

    Dim mcUact As String
    Dim tnMaxColumns As Integer
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean

    Dim mclstatus As Char

    Dim mcclientstatus As String
    Dim mcfirmcode As String
    Dim mnNewCommonClientnumber, mncomclnumber As Integer

    Dim mcfirm As String
    Dim mcformstatus As String
    Dim mnaccounttype As Integer
    Dim mcfirmother As String
    Dim mfilelddp As String
    Dim lcSchemecode As String

    Dim mcSchemecode As String

    Dim mfilejob, mfiledel, mfileturn, mfileextra As String

    Dim mFileProduct As String

End Class
