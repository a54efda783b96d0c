' Drives a user-maintenance form through a toolbar workflow. Private events for new, edit, save,
' cancel, undo and display are each routed to a handler that calls a user routine or a shared
' toolbar helper. mbisClickStatus holds the current toolbar mode: SaveSearch and UndoClick set it
' from helper results, and Cancel clears it. Starting a new user clears and defaults the fields,
' reloads the role grid, and fills both password boxes with the default password. The form owns
' the toolbar, resizing it with the form and disposing it on close.
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports System.ComponentModel.DataAnnotations
Imports CCMService.Entity
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.ComponentModel

Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Owned by this form. It is disposed in FormClosing and repositioned against pnlFooter
    ''' whenever the form size changes.
    ''' </summary>
    Private m_ToolBar As LDToolBar = New LDToolBar
    Private mdtFillDisplay As DataTable = New DataTable
    Private mdtFormFields As DataTable = New DataTable
    Private mdtUserRole As DataTable = New DataTable
    Private mdtRole As DataTable = New DataTable
    Private mdtModule As DataTable = New DataTable
    Private m_CommonFunctions As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Current toolbar mode. Cancel compares it with gcNewInformation and gcEditInformation, then
    ''' resets it to empty.
    ''' </summary>
    Dim mbisClickStatus As String = ""
    Private mstrPassword As String
    ''' <summary>
    ''' Computed once per form instance by modEncrypt.GetSystemPassword. The New handler copies it
    ''' into both password boxes.
    ''' </summary>
    Dim mstrDefaultPassword As String = modEncrypt.GetSystemPassword(9788989888)

    Private Event NewFocus As NewFocusEventHandler
    Private Event EnableControl As EnableControlEventHandler
    Private Event EditFocus As EditFocusEventHandler
    Private Event FillDisplayEvent As FillDisplayEventHandler
    Private Event SaveSearch As SaveSearchEventHandler
    Private Event SaveFocus As SaveFocusEventHandler
    Private Event UndoClick As UndoClickEventHandler
    Private Event Cancel As CancelEventHandler
    Private Event ButtonImageLoading As ButtonImageLoadingEventHandler
    Private ccb As DevExpress.XtraEditors.CheckEdit = New DevExpress.XtraEditors.CheckEdit()

    Private btag As Boolean = False
    Private m_StyleCommon As TORVEDOR.clsUtility = New TORVEDOR.clsUtility()
    Public Sub New()
        ' Sets the wait-dialog flag before the designer-generated controls are built.
        WaitForm.Instance.CreateWaitDialog = True
        InitializeComponent()
    End Sub

#Region " Local Events "


    Private Sub frmUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        m_ToolBar.Dispose()
    End Sub

    Private Sub frmUser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        InitializeUserForm()
    End Sub

    Private Sub frmUser_NewFocus(ByVal dr As DataRowView) Handles Me.NewFocus
        ' EditFocus makes the same EditControl call, so new and edit leave the user ID and
        ' password controls in the same state.
        m_StyleCommon.EditControl(1, Me, ctxtSetRolesUserID, ctxtPassword)
        Call ClearUserFields(dr)
        Call SetDefaultValues(dr)
        RefreshRoleGrid()
        ' A new user starts with password reset checked. Both password fields hold the same
        ' default text, so the re-entry matches.
        ccb.Checked = True
        chkResetPassword.Checked = True
        ctxtPassword.Text = mstrDefaultPassword
        ctxtReEnterPassword.Text = ctxtPassword.Text
    End Sub

    Private Sub frmUser_SaveFocus(ByVal gcSearch As String) Handles Me.SaveFocus
        ' The role grid is reloaded after saving so it shows what SaveUser stored.
        Call SaveUser()
        RefreshRoleGrid()
    End Sub

    Private Sub frmUser_EditFocus() Handles Me.EditFocus
        m_StyleCommon.EditControl(1, Me, ctxtSetRolesUserID, ctxtPassword)
        Call EditUser()
    End Sub

    Private Sub frmUser_EnableControl(ByVal tag As String) Handles Me.EnableControl
        Call EnableUserControls()
    End Sub

    Private Sub frmUser_Cancel() Handles Me.Cancel
        ' grConUser is disabled only when a new or edit action was under way. The mode is cleared
        ' in every case.
        If mbisClickStatus = gcNewInformation OrElse mbisClickStatus = gcEditInformation Then
            grConUser.Enabled = False
        End If
        mbisClickStatus = ""
    End Sub

    Private Sub frmUser_FillDisplayEvent(ByVal tag As String) Handles Me.FillDisplayEvent
        Call FillDisplayUser()
    End Sub

    Private Sub frmUser_SaveSearch(ByVal sender As LDToolBar, ByVal e As LDToolBar.SaveSearchEventArgs) Handles Me.SaveSearch
        ' The mode comes from the ClickStatus that the shared save-search helper returns.
        mbisClickStatus = ToolBarSaveSearch(Me, sender, e).ClickStatus
    End Sub

    Private Sub frmUser_UndoClick(ByVal sender As LDToolBar, ByVal e As LDToolBar.UndoClickEventArgs) Handles Me.UndoClick
        mbisClickStatus = ToolBarUndoClick(sender, e).ClickStatus
    End Sub

    Private Sub frmUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Key handling receives whether Save is enabled on the toolbar at that moment.
        ToolBarKeyDown(e, m_ToolBar.SaveButtonEnabled)
    End Sub

#End Region

    Private Sub frmUser_ButtonImageLoading(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BeforeLoadingControlImageEventArgs) Handles Me.ButtonImageLoading
        LoadButtonImage(e, imgCreateUser, ImageCollectionNew)
    End Sub

    Private Sub frmUser_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If m_ToolBar IsNot Nothing Then
            ResizeToolBar(m_ToolBar, pnlFooter)
        End If
    End Sub
End Class

Partial Public Class frmUser
    ''' <summary>
    ''' Pairs a user's role code, per the field comment, with that role's description.
    ''' </summary>
    Structure mstrUser
        Dim CUSERROLE As String       'CROLECODE
        Dim CROLEDESCRIPT As String
    End Structure
End Class
