Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices.Marshal
Imports TORVEDOR
Imports CCMService.Entity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Declaration for toolBar and other toolbar items"
    ''' <summary>
    ''' The field has the same name as its type; inside this class, LDToolBar refers to this
    ''' instance.
    ''' </summary>
    Private LDToolBar As New LDToolBar
    Private dtNo As New DataTable
    Private ldFun As New LDcommonFunctions
    Private strCommand As String
    Private blnShowAllColumns As Boolean
#End Region

#Region "Custome Class and Events"
    Public Event IitializeGridColumns()
    Public Event initializeFromDeclaration()
    Public Event MenuChangeCommand(ByVal strCmd As String)
    Public Event MenuChangeRecord(ByVal intID As Integer)
    Public Event RecordChanged()
    Public Event FormRefreshed()
#End Region

    Private intPartialCount As Int32
    Private strMenuId As String

    ''' <summary>
    ''' Builds the form hidden: a wait form is shown, the form is shown while its captions and
    ''' handlers are set up, then it is hidden again so the caller decides when to display it.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ''TO INDICATE PROGRESS IF ANY FORM OPERATION(EG. SAVE) TAKES TIME
        WaitForm.Instance.SetWaitForm(LDlang.cto(17), Me)
        'Add any initialization after the InitializeComponent() call.
        Me.Show()

        ' These two run while the form is visible, so its window handle and those of its controls
        ' already exist when they execute.
        InitializeFormLanguage()
        InitializeFormEventHandler()
        Me.Hide()
        ' Pairs with the SetWaitForm call above. Nothing here catches exceptions, so if either
        ' initializer throws, this line and Hide are skipped.
        WaitForm.Instance.HideWaitForm()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components, so it is only disposed when
        ' it exists; the base Dispose always runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
