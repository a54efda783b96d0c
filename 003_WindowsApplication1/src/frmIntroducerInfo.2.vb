' Maintains introducer master records through toolbar-raised events: browsing to find a record,
' deleting it through a stored procedure called over the service, and switching the form into add
' or modify mode. The record on screen is kept in step with the navigator dnFillDisplay and the
' grid view grvwIntroducerMaster. After a delete, the introducer table is refilled and the
' controls are rebound. lbFormClose is shared between ExitForm and FormClosing, so the form can
' only close after the user confirms Exit.
Option Compare Text
Imports clientlevel
Imports CCMService.Entity
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Partial Public Class frmIntroducerInfo
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Toolbar helper used after each action to reset which buttons on brMainMenu are enabled.
    ''' </summary>
    Dim ltTool As LDToolBar
    ''' <summary>
    ''' Refilled by FillIntroducerTable after a delete. The first column of its first row is used as
    ''' the key passed to DisplayRecord.
    ''' </summary>
    Dim ltIntroducerInfo As DataTable
    Dim lcFunctions As LDcommonFunctions

    Dim lcFindString As String
    ''' <summary>
    ''' Stays False until the user confirms Exit, so FormClosing cancels any other close attempt,
    ''' such as the window's close button.
    ''' </summary>
    Private lbFormClose As Boolean

    Dim lcMasterOther As TORVEDOR.clsMasterother

    Private Event SaveClicked As SaveClickedEventHandler
    Private Event DeleteClicked As DeleteClickedEventHandler
    Private Event ExitClicked As ExitClickedEventHandler
    Private Event FindClicked As FindClickedEventHandler
    Private Event CancelClicked As CancelClickedEventHandler

    ''' <summary>
    ''' Closing is refused unless ExitForm has set lbFormClose first.
    ''' </summary>
    Private Sub frmIntroducerInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not lbFormClose Then
                e.Cancel = True
            End If
        Catch ex As Exception
            modGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub FindRecord() Handles Me.FindClicked
        Try
            GC.Collect()
            ' Browsing is only offered while an introducer code is on screen. Otherwise a message
            ' is shown.
            If ctxtIntroducerCode.Text.Trim <> "" Then
                Using frmBrowse As New FrmCommonBrowse
                ' The browse query is scoped to the current company code and financial year held
                ' in modGlobal.
                Dim lcQuery As String = lcMasterOther.getIntroducerInfo(modGlobal.gcCompanyCode, 1, "", "", modGlobal.gcFinYear)
                With frmBrowse
                    .pcBrowFormCap = ""
                    .pcColWidth = ""
                    .pcBrowQuery = lcQuery
                    .pcBrowseInputString = ""
                    .ShowDialog(Me)
                    ' If the user closes the browser without choosing, nothing changes. Exit Sub
                    ' still disposes the dialog through the Using block.
                    If .pcBrowRetString = String.Empty Then Exit Sub
                    DisplayRecord(frmBrowse.pcBrowRetString)
                    ' The navigator and the grid are both moved to the row position the browser
                    ' reports, so they agree with the displayed record.
                    dnFillDisplay.Position = CInt(frmBrowse.pnNetPosition)
                    grvwIntroducerMaster.FocusedRowHandle = CInt(frmBrowse.pnNetPosition)
                End With
                End Using
            Else
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            modGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub DeleteRecord() Handles Me.DeleteClicked
        Try
            If ctxtIntroducerCode.Text.Trim <> "" Then
                If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    WaitForm.Instance("", Me) = False
                    lcFindString = ""
                    ' The procedure reads these values by position, so the order must not change:
                    ' the code, then the name, address, contact and PAN fields, with commission
                    ' last.
                    Dim lalParams As New ArrayList
                    Dim lcResult As String
                    With lalParams
                        .Add("")
                        .Add("" & lcFindString)
                        .Add("" & ctxtIntroducerCode.Text)
                        .Add("" & ctxtIntroducerName.Text)
                        .Add("" & ctxtIntroducerAddress1.Text)
                        .Add("" & ctxtIntroducerAddress2.Text)
                        .Add("" & ctxtIntroducerAddress3.Text)
                        .Add("" & ctxtIntroducerCountry.Text)
                        .Add("" & ctxtIntroducerState.Text)
                        .Add("" & ctxtIntroducerCity.Text)
                        .Add("" & ctxtIntroducerPinCode.Text)
                        .Add("" & ctxtIntroducerMobile.Text)
                        .Add("" & ctxtIntroducerTelephoneNo.Text)
                        .Add("" & ctxtIntroducerFaxno.Text)
                        .Add("" & ctxtIntroducerPan.Text)
                        .Add("" & ctxtIntroducerEmailId.Text)
                        .Add("" & ntxtIntroducerCommission.Text)
                    End With
                    WaitForm.Instance("", Nothing) = False
                    ' The result string carries a two-character status prefix, followed by the
                    ' message shown to the user.
                    lcResult = CStr(modDataAccess.ExecuteProcedure("", lalParams, modGlobal.gcDbUser, modGlobal.gcDbPassword, modGlobal.gaServiceAddress(0), 1L))
                    ' When the prefix signals failure, the message is shown and the form is left
                    ' exactly as it was.
                    If lcResult.Substring(0, 2) <> "" Then
                        XtraMessageBox.Show(Trim(lcResult.Substring(2)), "" & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    XtraMessageBox.Show(Trim(lcResult.Substring(2)), "" & Text, MessageBoxButtons.OK)
                    lalParams.Clear()
                    ' On success the table is reloaded and rebound, the controls are cleared and
                    ' locked, and the first remaining record is shown if there is one. When the
                    ' table is empty, the form stays blank.
                    FillIntroducerTable()
                    BindControls()
                    ltTool.LD_EnableDisableToolBar(brMainMenu, "")
                    lcFunctions.LD_ClearControls(Me)
                    lcFunctions.LD_EnableChange(Me, False)
                    If ltIntroducerInfo.Rows.Count <> 0 Then DisplayRecord(ltIntroducerInfo.Rows(0)(0).ToString)
                    dnFillDisplay.Enabled = True
                End If
            Else
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            modGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub ModifyRecord() Handles Me.ModifyClicked
        Try
            GC.Collect()
            If ctxtIntroducerCode.Text.Trim <> "" Then
                lcFindString = ""
                lcFunctions.LD_EnableChange(Me, True)
                ltTool.LD_EnableDisableToolBar(brMainMenu, "")
                ' The code field stays locked while editing because it identifies the record. The
                ' navigator is disabled so the position cannot move mid-edit.
                ctxtIntroducerCode.Enabled = False
                dnFillDisplay.Enabled = False
                ctxtIntroducerName.Focus()
                ' Each toolbar item's property is read by late binding. Items that match are
                ' enabled, and every other item is disabled.
                For Each loItem As Object In brMainMenu.Items
                    If CallByName(loItem, "", CallType.Get) = "" Then
                        CallByName(loItem, "", CallType.Set, True)
                    Else
                        CallByName(loItem, "", CallType.Set, False)
                    End If
                Next
            Else
                XtraMessageBox.Show("", "" & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            modGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub ExitForm() Handles Me.ExitClicked
        Try
            If XtraMessageBox.Show("", "" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Set before Close so that FormClosing lets this close through.
                lbFormClose = True
                ' Re-enables the main menu entries so the user can open forms from the menu again.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mIntroducer.Enabled = True
                End With
                grvwIntroducerMaster.Dispose()
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                MyBase.Close()
            End If
        Catch ex As Exception
            modGlobal.HandleError(ex, Me)
        End Try
    End Sub

    Private Sub AddRecord() Handles Me.AddClicked
        Try
            GC.Collect()
            lcFunctions.LD_ClearControls(Me)
            lcFindString = ""
            lcFunctions.LD_EnableChange(Me, True)
            ltTool.LD_EnableDisableToolBar(brMainMenu, "")
            For Each loItem As Object In brMainMenu.Items
                ' Unlike ModifyRecord, only matching items are changed here, and they are
                ' disabled. All other items keep whatever state LD_EnableDisableToolBar gave them.
                If CallByName(loItem, "", CallType.Get) = "" Then CallByName(loItem, "", CallType.Set, False)
            Next
            ' Navigation is blocked while a new record is being entered. Focus goes to the code
            ' field because a new record needs its code first.
            dnFillDisplay.Enabled = False
            ctxtIntroducerCode.Focus()
        Catch ex As Exception
            modGlobal.HandleError(ex, Me)
        End Try
    End Sub

End Class
