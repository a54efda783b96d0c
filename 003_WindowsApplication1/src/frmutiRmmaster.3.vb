' A form for browsing master records: on load it builds the toolbar, fills the grid and, when rows
' exist, shows the first row's details in the text boxes and vertical grid with editing turned
' off. Toolbar actions go through private Click events, and Escape raises the cancel one. Closing
' is refused until bCanCloseWithoutSaving is set. Option Compare Text makes string comparisons
' such as the bar-tag test ignore case.
Option Compare Text
Imports CCMService.Common
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports TORVEDOR.LDadoNetTable
Imports CCMService.Authentication
Imports TORVEDOR.LDUserAuthentication
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid.Utils
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Dim LDTB As LDToolBar
    Dim dtUTilityMaster As DataTable
    Dim commonFuncs As LDcommonFunctions
    Dim lsCaption As String
    Private Event ClickSave As ClickSaveEventHandler
    Private Event ClickDelete As ClickDeleteEventHandler
    Private Event ClickCancel As ClickCancelEventHandler
    Private Event ClickEdit As ClickEditEventHandler
    Private Event ClickClose As ClickCloseEventHandler
    Private Event ClickFind As ClickFindEventHandler
    Private Event ClickFirst As ClickFirstEventHandler
    Private Event ClickLast As ClickLastEventHandler
    Private Event ClickNext As ClickNextEventHandler
    ''' <summary>
    ''' Starts False, so every close attempt is cancelled until other code sets this to True.
    ''' </summary>
    Private bCanCloseWithoutSaving As Boolean

    Private Sub FrmutiRmmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not bCanCloseWithoutSaving Then e.Cancel = True
    End Sub
    Private Sub frmMasterForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The cancel caption is stored in lsCaption before ClickCancel is raised, so handlers can
        ' read which action fired.
        If e.KeyChar = Convert.ToChar(Keys.Escape) Then lsCaption = LoadResString(VTQCMsgCancel) : RaiseEvent ClickCancel()
    End Sub
    Private Sub frmMasterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        commonFuncs.LD_DisableCloseButton(Me.Handle)
        ' Space closes the date editors' drop-downs.
        dtxtJoiningDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        dtxtRelievingdate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim arrlstBrs As New ArrayList
            With arrlstBrs
                .Add(LoadResString(VTQCMsgSave))
                .Add(LoadResString(VTQCMsgDelete))
                .Add(LoadResString(VTQCMsgEdit))
                .Add(LoadResString(VTQCMsgCancel))
                .Add(LoadResString(VTQCMsgclose))
                .Add(LoadResString(VTQCMsgFind))
                .Add(LoadResString(VTQCMsgFirst))
                .Add(LoadResString(VTQCMsgLast))
            End With
            LDTB.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, arrlstBrs)
            ' The grid is filled before dtUTilityMaster's row count is tested below.
            FillGridViewRMmaster()
            Me.GrVwRmMaster.ColumnPanelRowHeight = 30
            If dtUTilityMaster.Rows.Count > 0 Then
                ' The first column of the first row is passed as the key of the record to show.
                fnFillValuesinTextbox(dtUTilityMaster.Rows(0)(0).ToString())
                fnFillVerticalGridDetails()
            End If
            ' Fields start read-only until an edit action re-enables them.
            commonFuncs.LD_EnableChange(Me, False)
            For Each ba As Object In brMainMenu.Items
                ' Because of Option Compare Text, a tag that differs only in case still counts as
                ' a match and is hidden.
                If ba.Tag = LoadResString(C1ChangemmBarTag) Then
                    ba.Visible = False
                Else
                    ba.Visible = True
                End If
            Next
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
