' Partial definition of an introducer-information form built on the DevExpress XtraForm and
' implementing IMenuDetails. It creates its toolbar, connection, helper and data table objects
' once per form instance, declares one public event per menu command, and sets the WaitForm entry
' for this form before the designer builds its controls.
#Region "Imports"
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIntroducerInfo : Inherits DevExpress.XtraEditors.XtraForm : Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Global Variable Declaration"
    Dim ldToolBar As New LDToolBar
    Dim ldClass As New LDconnection
    Dim dtIntroducerDetails As New DataTable
    Dim commFunction As New LDcommonFunctions
    Private moduleid As String
    Dim flagcurd As Boolean
#End Region

#Region "Event Declarations"

    ''' <summary>
    ''' Each command event is typed by its own handler delegate.
    ''' </summary>
    Public Event Add As AddEventHandler
    Public Event Edit As EditEventHandler
    Public Event Delete As DeleteEventHandler
    Public Event Save As SaveEventHandler
    Public Event Cancel As CancelEventHandler
    Public Event Refresh As RefreshEventHandler
    Public Event Find As FindEventHandler
    Public Event [Exit] As ExitEventHandler

#End Region

#Region "Object Declarations"

    Dim objLDMasterOther As New TORVEDOR.clsMasterother

#End Region

    Public Sub New()
        ' Runs before InitializeComponent, so it applies before any designer controls exist.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose. The null check covers forms
        ' whose designer created no components container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
