' Partial designer form class that holds the form's state fields and declares its toolbar-style
' events; the constructor processes pending window messages and sets the WaitForm flag before
' building the controls, and Dispose releases the designer's component container.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSIPclientDetails
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim mdtComplaintInputs As New DataTable
    Dim mLDToolBar As New LDToolBar

    Dim mLDcommonFunctions As New LDcommonFunctions
    Dim mIsValid As Boolean
    Dim misvalidScript As Boolean

    Public Event NewItemClick As NewItemClickEventHandler
    Public Event SaveItemClick As SaveItemClickEventHandler
    Public Event EditItemClick As EditItemClickEventHandler
    Public Event DeleteItemClick As DeleteItemClickEventHandler
    Public Event PrintItemClick As PrintItemClickEventHandler
    Public Event RefreshItemClick As RefreshItemClickEventHandler
    Public Event AuthorizeItemClick As AuthorizeItemClickEventHandler
    Public Event CloseItemClick As CloseItemClickEventHandler

    Dim mValidate As New clsValidate
    Public mcfirmnumber As String
    Public mcowncode As String
    Dim mstrCoumn As String
    ''' <summary>
    ''' These strings start as empty strings rather than Nothing, so string operations on them
    ''' before assignment do not hit a null reference.
    ''' </summary>
    Dim mstrFillDate As String = ""
    Dim mstrUcccode As String = ""
    Dim mstrBranchcode As String = ""
    Dim mstrMembercode As String = ""

#Region "Form Events"

    Public Sub New()
        ' Pending window messages are handled first, then the WaitForm flag for this form is set
        ' before InitializeComponent builds the controls.
        System.Windows.Forms.Application.DoEvents()
        WaitForm.Instance(Me) = True
        InitializeComponent()
    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, and only if the container
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are freed even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
