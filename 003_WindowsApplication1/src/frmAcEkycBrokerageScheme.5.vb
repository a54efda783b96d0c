' Saves a new brokerage scheme from this form when the toolbar's save item is clicked.
' brMainMenu_ItemClick turns the clicked item's name into one of the private events, and BtnSave
' handles SaveClicked. BtnSave builds a list of key-value strings from the form's controls, sends
' it to a stored-procedure call, and reads a status flag from the returned string. It then either
' shows the returned message or refreshes and resets the form. Option Compare Text makes the
' item-name match and the status check ignore case.
Option Compare Text

Imports CCMSERVICE.CCMServiceClass
Imports System.Security
Imports System.Xml.XPath
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors

Partial Public Class frmAcEkycBrokerageScheme
    Inherits DevExpress.XtraEditors.XtraForm

    Private objToolbar As LDToolBar
    ''' <summary>
    ''' BtnSave reads the row count of this table and refuses to save when it is zero.
    ''' </summary>
    Private dttable As DataTable
    Private objDataLayer As LDcommonFunctions
    ''' <summary>
    ''' BtnSave sets this to trnAdd just before saving, sends it as the operation mode, and checks
    ''' it again to choose the success message.
    ''' </summary>
    Private trnMode As String

    Private Delegate Sub DeleteClickedHandler()
    Private Delegate Sub CloseClickedHandler()
    Private Delegate Sub ModifyClickedHandler()
    Private Delegate Sub ViewClickedHandler()
    Private Delegate Sub SaveClickedHandler()
    Private Delegate Sub ClearClickedHandler()

    Private Event ModifyClicked As ModifyClickedHandler
    Private Event DeleteClicked As DeleteClickedHandler
    Private Event CloseClicked As CloseClickedHandler
    Private Event ViewClicked As ViewClickedHandler
    Private Event SaveClicked As SaveClickedHandler
    Private Event ClearClicked As ClearClickedHandler

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' An item name that matches none of the permission constants falls to Case Else, which
            ' does nothing.
            Select Case e.Item.Name
                Case SavePermission
                    RaiseEvent SaveClicked()
                    Exit Sub
                Case ModifyPermission
                    RaiseEvent ModifyClicked()
                    Exit Sub
                Case DeletePermission
                    RaiseEvent DeleteClicked()
                    Exit Sub
                Case ViewPermission
                    RaiseEvent ViewClicked()
                    Exit Sub
                Case ClosePermission
                    RaiseEvent CloseClicked()
                    Exit Sub
                Case ClearPermission
                    RaiseEvent ClearClicked()
                    Exit Sub
                Case Else
            End Select
        Catch ex As Exception
            Call ErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub BtnSave() Handles Me.SaveClicked
        ' An empty table ends the save after a notice, before any confirmation or database call.
        If dttable.Rows.Count = 0 Then
            Dim res As DialogResult = XtraMessageBox.Show(key_ID_NoViewData, caption & Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim res1 As DialogResult = XtraMessageBox.Show(key_ID_ConfirmSaveData, caption & Text, MessageBoxButtons.YesNo)
        If res1 = DialogResult.Yes Then
            trnMode = trnAdd
            ' The Finally block hides the wait form even when building the list throws, for
            ' example when ToString is called on an empty firm-name EditValue.
            WaitForm.Instance(key_ID_CheckSum, Me) = True
            Dim strParameter As New ArrayList
            Dim ArrSql As New ArrayList
            Try
            ' Each entry is a key constant followed directly by its value. Firm, code and
            ' description come from the controls, and every status key starts as
            ' key_ID_In_Progress.
            With ArrSql
                .Add(File_SysOption)
                .Add(Key_OperMOde & trnMode)
                .Add(KeyValueFirmName & lefirmname.EditValue.ToString())
                .Add(Key_SchemeCode & ctxtSchemeCode.Text.Trim)
                .Add(Key_SchemeDesc & ctxtSchemeDesc.Text.Trim)
                .Add(Key_ComplianceStatus & key_ID_In_Progress)
                .Add(Key_DocionicStatus & key_ID_In_Progress)
                .Add(Key_AadharLinkedStatus & key_ID_In_Progress)
                .Add(Key_RequestStatusCC & key_ID_In_Progress)
                .Add(Key_RequestStatusCM & key_ID_In_Progress)
                .Add(Key_RequestStatusTL & key_ID_In_Progress)
                .Add(Key_DoccollectStatusCC & key_ID_In_Progress)
                .Add(Key_DoccollectStatusCM & key_ID_In_Progress)
                .Add(Key_DoccollectStatusTL & key_ID_In_Progress)
                .Add(Key_DoccollectStatusIT & key_ID_In_Progress)
                .Add(Key_DocValidateStatusCC & key_ID_In_Progress)
                .Add(Key_DocValidateStatusCM & key_ID_In_Progress)
                .Add(Key_DocValidateStatusTL & key_ID_In_Progress)
                .Add(Key_DocValidateStatusIT & key_ID_In_Progress)
            End With
            Finally
            WaitForm.Instance(key_ID_CheckSum, Nothing) = False
            End Try
            ' In the returned string, the first two characters are a status flag that is compared
            ' with constTrue. On failure, the text after the flag is the message shown to the
            ' user.
            Dim strsql As String = CStr(setEXECQueryValue(procedure_PKG_EKYC_TEMP_INSERT_EKYC, ArrSql, objRetriveData, objClientVar, arrConnectionInfo(0), 1))
            ' Only the first segment of the split is used, and only on the failure path.
            Dim strarray() As String = Split(strsql, constToken4, -1, CompareMethod.Text)
            If Not strsql.Substring(0, 2) = constTrue Then
                Dim result1 As DialogResult = XtraMessageBox.Show(strarray(0).Substring(2), caption & Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On success, the grid is refreshed first so it shows the new record. The inputs
                ' are then cleared and locked, and controls are set for the current mode.
                Call BtnRefresh()
                If trnMode = trnAdd Then
                    Dim result1 As DialogResult = XtraMessageBox.Show(key_ID_SuccessAddMsg, caption & Text, MessageBoxButtons.OK)
                End If
                objToolbar.LD_EnableDisableToolBar(brMainMenu, DeletePermission)
                objDataLayer.LD_ClearControls(Me)
                objDataLayer.LD_EnableChange(Me, False)
                Call EnableDisbaleControlsForMode()
                Exit Sub
            End If
        End If
    End Sub

End Class
