' Part of an XtraForm class that creates its helper objects and a data table as fields, sets the
' wait form for this form before building the designer controls, and releases designer components
' when disposed.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports System
Imports System.Collections.Generic
Imports System.Net.Mail
Imports System.IO.Compression
Imports System.Windows.Forms
Imports Oracle.ManagedDataAccess.Client

Partial Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Fields & Constructor"

    Private lo_lr_idb As New LDToolBar
    Private dtdata As New DataTable 'instance of datatable
    Private objCommon As New LDcommonFunctions

    Public Sub New()

        ' This is set before InitializeComponent, so it applies while the controls are being
        ' built.
        WaitForm.Instance("", Me) = True

        InitializeComponent()

    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing if the designer added none, and it is released only on an
        ' explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
