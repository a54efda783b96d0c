' Holds the designer part of the upload documents form: it releases the form's component container
' when the form is disposed, and declares form-level state fields that every part of the partial
' class can use.
Imports CCMService.Entity
Imports CCMService.Model

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPdfViewer
Imports Chilkat
Imports System.Text.Encoding
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.XtraPrinting
Imports System.Runtime.InteropServices
Imports System.Collections.Generic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not during finalization, and only
        ' when the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form dispose runs in both cases, after the components are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Variable Declaration"
    Private IsExiting As Boolean
    Private mbattach As Boolean
    Public gcDocFileName As String = ""
    Public mbpicedited As Boolean = False


#End Region

End Class
