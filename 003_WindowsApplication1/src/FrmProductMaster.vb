' Declares the product master form, which sets the wait form before building its controls. It
' holds the data tables, helper objects and edit key that the class's other members share,
' declares the record navigation, save and batch events, and frees its component container when
' disposed.
Imports TORVEDOR
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private components As System.ComponentModel.IContainer

#Region "Layout Designer Code"
#End Region

    Dim LDToolBar As New LDToolBar 'Call the properies and functions of Toolbar
    Dim cdtGvVwProduct As New DataTable
    Dim cdtProductDetails As New DataTable
    Dim cobjcommonFun As New LDcommonFunctions
    Dim EditUniqId As String 'Primray key for saving
    Dim objclsMaster As New TORVEDOR.clsMasterother
    Dim cFormload_Complete As Boolean 'form completly loaded or not
    Public Event RecordAllClear As RecordAllClearEventHandler
    Public Event RecordHeaderSave As RecordHeaderSaveEventHandler
    Public Event RecordHeaderEdit As RecordHeaderEditEventHandler
    Public Event RecordFooterSave As RecordFooterSaveEventHandler
    Public Event RecordFooterEdit As RecordFooterEditEventHandler
    Public Event RecordFirst As RecordFirstEventHandler
    Public Event RecordPrevious As RecordPreviousEventHandler
    Public Event RecordNext As RecordNextEventHandler
    Public Event RecordLast As RecordLastEventHandler
    Public Event RecordBatchCreation As RecordBatchCreationEventHandler

    Public Sub New()
        ' Set before InitializeComponent, so it is applied before any designer control is created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container can be Nothing when the designer added no components, so the check avoids
        ' a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every call, including when disposing is False.
        MyBase.Dispose(disposing)
    End Sub
End Class
