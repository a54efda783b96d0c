' Declares the designer half of a DevExpress XtraForm: layout groups, lookup editors, buttons,
' check boxes and a client grid with its view, plus the state fields the rest of the form shares.
' The constructor sets a WaitForm entry for this form, builds the controls through
' InitializeComponent and then blanks the selected-count label. Shared fields hold one connection
' object and SQL credential strings for every instance of the form, while the other fields belong
' to each instance. Dispose releases the designer container before handing off to the base form.
Imports clientlevel
Imports TORVEDOR
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.XtraEditors
Imports CCMService.Entity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds components the designer registers; Dispose frees it only when it was actually created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to these controls, and assigning a new
    ''' object to one of these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LookUpEdit3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents txtStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgComRptLet As DevExpress.Utils.ImageCollection
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtDatebefore As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leoption As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutDatebefore As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdsms As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdexit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdexcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdmail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdrefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents chkselectall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkcboclientstatus As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconclient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwclient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblselectedcount1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdWhatsApp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkincludeprevyear As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Zone, ZoneRoute, Group and exportlocation stay Nothing until assigned, unlike the string
    ''' fields initialised to an empty string.
    ''' </summary>
    Dim mbflag As Boolean
    Dim oLDcommon As New LDcommonFunctions
    Dim Zone As String
    Dim ZoneRoute As String
    Dim clientcode As String = ""
    Dim Bdonum As String = ""
    Dim Group As String
    Dim Branch As String = ""
    Dim mcuser_code As String = ""
    ''' <summary>
    ''' Shared, so a single value exists for all open instances of this form, and a write from one
    ''' instance is seen by the others.
    ''' </summary>
    Public Shared mncommonclientnumber As Integer
    Public tcSqlsource As String = ""
    Dim exportlocation As String
    Public lold As String
    Dim mcclientcodes As String = ""
    ''' <summary>
    ''' Created as a field initialiser, so each form instance gets its own repository item before
    ''' the constructor body runs.
    ''' </summary>
    Dim RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim clsclientmaster As New TORVEDOR.clsClientMaster
    Dim clsldmasterdetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Built once, when the class is first used, and then reused by every instance together with
    ''' the shared credential strings below.
    ''' </summary>
    Public Shared oLdcon As New clientlevel.Cliole
    Public Shared tcSqluser As String = ""
    Public Shared tcSQlpassword As String = ""

    Public Sub New()
        ' Runs before InitializeComponent, so the WaitForm entry is set while none of the designer
        ' controls exist yet.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
        ' Must follow InitializeComponent, because the label field is still Nothing before that
        ' call and setting its Text would throw.
        lblselectedcount1.Text = ""
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalisation, and managed objects such as
        ' the container are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called on both paths so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
