Option Compare Text

Imports ZENSATROBrokEntity
Imports CCMService.Common.OperationInfo
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraPrinting


Imports DevExpress.XtraPrinting.BarCode

Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraEditors
Imports DevExpress.Office
Imports DevExpress.Office.Utils
Imports System.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraDataLayout.DataLayoutControl
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmDisplayJobBrok : Inherits FrmLdBase : Implements IZensatroOperation, IOperationRole

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' With this constructor pcJobBrok stays String.Empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetupForm()
    End Sub

    Public Sub New(ByVal pcJobBrok As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.pcJobBrok = pcJobBrok
        ' The job must be assigned before SetupForm runs so that setup sees it. Field initializers
        ' run before this body, so the empty default never overwrites it.
        SetupForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
    Public pcJobBrok As String = String.Empty
    Private ldMasterDet As New TORVEDOR.clsLdmasterdetails
End Class
