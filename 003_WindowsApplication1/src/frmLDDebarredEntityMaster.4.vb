' Handles the toolbar actions and the Escape key for a debarred-entity master screen: edit,
' export, search, save, cancel and close. Option Compare Text makes every = and <> on strings here
' ignore case, which matters for the edit-flag and field checks. Edit and Cancel toggle the form
' between locked and editable and reload the entity and its firm-number grid. They share
' PcEditFlg, IntGrdPosition and the two cached tables. Save must run its checks in order and stops
' at the first one that fails before it calls SaveDebarredEntity.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMMSGBOX
Imports clientlevel.clsutils
Imports TORVEDOR.LdCommon
Imports TORVEDOR
Imports System.Data
Imports System.Data.OleDb
Imports CCMService.Common

Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Supplies the SQL text for each getLDDebarredEntity mode used by Export and Search.
    ''' </summary>
    Dim clsLdDebarredEntitydet As TORVEDOR.clsLdmasterdetails
    Dim LDMasterCommon As LDcommonFunctions
    Dim objLDToolbar As LDToolBar
    ''' <summary>
    ''' Row source that Edit indexes with IntGrdPosition to find the entity whose firm numbers it
    ''' loads.
    ''' </summary>
    Dim TableCESS As DataTable
    ''' <summary>
    ''' Cancel reads its first row to redisplay an entity after clearing the controls.
    ''' </summary>
    Dim TabDebarredEntity As DataTable
    ''' <summary>
    ''' Edit mode marker: Edit and Cancel reset it, and Save reads it to choose which checks apply.
    ''' </summary>
    Dim PcEditFlg As String
    Public Event EscapePressed As EscapePressedEventHandler
    ''' <summary>
    ''' Set only by Close, just before the form is disposed.
    ''' </summary>
    Dim lnobrech As Boolean
    Dim ToolTpControl As CCMToolTipCtrl
    ''' <summary>
    ''' Row index used both to read TableCESS and to reposition dnFillDisplay after Edit reloads the
    ''' entity.
    ''' </summary>
    Dim IntGrdPosition As Integer
    ''' <summary>
    ''' Set by Save as soon as the confirmation box closes, whatever the answer.
    ''' </summary>
    Dim EscFlg As Boolean

    Private Sub DoEdit() Handles Me.EditClick
        Dim MenuName As String, RightType As String
        Try
            MenuName = ""
            RightType = ""
            ' Everything below runs only when CheckUserRights accepts the menu and right names.
            ' Otherwise the form stays read-only.
            If CheckUserRights(MenuName, RightType) Then
                PcEditFlg = ""
                ' Unlocks the form's controls first; the lines that follow then lock the key
                ' fields again, so the entity name and firm number can't change during an edit.
                LDMasterCommon.LD_EnableChange(Me, True)
                grVwFirmNumber.OptionsBehavior.Editable = True
                grVwFirmNumber.Columns("").OptionsColumn.AllowEdit = True
                grConDebbaredEntity.Enabled = True
                CmbFirmNumber.Enabled = False
                cTxtEntityName.Enabled = False
                objLDToolbar.LD_EnableDisableToolBar(LDBarManager, "")
                dnFillDisplay.Enabled = False
                cTxtOtherActionBy.Enabled = False
                cTxtEntityName.Focus()
                For Each BarItem As Object In LDBarManager.Items
                    ' CallByName uses late binding to read one property of each bar item and, when
                    ' it matches, switch it off. This lets the loop work on any item type in
                    ' LDBarManager.Items.
                    If CallByName(BarItem, "", CallType.Get) = "" Then CallByName(BarItem, "", CallType.Let, False)
                Next
                If UserRights(16) = "" Then cTxtPinCode.Enabled = False
                ' Throws if IntGrdPosition falls outside TableCESS.Rows. The Catch then shows the
                ' error, and the later steps, including the PAN lock, are skipped.
                LoadFirmNumbers(CStr(TableCESS.Rows(IntGrdPosition)("")), Nothing, Nothing)
                ShowDebarredEntity(Nothing, Nothing, cTxtEntityName.Text)
                ' ShowDebarredEntity can move the navigator, so the remembered grid position is
                ' put back after it.
                dnFillDisplay.Position = IntGrdPosition
                cTxtPan.Enabled = False
                BtnPanVerify.Enabled = False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub DoExport() Handles Me.ExportClick
        Try
            Dim StrSql As String = ""
            Dim StrMsg As String = ""
            ' Mode 4 returns the query text. GetDataTable runs it against gcSchemaName, and
            ' ExportDataTable writes out the result.
            StrSql = clsLdDebarredEntitydet.getLDDebarredEntity(gcDbConnection, 4, "", "", "", "", "", gcSchemaName)
            Dim DtExport As DataTable = New DataTable
            DtExport = GetDataTable(StrSql, gcSchemaName)
            ExportDataTable(DtExport, Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        Finally
        End Try
    End Sub

    Private Sub DoClose() Handles Me.CloseClick
        Try
            ' Cleanup runs only on a Yes answer; a No leaves the form and the connection open.
            If DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                lnobrech = True
                ' Turns the listed entries back on in the main menu form before this form goes
                ' away.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldDebarredEntityMast.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                ' Closes the shared connection held by gcDbConnection, so every other user of
                ' gcConn sees it closed.
                gcDbConnection.gcConn.Close()
                MyBase.Close()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub DoSearch() Handles Me.SearchClick
        Try
            Dim FrmSearch As New frmCommonSearch
            Dim StrSql As String = ""
            ' Mode 3 builds the SQL that the common search dialog runs. The dialog is modal, so
            ' the code below runs after the user picks or closes it.
            StrSql = clsLdDebarredEntitydet.getLDDebarredEntity(gcDbConnection, 3, "", "", "", "", "", "")
            Dim StrRet() As String
            With FrmSearch
                .pcSearchFormCap = ""
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = ""
                .SearchSQL = StrSql
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = ""
                .ShowDialog()
            End With
            ' A count of -1 means no limit on parts. The code below expects at least three parts
            ' (keys passed to ShowDebarredEntity and LoadFirmNumbers); fewer raises an index
            ' error, which the Catch reports.
            StrRet = Split(FrmSearch.pcSearchRetString, "", -1, CompareMethod.Text)
            ' The navigator takes the search form's position even when nothing was chosen.
            dnFillDisplay.Position = FrmSearch.pnNetPosition
            If FrmSearch.pcSearchRetString <> "" Then
                ShowDebarredEntity(StrRet(0), StrRet(1), StrRet(2))
                LoadFirmNumbers(StrRet(0), Nothing, StrRet(1))
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub DoCancel() Handles Me.CancelClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                PcEditFlg = ""
                LDMasterCommon.LD_ClearControls(Me)
                ' Clearing comes before locking, so the form is blank and read-only before the
                ' first stored row is shown again.
                LDMasterCommon.LD_EnableChange(Me, False)
                For Each BarItem As Object In LDBarManager.Items
                    ' Same late-bound property check as in Edit, but each bar item is now set one
                    ' way or the other, which restores the toolbar to its browse state.
                    If CallByName(BarItem, "", CallType.Get) = "" Then
                        CallByName(BarItem, "", CallType.Let, False)
                    Else
                        CallByName(BarItem, "", CallType.Let, True)
                    End If
                Next
                dnFillDisplay.Enabled = True
                ' Cancel falls back to the first row of TabDebarredEntity when the table has any
                ' rows.
                Dim HasRows As Boolean = TabDebarredEntity IsNot Nothing AndAlso TabDebarredEntity.Rows.Count > 0
                If HasRows Then ShowDebarredEntity(CStr(TabDebarredEntity.Rows(0)("")), CStr(TabDebarredEntity.Rows(0)("")), CStr(TabDebarredEntity.Rows(0)("")))
                grVwFirmNumber.Columns("").OptionsColumn.AllowEdit = False
                grVwFirmNumber.Columns("").OptionsColumn.AllowEdit = False
                If HasRows Then LoadFirmNumbers(CStr(TabDebarredEntity.Rows(0)("")), Nothing, Nothing)
                grConDebbaredEntity.Enabled = True
                grVwDebarredEntity.Focus()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub DoSave() Handles Me.SaveClick
        Try
            Dim StrAns As String = DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo)
            EscFlg = True
            ' Show returns a DialogResult, and Yes has the value 6. Storing it in a String and
            ' comparing with 6 therefore works through VB's loose conversion.
            If StrAns = 6 Then
                ' Each basic check shows a message, moves focus to the failing field and exits.
                ' The first failure wins, so the order of these checks sets what the user is asked
                ' to fix first.
                If cTxtEntityName.Text = "" And PcEditFlg = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo)
                    cTxtEntityName.Focus()
                    Exit Sub
                End If
                If DtStartDate.Text = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo)
                    DtStartDate.Focus()
                    Exit Sub
                End If
                If DtEndDate.Text = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo)
                    DtEndDate.Focus()
                    Exit Sub
                End If
                ' PAN may be blank only when the action-by combo holds the accepted value.
                If cTxtPan.Text = "" And cmbDebActionBy.Text = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo)
                    cTxtPan.Focus()
                    Exit Sub
                End If
                ' These extra checks apply only when UserRights(16) matches and the edit flag is
                ' in one of two states. They show a tooltip beside the empty field instead of a
                ' message box.
                If UserRights(16) = "" And (PcEditFlg = "" Or PcEditFlg = "") Then
                    If cmbDebActionBy.Text = "" Then
                        ToolTpControl.ShowToolTip(cmbDebActionBy, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    If cTxtDebEntryBasis.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtDebEntryBasis, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    If cTxtOrderSource.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtOrderSource, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    ' Order number, client code, raised-by and approved-by are each required only
                    ' when the action-by combo does not hold the value that exempts them.
                    If cTxtOrderNo.Text = "" And cmbDebActionBy.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtOrderNo, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    If cTxtClientcode.Text = "" And cmbDebActionBy.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtClientcode, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    If cTxtRaisedBy.Text = "" And cmbDebActionBy.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtRaisedBy, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    If cTxtApprovedBy.Text = "" And cmbDebActionBy.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtApprovedBy, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    ' Reason and PAN name become required when the action-by combo holds either of
                    ' two values.
                    If (cmbDebActionBy.Text = "" Or cmbDebActionBy.Text = "") And cTxtReason.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtReason, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                    If (cmbDebActionBy.Text = "" Or cmbDebActionBy.Text = "") And cTxtPanName.Text = "" Then
                        ToolTpControl.ShowToolTip(cTxtPanName, "", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                        Exit Sub
                    End If
                End If
                ' Reached only after every check that applies has passed.
                SaveDebarredEntity()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmLDDebarredEntityMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Pressing Escape does not close anything here. It only raises EscapePressed, and
                ' the event's subscribers decide what to do.
                RaiseEvent EscapePressed()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

End Class
