' Handles the agent master form's field checks and its toolbar and key actions, with StrSaveTag
' holding the form's mode ("SAVE" while adding, "EDIT" while editing, "VIEW" otherwise). That mode
' decides whether the state lookups run when focus leaves a field. Option Compare Text makes every
' string "=" here case-insensitive, including the mode tests and the toolbar caption matches, so
' "save" or "&edit" would also match. The New and Edit handlers set the mode and unlock controls,
' while Delete and Escape return the form to "VIEW".
Option Compare Text
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports System.ServiceModel
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private objToolbar As LDToolBar
    ''' <summary>
    ''' Holds the form's current record set. Edit reads its row count, Delete reads it after
    ''' FillDisplay, and Exit sets it to Nothing. The leave handlers declare their own local ds,
    ''' which hides this field.
    ''' </summary>
    Private ds As System.Data.DataTable
    Private objCommonClass As LDcommonFunctions
    ''' <summary>
    ''' Mode flag compared against "SAVE", "EDIT" and "VIEW".
    ''' </summary>
    Private StrSaveTag As String
    ''' <summary>
    ''' Set to True only when the user confirms exit.
    ''' </summary>
    Private blnExists As Boolean
    Public Event RemoveFrm As RemoveFrmEventHandler

    Private Sub leStateMast_Leave(sender As Object, e As EventArgs) Handles leStateMast.Leave
        ' The lookup runs only for non-blank text while adding or editing. Because `And`/`Or` are
        ' not short-circuit, both sides are always evaluated.
        If leStateMast.Text.Trim <> "" And (StrSaveTag = "SAVE" Or StrSaveTag = "EDIT") Then
            Dim strCheck As String
            Dim strValue As String = ""
            ' Builds a lookup query for the trimmed state text, using request code 7 of
            ' getAgentMaster.
            strCheck = clsCompanySpecificMaster.getAgentMaster(UcoProd, 7, "", "", leStateMast.Text.Trim, xcoProd)
            Dim ds As DataTable = ObjCommon.getDataSet(strCheck, xcnProd, xppProd, xtcProd(0), strValue, xcoProd)
            ' A Nothing result skips the check silently. Zero rows means the state was not found,
            ' so the user sees a message and focus is put back on the field.
            If ds IsNot Nothing Then
                If ds.Rows.Count = 0 Then
                    Dim result As DialogResult = XtraMessageBox.Show(m_FAGENTMASTER_CON, "Agent Master" & Text, MessageBoxButtons.OK)
                    leStateMast.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same state check as leStateMast_Leave, applied to leCorrState.
    ''' </summary>
    Private Sub leCorrState_Leave(sender As Object, e As EventArgs) Handles leCorrState.Leave
        If leCorrState.Text.Trim <> "" And (StrSaveTag = "SAVE" Or StrSaveTag = "EDIT") Then
            Dim strCheck As String
            Dim strValue As String = ""
            strCheck = clsCompanySpecificMaster.getAgentMaster(UcoProd, 7, "", "", leCorrState.Text.Trim, xcoProd)
            Dim ds As DataTable = ObjCommon.getDataSet(strCheck, xcnProd, xppProd, xtcProd(0), strValue, xcoProd)
            If ds IsNot Nothing Then
                If ds.Rows.Count = 0 Then
                    Dim result As DialogResult = XtraMessageBox.Show(m_FAGENTMASTER_CON, "Agent Master" & Text, MessageBoxButtons.OK)
                    leCorrState.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub FrmAgentMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(Keys.Escape) is character 27. Escape drops the form into view mode and raises
        ' RemoveFrm for the form's listener.
        If e.KeyChar = Chr(Keys.Escape) Then
            StrSaveTag = "VIEW"
            RaiseEvent RemoveFrm()
        End If
    End Sub

    Private Sub FrmAgentMaster_AddNew_Click() Handles Me.CallAddNewButton
        Dim strRights As String = ""
        Dim strtransactionmessage As String = ""
        If CheckPermission(strRights, strtransactionmessage) = False Then
            Exit Sub
        End If
        ' Order matters here: controls are cleared before the mode becomes "SAVE" and they are
        ' unlocked.
        objCommonClass.LD_ClearControls(Me)
        StrSaveTag = "SAVE"
        objCommonClass.LD_EnableChange(Me, True)
        objToolbar.LD_EnableDisableToolBar(brMainmenu, "F")
        Dim mItem As Object
        ' Hides Edit and Exit while a new record is being entered.
        For Each mItem In brMainmenu.Items
            If (mItem.Caption = "&Edit" Or mItem.Caption = "E&xit") Then
                mItem.visible = False
            End If
        Next
        DNFillDisplay.Enabled = False
        Dim numSrNo As Integer = GetNew_AgentId()
        ' The agent code cannot be typed while adding.
        ctxtAgentcode.Enabled = False
        ctxtAgentFirstName.Focus()
    End Sub

    Private Sub FrmAgentMaster_Edit_Click() Handles Me.CallEditButton
        Dim strRights As String = ""
        Dim strtransactionmessage As String = ""
        If CheckPermission(strRights, strtransactionmessage) = False Then
            Exit Sub
        End If
        ' Editing needs at least one loaded row; otherwise only a no-record message is shown.
        If ds.Rows.Count > 0 Then
            StrSaveTag = "EDIT"
            objCommonClass.LD_EnableChange(Me, True)
            objToolbar.LD_EnableDisableToolBar(brMainmenu, "E")
            Dim mItem As Object
            For Each mItem In brMainmenu.Items
                If (mItem.Caption = "&Edit" Or mItem.Caption = "E&xit") Then
                    mItem.visible = False
                End If
            Next
            ' Code, branch, zone and RSM name stay locked during edit.
            ctxtAgentcode.Enabled = False
            ctxtEmployeeBranch.Enabled = False
            ctxtEmployeeZone.Enabled = False
            ctxtRSMName.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtAgentFirstName.Focus()
        Else
            Dim result As DialogResult = XtraMessageBox.Show(m_NO_RECORD_FOUND_EDIT, "Agent Master" & Text, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub FrmAgentMaster_Exit_Click() Handles Me.CallExitButton
        ' Only a Yes answer re-enables the frmMenu items and releases the helper and table before
        ' closing.
        If XtraMessageBox.Show(m_EXIT_MESSAGE, "Agent Master" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            blnExists = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuagent.Enabled = True
            End With
            objCommonClass = Nothing
            ds = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub FrmAgentMaster_Delete_Click() Handles Me.CallDeleteButton
        ' After confirmation, the form goes back to view mode with cleared, locked controls. Every
        ' toolbar item except New is shown.
        If XtraMessageBox.Show(m_DELETE_CONFIRMATION_MESSAGE, "Agent Master" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            StrSaveTag = "VIEW"
            objCommonClass.LD_ClearControls(Me)
            objCommonClass.LD_EnableChange(Me, False)
            Dim mItem As Object
            For Each mItem In brMainmenu.Items
                If mItem.Caption = "&New" Then
                    mItem.visible = False
                Else
                    mItem.visible = True
                End If
            Next
            ' After FillDisplay, if ds has rows, the navigator is enabled and the display is
            ' positioned on the first row's first-column value.
            FillDisplay()
            If ds.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                position_changed(ds.Rows(0).Item(0).ToString())
            End If
        End If
    End Sub

End Class
