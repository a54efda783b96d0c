' Partial form class that holds this DevExpress form's shared state: a toolbar, a connection
' helper, three data tables, cursor-tracking values, two flags and five grid lookup editors, along
' with the constructor and disposal.
Imports System.Data.OracleClient
Imports clientlevel.clsClientAPI
Imports CCMService.Entity.GIPL
Imports LdSchil.PDF

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    Dim toolbar As LDToolBar = New LDToolBar
    Dim LDconnection As LDconnection = New LDconnection
    Dim gridData As DataTable = New DataTable
    Dim gridData_History As DataTable = New DataTable
    Dim dtRnt As DataTable = New DataTable
    Dim functionCalling As LDcommonFunctions = New LDcommonFunctions
    Dim cursorColumn As Integer = 0
    Dim cursorType As String = ""
    Dim isShown As Boolean = False
    Dim addFlag As Boolean = False

    ''' <summary>
    ''' Each lookup editor is created as its own instance along with the form, so settings on one do
    ''' not carry over to the others.
    ''' </summary>
    Dim riChangeStatus As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim riPublish_Web As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim riRemarks As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim riRtnChange As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim riGridlokup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Public Sub New()
        ' The WaitForm.Instance entry for this form is set before InitializeComponent builds the
        ' designer controls.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose call, where disposing is True, and
        ' only if the designer created it.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' The base call runs whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

End Class
