' Handles the branch master form's toolbar, record navigator and lookup setup. Toolbar clicks
' raise the form's own events, and a handler for each event checks access first. The Edit and Add
' handlers clear the controls, set BtnMode, enable editing and switch off conflicting toolbar
' items. The delete handler asks for confirmation, re-enables main-menu items, releases references
' and closes the form. Option Compare Text makes string comparisons here case-insensitive,
' including the menu item name checks.
Option Compare Text

Imports CCMService.Common

Imports CCMService.Entity
Imports DevExpress.XtraEditors

Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Helper that clears and enables this form's controls; the Edit and Add handlers both call it.
    ''' </summary>
    Private frmcmn As LDcommonFunctions
    ''' <summary>
    ''' Branch rows the navigator steps through; column 0 of a row is the key passed to
    ''' DisplayvaluesinControls.
    ''' </summary>
    Private Fillcommonbrmasterds As DataTable
    Private Addressds As DataTable
    Private DPIDds As DataTable
    Private Pincodeds As DataTable
    Private StateNameds As DataTable
    ''' <summary>
    ''' Holds "Edit" or "Add", whichever handler last put the form into change mode.
    ''' </summary>
    Private BtnMode As String
    Public Event Editall As EditallEventHandler
    Public Event AddnewRecord As AddnewRecordEventHandler
    Public Event DeleteRecord As DeleteRecordEventHandler
    Public Event SaveRecord As SaveRecordEventHandler
    Public Event CancelSave As CancelSaveEventHandler
    Public Event FindRecord As FindRecordEventHandler
    Public Event PrintRecord As PrintRecordEventHandler
    Public Event RefreshRecord As RefreshRecordEventHandler
    ''' <summary>
    ''' Set to True by the delete handler just before the form is disposed and closed.
    ''' </summary>
    Private bCallFromMDI As Boolean

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            grVwCommonBranch.OptionsSelection.MultiSelect = False
            ' Starts from the navigator's current position; Next and Prev move it by one, and
            ' other button types leave it unchanged.
            Dim p_ipos As Integer = DNFillDisplay.Position
            Dim cmdName As String = e.Button.ButtonType.ToString
            Select Case cmdName
                Case NavigatorButtonType.First.ToString
                    p_ipos = 0
                Case NavigatorButtonType.Last.ToString
                    p_ipos = Fillcommonbrmasterds.Rows.Count - 1
                Case NavigatorButtonType.Next.ToString
                    p_ipos = p_ipos + 1
                Case NavigatorButtonType.Prev.ToString
                    p_ipos = p_ipos - 1
            End Select
            ' With 5 rows, Last gives 4 and Next from 4 gives 5, which fails this check, so
            ' nothing is shown or audited.
            If p_ipos >= 0 And p_ipos <= Fillcommonbrmasterds.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnecommbrmaster)
                DisplayvaluesinControls(Fillcommonbrmasterds.Rows(p_ipos).Item(0).ToString)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmCommonBrMaster_brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names match case-insensitively because of Option Compare Text; an unmatched name
            ' does nothing.
            Select Case e.Item.Name

                Case "EditAll"
                    RaiseEvent Editall()
                Case "Add"
                    RaiseEvent AddnewRecord()
                Case "Save"
                    RaiseEvent SaveRecord()
                Case "Delete"
                    RaiseEvent DeleteRecord()
                Case "Cancel"
                    RaiseEvent CancelSave()
                Case "Find"
                    RaiseEvent FindRecord()
                Case "Print"
                    RaiseEvent PrintRecord()
                Case "Refresh"
                    RaiseEvent RefreshRecord()
            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmCommonBrMaster_Editall() Handles Me.Editall
        Dim strMName As String = ActionMenu.MnCommBRMaster
        Dim strAType As String = ActionType.M_Edit
        ' Access is checked before the Try block, so a denied user leaves without any change to
        ' the form.
        If Not IsAccessGiven(strMName, strAType) Then Exit Sub

        Try

            System.GC.Collect()
            System.GC.Collect()

            ' Controls are cleared before editing is enabled, so edit mode starts with empty
            ' fields.
            frmcmn.LD_ClearControls(Me)
            BtnMode = "Edit"
            frmcmn.LD_EnableChange(Me, True)

            objToolbar.LD_EnableDisableToolBar(brMainMenu, BarType.EditAll)

            Dim objbar1 As Object
            ' Runs after the toolbar helper, so Add and Delete end up disabled whatever the helper
            ' set; the items are reached late-bound through Object.
            For Each objbar1 In brMainMenu.Items
                If objbar1.Name = "Add" Or objbar1.Name = "Delete" Then
                    objbar1.Enabled = False
                End If
            Next

            ' The navigator is disabled so another row can't be loaded into the controls during
            ' editing.
            DNFillDisplay.Enabled = False
            ctxtBranchCode.Focus()

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmCommonBrMaster_AddnewRecord() Handles Me.AddnewRecord
        Dim strMName As String = ActionMenu.MnCommBRMaster
        Dim strAType As String = ActionType.M_Add
        If Not IsAccessGiven(strMName, strAType) Then Exit Sub

        Try
            ' Adding is allowed whether or not any branch record is loaded yet.
            frmcmn.LD_ClearControls(Me)
            BtnMode = "Add"
            frmcmn.LD_EnableChange(Me, True)
            objToolbar.LD_EnableDisableToolBar(brMainMenu, BarType.Add)

            Dim objbar1 As Object
            For Each objbar1 In brMainMenu.Items
                If objbar1.Name = "EditAll" Or objbar1.Name = "Delete" Then
                    objbar1.Enabled = False
                End If
            Next

            ' In Add mode the branch code cannot be typed, and focus goes to the firm lookup
            ' instead.
            ctxtBranchCode.Enabled = False
            leLDFirmName.Focus()

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmCommonBrMaster_DeleteRecord() Handles Me.DeleteRecord
        ' Only a Yes answer goes on; No leaves the form open and unchanged.
        If XtraMessageBox.Show("Confirm Delete? ", LD_MsgHeading & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            bCallFromMDI = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnecommbrmaster.Enabled = True

            End With

            ' References are released and the grid view is disposed before two
            ' collect-and-wait-for-finalizers passes, then the form is disposed and closed.
            frmcmn = Nothing
            objToolbar = Nothing
            StateNameds = Nothing
            grVwCommonBranch.Dispose()
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
            Me.Dispose(True)
            MyBase.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills three lookup editors, using query text that getCommonBranchmaster builds for modes 3,
    ''' 4 and 5. For each mode, the query fills a table and then binds an editor. Variable a carries
    ''' each bind's result into the next createdataset call.
    ''' </summary>
    Private Sub FillCommonBranchmaster()

        Try
            Dim a As String = ""

            Dim StrQuery1 As String
            ' Mode 3 gives the firm list, which goes into Addressds and leLDFirmName.
            StrQuery1 = objMasterOther.getCommonBranchmaster(strDBOwner, 3, "", "", "", "", "", strAppMode)

            Addressds = ldfuncCCM.createdataset(StrQuery1, odbcCCMDBConnection, DBTypeCCM, strDBParams(0), a, strAppMode)
            '==Company
            a = bindWithLookupEdit(Me.leLDFirmName, StrQuery1, odbcCCMDBConnection, DBTypeCCM, strDBParams(0), Nothing, strAppMode)

            '==LD/PID code
            StrQuery1 = objMasterOther.getCommonBranchmaster(strDBOwner, 4, "", "", "", "", "", strAppMode)
            ' Mode 4 fills DPIDds and the leCDSLDPID lookup.
            DPIDds = ldfuncCCM.createdataset(StrQuery1, odbcCCMDBConnection, DBTypeCCM, strDBParams(0), a, strAppMode)
            a = bindWithLookupEdit(Me.leCDSLDPID, StrQuery1, odbcCCMDBConnection, DBTypeCCM, strDBParams(0), Nothing, strAppMode)

            ' Mode 5 takes the text leNSDLDPID shows at call time, before that same editor is
            ' rebound.
            StrQuery1 = objMasterOther.getCommonBranchmaster(strDBOwner, 5, "", leNSDLDPID.Text, "", "", "", strAppMode)
            Pincodeds = ldfuncCCM.createdataset(StrQuery1, odbcCCMDBConnection, DBTypeCCM, strDBParams(0), a, strAppMode)
            a = bindWithLookupEdit(Me.leNSDLDPID, StrQuery1, odbcCCMDBConnection, DBTypeCCM, strDBParams(0), Nothing, strAppMode)

        Catch ex As Exception
            ' A failure at any step skips the remaining bindings and goes to HandleException.
            HandleException(ex, Me)
        End Try

    End Sub


End Class
