' Handles this form's toolbar. Each bar item click is raised as a form event, and the handlers
' below answer New, Browse, Approve, Edit, Close and Refresh. The handlers share the mode in
' pcUsage and the loaded table dtblSubProdMast. They also share two helper objects, which clear
' the controls, switch editing on or off and set which toolbar buttons are enabled. Approve sends
' the on-screen values to a remote authorize procedure; if the reply starts with OK, it reloads
' the grid through FillGrid and shows the first row through FillDisplay. Option Compare Text makes
' string comparisons in this file ignore case, which affects the Select Case on item names and the
' Tag tests.
Option Compare Text

Imports System.ServiceModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmSubProductMaster
    Inherits XtraForm

    Dim ObjToolbar As LDToolBar
    ''' <summary>
    ''' Loaded sub product rows; Edit and Approve stop when it has no rows, and Approve and Refresh
    ''' use column 0 of row 0 as the key passed to FillDisplay.
    ''' </summary>
    Dim dtblSubProdMast As DataTable
    Dim lObjLDCommonFun As LDcommonFunctions
    ''' <summary>
    ''' Current mode (create, modify, authorize or refresh), set by whichever handler ran last.
    ''' </summary>
    Dim pcUsage As String
    ''' <summary>
    ''' Set to True only by the close handler, just before the form disposes itself.
    ''' </summary>
    Dim pbFlagToCloseForm As Boolean
    Dim objclsCMMaster As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Routes by the clicked item's Name; a name not listed does nothing. RaiseEvent runs the
    ''' handlers synchronously, so an exception thrown in a handler lands in this Try and is shown
    ''' to the user.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "brnCloseForm"
                    RaiseEvent ImCloseFormButtonClick()
                Case "Edit"
                    RaiseEvent ImEditButtonClick()
                Case "Refresh"
                    RaiseEvent ImRefreshButtonClick()
                Case "Save"
                    RaiseEvent ImSaveButtonClick()
                Case "Delete"
                    RaiseEvent ImDeleteButtonClick()
                Case "brnNew"
                    RaiseEvent ImNewButtonClick()
                Case "brnPrint"
                    RaiseEvent ImPrintButtonClick()
                Case "brnBrowse"
                    RaiseEvent ImBrowseButtonClick()
                Case "brnApprove"
                    RaiseEvent ImApproveButtonClick()
            End Select
        Catch ex As Exception
            Call ShowExceptionMessage(ex, Me)
        End Try
    End Sub

    Private Sub FrmSubProductMaster_ImNewButtonClick() Handles Me.ImNewButtonClick
        Const lcFuncName As String = "brnNew_ItemClick"
        ' Stops silently if the user lacks the View right for this function name.
        If LD_CheckUserRights(lcFuncName, LDCOMMON.UserMenuRights.View) = False Then Exit Sub

        Call lObjLDCommonFun.LD_ClearControls(Me)
        pcUsage = LDCOMMON.usage.create
        Call lObjLDCommonFun.LD_EnableChange(Me, True)
        ' The loop below runs after the toolbar helper, so items tagged Save or Delete end up
        ' disabled whatever the helper set.
        Call ObjToolbar.LD_EnableDisableToolBar(brMainMenu, "New")

        Dim lObjTag As Object
        For Each lObjTag In brMainMenu.Items
            If lObjTag.Tag = "Save" Or lObjTag.Tag = "Delete" Then
                lObjTag.Enabled = False
            End If
        Next

        ' Navigation and the product name stay locked while a new record is typed; focus then goes
        ' to the code field.
        DNFillDisplay.Enabled = False
        ctxtProductName.Enabled = False
        dtxtEndDate.Text = ""
        dtxtEndDate.Text = ""
        ctxtSubProductcode.Focus()
    End Sub

    Private Sub FrmSubProductMaster_ImBrowseButtonClick() Handles Me.ImBrowseButtonClick

        ' Using disposes the browse form on every exit path, including the early Exit Sub.
        Using frmBrow As New FrmCommonBrowse
        Dim lcQry As String

        lcQry = objclsCMMaster.getSubProductMaster(LDCOMMON.GCGRPCODE, 3, "", LDCOMMON.GCLOCCODE)

        With frmBrow
            .pcBrowFormCap = "SubProduct Master Browse"
            .pcColWidth = "0-1,1-150,2-300,3-100,4-100"
            .pcBrowQuery = lcQry
            .pcBrowseInputString = "Enter the Sub ProductCode/SubProductName"


            Dim lcResult As DialogResult = .ShowDialog(Me)
            ' An empty return string means no row was picked, so nothing on the form changes.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            Else

                FillDisplay(frmBrow.pcBrowRetString)
                ' The navigator and the grid focus are both moved to the position the browser
                ' returns, so they point at the same row that FillDisplay loaded.
                DNFillDisplay.Position = .pnNetPosition
                grVwSubProduct.FocusedRowHandle = .pnNetPosition

            End If
        End With
        End Using
    End Sub

    Private Sub FrmSubProductMaster_ImApproveButtonClick() Handles Me.ImApproveButtonClick
        Const lcFuncName As String = "Approve"
        Dim lcResult As DialogResult
        If LD_CheckUserRights(lcFuncName, LDCOMMON.UserMenuRights.View) = False Then Exit Sub
        ' With no rows loaded, the user sees the mstrRecDelete message and no request is sent.
        If dtblSubProdMast.Rows.Count = 0 Then
            lcResult = XtraMessageBox.Show(MessageString.mstrRecDelete, MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        lcResult = XtraMessageBox.Show(MessageString.mstrApprove, MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.YesNo)
        If lcResult = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            WaitForm.Instance.Visible = True
            pcUsage = LDCOMMON.usage.authorize
            ' The first entry is "Query"; each later entry joins a field name to its trimmed value
            ' with no separator, e.g. code ABC gives "SubProductCodeABC".
            Dim lclsArrObject As New ArrayList
            With lclsArrObject
                .Add("Query")

                .Add("Usage" & pcUsage)
                .Add("SubProductCode" & Me.ctxtSubProductcode.Text.Trim)
                .Add("SubProductName" & Me.ctxtSubProductName.Text.Trim)

                .Add("ProductCode" & Me.leProductCode.Text.Trim)
                .Add("StartDate" & Me.dtxtStartDate.Text.Trim)
                .Add("EndDate" & Me.dtxtEndDate.Text.Trim)
                .Add("ApprovedBy" & Me.ctxtApprovedBy.Text.Trim)
                .Add("Remarks" & Me.ctxtRemarks.Text.Trim)


            End With
            ' Runs synchronously; the wait form stays visible until the reply comes back.
            Dim lcErrMsg As String = LD_ServiceConnection.LD_InvokeService("SP_Authorize_LDDESCOMMON", lclsArrObject, LD_ServiceConnection.LD_Operation.mOpnQueryExec, SQLDB.mPlaneText)

            WaitForm.Instance.Visible = False

            ' The reply is split into rows. When its first two characters are not OK, the first
            ' row minus its two-character prefix is shown, e.g. "ERDuplicate" shows "Duplicate".
            Dim lastr() As String = Split(lcErrMsg, LDCOMMON.Delimiters.mRowDelimiter)
            If Not lcErrMsg.Substring(0, 2) = "OK" Then
                lcResult = XtraMessageBox.Show(lastr(0).Substring(2), MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                lclsArrObject.Clear()
                Call FillGrid()

                If pcUsage = LDCOMMON.usage.authorize Then
                    lcResult = XtraMessageBox.Show(MessageString.mstrProductMasterAuth, MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.OK)
                End If

                ' After a successful approve, the form goes back to browse state: Refresh toolbar
                ' layout, cleared and locked controls.
                ObjToolbar.LD_EnableDisableToolBar(brMainMenu, "Refresh")
                Call lObjLDCommonFun.LD_ClearControls(Me)
                Call lObjLDCommonFun.LD_EnableChange(Me, False)

                ' Shows the first reloaded row if any exist; otherwise the grid is unbound so it
                ' shows nothing.
                If dtblSubProdMast.Rows.Count <> 0 Then
                    Call FillDisplay(dtblSubProdMast.Rows(0).Item(0).ToString)
                    Call EnableNavigationControls()
                    DNFillDisplay.Enabled = True
                Else
                    grConSubProduct.DataSource = Nothing
                End If
            End If

        End If

    End Sub
    Private Sub FrmSubProductMaster_ImEditButtonClick() Handles Me.ImEditButtonClick
        Const lcFuncName As String = "brnEdit_ItemClick"
        If LD_CheckUserRights(lcFuncName, LDCOMMON.UserMenuRights.View) = False Then Exit Sub

        ' Editing needs at least one loaded row; otherwise the mstrRecDelete message is shown.
        If dtblSubProdMast.Rows.Count > 0 Then
            pcUsage = LDCOMMON.usage.modify
            Call lObjLDCommonFun.LD_EnableChange(Me, True)
            Call ObjToolbar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            Dim lObjTag As Object
            For Each lObjTag In brMainMenu.Items
                If lObjTag.Tag = "Save" Or lObjTag.Tag = "Delete" Then
                    lObjTag.Enabled = False
                End If
            Next
            ' The code field is locked in modify mode so the key of the record cannot change, and
            ' navigation is off so the record cannot change mid-edit.
            ctxtSubProductcode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtSubProductName.Focus()
        Else
            Dim lcResult As DialogResult = XtraMessageBox.Show(MessageString.mstrRecDelete, MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub FrmSubProductMaster_ImCloseFormButtonClick() Handles Me.ImCloseFormButtonClick
        ' Only a Yes answer closes; No leaves the form and its data as they are.
        If XtraMessageBox.Show(MessageString.mstrCloseForm, MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pbFlagToCloseForm = True

            ' Re-enables five menu items on the default frmMenu instance before the form goes
            ' away.
            Dim lfrmMenu As frmMenu = My.Forms.frmMenu
            lfrmMenu.mnucompparameter.Enabled = True
            lfrmMenu.mnCompany.Enabled = True
            lfrmMenu.mnumandatory.Enabled = True
            lfrmMenu.mnuResetDisplay.Enabled = True
            lfrmMenu.mnusubproduct.Enabled = True

            lfrmMenu = Nothing

            grConSubProduct.DataSource = Nothing

            ' The grid is unbound first, then the form is disposed and closed.
            Dispose(True)
            Me.Close()
        End If
    End Sub

    Private Sub FrmSubProductMaster_ImRefreshButtonClick() Handles Me.ImRefreshButtonClick
        If XtraMessageBox.Show(MessageString.mstrRefresh, MessageString.mstrAccIntegrationTitle & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pcUsage = LDCOMMON.usage.refresh
            Call lObjLDCommonFun.LD_ClearControls(Me)
            Call lObjLDCommonFun.LD_EnableChange(Me, False)
            Dim lObjTag As Object
            ' Enables every toolbar item except the one tagged Refresh.
            For Each lObjTag In brMainMenu.Items
                If lObjTag.Tag = "Refresh" Then
                    lObjTag.Enabled = False
                Else
                    lObjTag.Enabled = True
                End If
            Next

            ' Reloads the data, then shows the first row if any rows came back.
            Call FillGrid()

            If dtblSubProdMast.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Call FillDisplay(dtblSubProdMast.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub
End Class
