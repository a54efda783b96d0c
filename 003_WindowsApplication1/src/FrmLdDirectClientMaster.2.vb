' Runs a direct-client master screen. On load it builds the toolbar, fills the client, group and
' firm tables, shows the first client row and leaves the form read-only in the Start state. The
' data navigator and the grid's focused row both display a client by passing its LbLClientCode
' value to Fill and CmbBoxChange. Toolbar clicks are routed to the ButtonEvent handlers by item
' name. strBtnClick holds the current mode; grid focus handlers skip their work while it is "Edit"
' or "Delete". With Option Compare Text, string comparisons with = and <> ignore case, including
' those mode checks.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Imports WindowsApplication1.CLS


Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the SQL text for the duplicate client-code check in cTxtClientCode_Validating.
    ''' </summary>
    Dim objLdmasterdetails As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Client rows read by the navigator; their LbLClientCode column identifies the record to show,
    ''' and the row count sets the navigator's valid index range.
    ''' </summary>
    Dim dtCounrty As DataTable
    Dim dtLDGroup As DataTable
    Dim dtLDFirm As DataTable
    Dim ldcommonfun As LDcommonFunctions
    ''' <summary>
    ''' Current toolbar mode; it is read here and compared with "Edit" and "Delete" to decide
    ''' whether grid events may reload the record.
    ''' </summary>
    Dim strBtnClick As String
    Dim ttip As CCMToolTipCtrl

    Private Sub FrmLdDirectClientMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Only Yes closes the form; No, Cancel or dismissing the box leaves it open.
                Dim dialog As DialogResult = XtraMessageBox.Show("Do you want to close this Details?", "SelmeFen", MessageBoxButtons.YesNoCancel)
                Select Case dialog
                    Case DialogResult.Yes
                        Me.ToolStripButtonClose_Click()
                End Select
            End If
        Catch ex As Exception
            ShowErrCode(ex)
        End Try
    End Sub

    Private Sub FrmLdDirectClientMaster_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim strStartButtons As New ArrayList
            With strStartButtons
                .Add("Start")
                .Add("Save")
                .Add("Edit")
                .Add("Delete")
                .Add("Print")
                .Add("Refresh")
                .Add("Cancel")
                .Add("Close")
            End With
            ' The toolbar is built from this list of button names before any data is loaded.
            objLDToolBar.LD_ToolBar(Me, LDBarManager, MainBar, strStartButtons)

            Me.Left = 0
            Me.Top = 0

            ' The lookup tables are filled before the first record is displayed. Editing is then
            ' disabled and the toolbar is put in the Start state, so the form opens read-only.
            FillCounrty()
            TxtAutoNumber()
            FillGroupGrid()
            FillFirms()

            ' If the client table is missing or empty, no record is displayed and the fields stay
            ' as they are.
            If Not IsNothing(dtCounrty) Then
                If dtCounrty.Rows.Count > 0 Then
                    Fill(dtCounrty.Rows(0).Item(LbLClientCode).ToString)
                    CmbBoxChange(dtCounrty.Rows(0).Item(LbLClientCode).ToString, Nothing)
                End If
            End If

            ldcommonfun.LD_EnableChange(Me, False)
            objLDToolBar.LD_EnableDisableToolBar(LDBarManager, LbLStart)
            WaitForm.Instance.Visible = False
        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try
    End Sub

    Private Sub cTxtDpName_EditValueChanged(sender As Object, e As EventArgs) Handles ledpid1.EditValueChanged
        Try
            If dtLDGroup.Rows.Count > 0 Then
                ' Takes the group name from the first group row whose code matches cTxtDpCode's
                ' text. If nothing matches, cTxtDpName keeps its previous text.
                Dim DirectGroup = (From DtRows In dtLDGroup
                                   Where DtRows(LBLDpCode) = cTxtDpCode.Text
                                   Select DtRows(LBLDpName))
                If (DirectGroup.Count > 0) Then
                    cTxtDpName.Text = DirectGroup.First().ToString()
                End If
            End If
        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try
    End Sub

    Private Sub cTxtMainClientName_EditValueChanged(sender As Object, e As EventArgs) Handles leMainClientCode.EditValueChanged
        Try
            If dtLDFirm.Rows.Count > 0 Then
                ' Only the first firm whose code equals the main client lookup's edit value
                ' supplies the main client name.
                Dim DirectGroup = (From DtRows In dtLDFirm
                                   Where DtRows(LbLFirmCode) = leMainClientCode.EditValue
                                   Select DtRows(LBlFirmDesc))
                If (DirectGroup.Count > 0) Then
                    cTxtMainClientName.Text = DirectGroup.First().ToString()
                End If
            End If

        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try
    End Sub

    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' The position is held as a String but converted implicitly in the arithmetic. For
            ' example, from position 3, Prev gives 2; with 10 rows, Last gives 9. Other button
            ' types re-display the current position.
            Dim targetRowIndex As String = dnFillDisplay.Position


            If e.Button.ButtonType = NavigatorButtonType.First Then
                targetRowIndex = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                targetRowIndex = dtCounrty.Rows.Count - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                targetRowIndex = targetRowIndex - 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                targetRowIndex = targetRowIndex + 1
            End If

            ' The bounds check stops at either end. Prev at position 0 gives -1 and Next on the
            ' last row gives Rows.Count, so nothing is reloaded.
            If targetRowIndex >= 0 And targetRowIndex < dtCounrty.Rows.Count Then
                Fill(dtCounrty.Rows(targetRowIndex).Item(LbLClientCode).ToString)
                ' Unlike the grid handler, the navigator passes Nothing as the second argument of
                ' CmbBoxChange.
                CmbBoxChange(dtCounrty.Rows(targetRowIndex).Item(LbLClientCode).ToString, Nothing)
            End If

        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try
    End Sub

    Private Sub grVwAllData_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles grVwAllData.FocusedRowChanged

        Try
            ' While editing or deleting, a change of grid focus must not reload the displayed
            ' record over the values in use.
            If strBtnClick <> "Delete" And strBtnClick <> "Edit" Then
                If grVwAllData.FocusedRowHandle >= 0 Then
                    Fill(grVwAllData.GetRowCellValue(grVwAllData.FocusedRowHandle, LbLClientCode))
                    CmbBoxChange(grVwAllData.GetRowCellValue(grVwAllData.FocusedRowHandle, LbLClientCode), grVwAllData.GetRowCellValue(grVwAllData.FocusedRowHandle, LbLClientName))
                End If
            End If
        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try

    End Sub

    Private Sub ToolBar_ItemClickedNew(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Items are dispatched by their Name; an item matching none of the labels is ignored.
            If e.Item.Name = LbLNew Then
                ButtonEventsNew()
            ElseIf e.Item.Name = LbLEdit Then
                ButtonEventEdit()
            ElseIf e.Item.Name = LbLSave Then
                ButtonEventSave()
            ElseIf e.Item.Name = LbLStart Then
                ButtonEventStart()
            ElseIf e.Item.Name = LbLDelete Then
                ButtonEventsDelete()
            ElseIf e.Item.Name = LbLCancel Then
                ButtonEventsCancel()
            ElseIf e.Item.Name = LbLClose Then
                ButtonEventsClose()
            ElseIf e.Item.Name = LbLRefresh Then
                ButtonEventsRefresh()
            End If

        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try
    End Sub


    Private Sub cTxtClientCode_ButtonClick(ByVal sender As System.Object, ByVal e As ButtonPressedEventArgs)
        TxtAutoNumber()
    End Sub

    Private Sub cTxtClientCode_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles cTxtClientCode.Validating
        Try
            If strBtnClick <> "Delete" Then
                Dim tempTxtName As String = ""
                Dim strDuplicate As String = ""

                ' CHECK DUPLICATE
                Dim dtrDuplicate As New DataTable
                ' Asks for client rows in mode 1 with the typed code. If any row comes back, the
                ' code counts as already used.
                tempTxtName = objLdmasterdetails.getLDDirectclientmaster(ClientID, 1, cTxtClientCode.Text, "", CompanyId)
                dtrDuplicate = DBAccess.GetDataTable(tempTxtName, ConnectionString, ProviderName, DatabaseNames(0), strDuplicate, CompanyId)
                If dtrDuplicate.Rows.Count > 0 Then
                    ttip.ShowToolTip(cTxtClientCode, "Already Used", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    ' Evaluates to True. Cancelling the validation keeps focus in the client code
                    ' box until the code is changed.
                    e.Cancel = 1 = 1
                End If
            End If
        Catch ex As Exception
            ShowErrCode(ex, Me)
        End Try
    End Sub

    Private Sub grConAllData_Invalidated(sender As Object, e As InvalidateEventArgs) Handles grConAllData.Invalidated

        Try
            ' Outside Edit and Delete, each repaint of the grid pulls focus back to it.
            If strBtnClick <> "Delete" And strBtnClick <> "Edit" Then
                grConAllData.Focus()
            End If
        Catch ex As Exception
            ShowErrCode(ex)
        End Try

    End Sub

    Private Sub chkCmbFirm_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCmbFirm.KeyDown
        Try
            ' Space opens the firm drop-down, so firms can be picked from the keyboard.
            If e.KeyCode = Keys.Space Then
                chkCmbFirm.ShowPopup()
            End If

        Catch ex As Exception
            ShowErrCode(ex)

        End Try
    End Sub

    Private Sub cTxtDpCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtDpCode.Validating
        Try
            ' Rejects DP IDs shorter than 8 characters, including an empty box. For example,
            ' "1234567" is refused and "12345678" passes. Longer IDs are not checked here.
            If cTxtDpCode.Text.Length < 8 Then
                ttip.ShowToolTip(cTxtDpCode, "Invalid DP ID", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)

                e.Cancel = 1 = 1
            End If

        Catch ex As Exception
            ShowErrCode(ex)

        End Try
    End Sub

    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            If grVwFirm.FocusedRowHandle >= 0 Then

                ' Only a firm row whose LBLCheckData value equals 1 puts its description into
                ' chkCmbFirm; focusing any other row leaves the text unchanged.
                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, LBLCheckData) = 1 Then
                    chkCmbFirm.Text = grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, LBlFirmDesc)
                End If

            End If
        Catch ex As Exception
            ShowErrCode(ex)

        End Try
    End Sub

End Class
