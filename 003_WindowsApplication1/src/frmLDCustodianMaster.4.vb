' Drives a custodian master form: moving through records, searching, browsing, picking rows from
' grids, starting an amend, printing, and checking editor input. Every lookup path ends by passing
' a group, code and center triple to the three-argument DisplayData, which loads the record. The
' string cpFormType holds the mode. While it equals gCAdd or gCEdit, navigation and grid picks are
' blocked and input checks run. The navigator reads rows from the DataTable
' mbDataFillingInProgress by index, and the search and browse dialogs write their picked position
' back to dnFillDisplay.Position.
Option Compare Text
Imports System.ComponentModel
Partial Public Class frmLDCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Navigation source: columns 0, 1 and 2 of each row are the three key values sent to
    ''' DisplayData.
    ''' </summary>
    Dim mbDataFillingInProgress As DataTable
    Dim mbMovDirection As Boolean
    Dim cpFormType As String
#Region "Seek Display and Navigation"

    ''' <summary>
    ''' Works out a target index from the navigator's current Position: First gives 0, Last gives
    ''' Count - 1, and Next or Prev step by one. With 5 rows at position 4, Next gives 5, which
    ''' fails the range check, so nothing loads.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim pnRowPosition As Integer
            pnRowPosition = dnFillDisplay.Position
            ' The button types are compared by their enum names. Option Compare Text makes these
            ' string comparisons, and the cpFormType checks, ignore case.
            Select Case e.Button.ButtonType.ToString()
                Case DevExpress.XtraEditors.NavigatorButtonType.First.ToString()
                    pnRowPosition = 0
                Case DevExpress.XtraEditors.NavigatorButtonType.Last.ToString()
                    pnRowPosition = mbDataFillingInProgress.Rows.Count - 1
                Case DevExpress.XtraEditors.NavigatorButtonType.Next.ToString()
                    pnRowPosition = pnRowPosition + 1
                Case DevExpress.XtraEditors.NavigatorButtonType.Prev.ToString()
                    pnRowPosition = pnRowPosition - 1
            End Select
            ' Navigator moves clear this flag, while a pick in grvwFirmDetail sets it to True.
            mbMovDirection = False
            ' On an empty table, Last gives -1 and is rejected here, the same as stepping past
            ' either end.
            If pnRowPosition >= 0 And pnRowPosition <= mbDataFillingInProgress.Rows.Count - 1 Then
                DisplayData(mbDataFillingInProgress.Rows(pnRowPosition).Item(0).ToString, mbDataFillingInProgress.Rows(pnRowPosition).Item(1).ToString, mbDataFillingInProgress.Rows(pnRowPosition).Item(2).ToString)
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' In add or edit mode, Escape offers to save. Outside those modes, P and N step backward and
    ''' forward through the records.
    ''' </summary>
    Private Sub frmLDCustodianMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If cpFormType = gCAdd Or cpFormType = gCEdit Then
                    Dim MsgBoxReturn As DialogResult
                    MsgBoxReturn = DevExpress.XtraEditors.XtraMessageBox.Show(gSSaveMsg, gCConfirm & Me.Text, MessageBoxButtons.YesNo)
                    If MsgBoxReturn = Windows.Forms.DialogResult.Yes Then
                        PSave()
                    End If
                End If
            End If
            ' DoClick goes through dnFillDisplay_ButtonClick, so the same bounds check applies to
            ' key presses.
            If cpFormType <> gCAdd And cpFormType <> gCEdit Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub


#End Region
#Region "  User Defined Function  "
    ''' <summary>
    ''' Any key pressed in the terminal code box opens a lookup of institutions. The list is limited
    ''' to the custodian groups typed in ccboFirmnumber.
    ''' </summary>
    Private Sub ctxtterminalcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtterminalcode.KeyDown
        Try
            Dim FrmCD As New frmCommonSearch
            Dim pcSQL As String = ""
            pcSQL = ""
            pcSQL = pcSQL & msetMasterApproval2("X")
            ' The text starts with ")" and alias A, so the msetMasterApproval2("X") text must
            ' leave a subquery open. Quotes are doubled before commas become "','", so the added
            ' quotes are not doubled. For example, "F1,F2" becomes ('F1','F2').
            pcSQL = pcSQL & ") A WHERE CUSTODIANGROUP IN ('" & ccboFirmnumber.Text.Replace("'", "''").Replace(",", "','") & "')"
            pcSearchRetString = ""
            With FrmCD
                .pcSearchFormCap = "Search Custodian"
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcSQL
                .OrderBy = " Order By 1"
                .SearchFiledsList = "Institution Name,Institution Code,Center Code"
            End With
            FrmCD.grvwSearch.OptionsView.ShowAutoFilterRow = True
            FrmCD.ShowDialog(Me)
            If FrmCD.pcSearchRetString <> "" Then
                Dim pcRetInfo() As String
                ' Fields come back in SearchFiledsList order: index 2 (Center Code) fills the
                ' terminal code and index 0 (Institution Name) fills the institution.
                pcRetInfo = Split(FrmCD.pcSearchRetString, gCDEL)
                ctxtterminalcode.Text = pcRetInfo(2).ToString
                ctxtterminstitution.Text = pcRetInfo(0).ToString
            End If
            ' Dispose is only reached when no exception occurs first.
            FrmCD.Dispose()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The browse list joins three msetMasterApproval2 result sets with UNION ALL, so a record that
    ''' appears in more than one of them can be listed more than once.
    ''' </summary>
    Private Sub DisplayData() Handles Me.BrowseRequested
        Dim frmCD As New FrmCommonBrowse
        Try
            Dim pcSelStr As String = ""
            pcSelStr = pcSelStr & msetMasterApproval2("X")
            pcSelStr = pcSelStr & "UNION ALL " & msetMasterApproval2("R")
            pcSelStr = pcSelStr & "UNION ALL  " & msetMasterApproval2()
            frmCD.pcBrowseInputString = gCCENTERCODE
            With frmCD
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = pcSelStr
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .ShowDialog(Me)
                ' A cancelled or empty browse leaves both the displayed record and the navigator
                ' position unchanged.
                If .pcBrowRetString = String.Empty Then Exit Sub
                Dim RetArr() As String
                ' The return is split on commas and needs at least three parts. Split on a
                ' non-empty string always gives at least one element, so the Count check never
                ' stops a short return.
                RetArr = Split(frmCD.pcBrowRetString, ",")
                If RetArr.Count > 0 Then
                    DisplayData(RetArr(0), RetArr(1), RetArr(2))
                End If
                ' Keeps the navigator in step with the row chosen in the browse grid.
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Searches only records whose DEACTIVE is N or null. The returned parts are trimmed before
    ''' loading, unlike the browse path.
    ''' </summary>
    Private Sub PSearch() Handles Me.SearchRequested
        Try
            Dim FrmCD As New frmCommonSearch
            Dim pcSQL As String = ""
            pcSQL = ""
            pcSQL = pcSQL & "SELECT CUSTODIANGROUP, CUSTODIANCODE, CENTERCODE FROM LDCUSTODIANMASTER "
            pcSQL = pcSQL & "WHERE NVL(DEACTIVE,'N') = 'N' "
            pcSearchRetString = ""
            With FrmCD
                .pcSearchFormCap = "Search " & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcSQL
                .OrderBy = " Order By 1"
                .SearchFiledsList = "Custodian Group,Custodian Code,Center Code"
            End With
            FrmCD.grvwSearch.OptionsView.ShowAutoFilterRow = True
            FrmCD.ShowDialog(Me)
            If FrmCD.pcSearchRetString <> "" Then
                Dim pcRetInfo() As String
                pcRetInfo = Split(FrmCD.pcSearchRetString, gCDEL)
                DisplayData(pcRetInfo(0).Trim, pcRetInfo(1).Trim, pcRetInfo(2).Trim)
                dnFillDisplay.Position = FrmCD.pnNetPosition
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a record from the firm detail grid using its CENTERHEAD cell together with the
    ''' exchange and participant code already shown, rather than a group, code and center triple.
    ''' </summary>
    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If cpFormType = gCAdd Or cpFormType = gCEdit Then Exit Sub
            mbMovDirection = True
            DisplayData(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "CENTERHEAD"), Me.leexchange.Text, Me.ctxtparticipantcode.Text)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Amending needs gfIsMasterApproval to pass and a record to be on screen, which is judged by a
    ''' non-blank exchange. After the user confirms, the mode becomes "CA" and PSetControls runs.
    ''' </summary>
    Private Sub PAmend() Handles Me.AmendRequested
        Try

            Dim pcWhereCond As String = ""
            If gfIsMasterApproval(gCCUSTODIANMASTERFORMNAME, pcWhereCond) = False Then Exit Sub
            If Me.leexchange.Text.Trim <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(gSAmendOrClose, gCAmend & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    cpFormType = "CA"
                    PSetControls()
                End If
            Else
                Dim MsgBoxReturn As DialogResult
                MsgBoxReturn = DevExpress.XtraEditors.XtraMessageBox.Show(gSSearchFailMsg, gCAmend & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same work as grvwCustodian_RowCellClick. A negative FocusedRowHandle means no data
    ''' row, such as a group or new-item row, and is ignored. Rows with a blank CUSTODIANCODE are
    ''' also ignored.
    ''' </summary>
    Private Sub grvwCustodian_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwCustodian.KeyDown
        Try
            If cpFormType <> gCAdd And cpFormType <> gCEdit Then
                Dim ncRowHandle As Integer
                ncRowHandle = Me.grvwCustodian.FocusedRowHandle
                If ncRowHandle < 0 Then Exit Sub
                If grvwCustodian.GetRowCellValue(ncRowHandle, "CUSTODIANCODE").ToString.Trim <> "" Then
                    DisplayData(Me.grvwCustodian.GetRowCellValue(ncRowHandle, "CUSTODIANGROUP"), Me.grvwCustodian.GetRowCellValue(ncRowHandle, "CUSTODIANCODE"), Me.grvwCustodian.GetRowCellValue(ncRowHandle, "CENTERCODE"))
                    ' The grid row handle is used directly as the navigator position.
                    dnFillDisplay.Position = ncRowHandle
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub grvwCustodian_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwCustodian.RowCellClick
        Try
            If cpFormType <> gCAdd And cpFormType <> gCEdit Then
                Dim ncRowHandle As Integer
                ncRowHandle = Me.grvwCustodian.FocusedRowHandle
                If ncRowHandle < 0 Then Exit Sub
                If grvwCustodian.GetRowCellValue(ncRowHandle, "CUSTODIANCODE").ToString.Trim <> "" Then
                    DisplayData(Me.grvwCustodian.GetRowCellValue(ncRowHandle, "CUSTODIANGROUP"), Me.grvwCustodian.GetRowCellValue(ncRowHandle, "CUSTODIANCODE"), Me.grvwCustodian.GetRowCellValue(ncRowHandle, "CENTERCODE"))
                    dnFillDisplay.Position = ncRowHandle
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region


#Region "Events"
    ''' <summary>
    ''' Prints what grvwCustodian currently shows, not the single record in the editors.
    ''' </summary>
    Private Sub PPrint() Handles Me.PrintRequested
        Try
            PrintGrid(grvwCustodian, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Only in add mode, rejects a participant code that already exists for the same group list and
    ''' exchange among active records. It cancels validation, so focus stays in the box.
    ''' </summary>
    Private Sub ctxtparticipantcode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtparticipantcode.Validating
        Try
            If cpFormType <> gCAdd Then Exit Try
            Dim mStrSQLQuery As String = "", mStrValue As String = ""
            Dim CValidate As New clsValidate
            mStrSQLQuery = ""
            mStrSQLQuery = mStrSQLQuery & "SELECT CUSTODIANCODE "
            mStrSQLQuery = mStrSQLQuery & "FROM LDCUSTODIANMASTER WHERE NVL(DEACTIVE,'N') = 'N' AND "
            mStrSQLQuery = mStrSQLQuery & " CUSTODIANGROUP IN ('" & ccboFirmnumber.Text.Replace("'", "''").Replace(",", "','") & "')"
            mStrSQLQuery = mStrSQLQuery & " AND EXCHANGE='" & Me.leexchange.Text.ToString.Trim.Replace("'", "''") & "'"
            mStrSQLQuery = mStrSQLQuery & " AND PARTICIPANTCODE='" & Me.ctxtparticipantcode.Text.ToString.Trim.Replace("'", "''") & "'"

            ' GetRecord returns column 0 of the query. Any non-empty value means a duplicate.
            mStrValue = CValidate.GetRecord(mStrSQLQuery, 0)
            If mStrValue <> "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("This record already exists", Me.Text)
                e.Cancel = True
                Me.ctxtparticipantcode.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar save and the Escape prompt both go through PSave.
    ''' </summary>
    Private Sub frmLDCustodianMaster_SaveRequested() Handles Me.SaveRequested
        Try
            PSave()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub frmLDCustodianMaster_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' When the form is maximized, the logo and motto panels on frmMenu are pushed behind
            ' other controls. The minimized and normal states change nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by five editors. In add or edit mode, each new value is checked by a rule chosen by
    ''' the editor's Properties.Name, which is reached through late binding on sender.
    ''' </summary>
    Private Sub ctxtcustinstitution_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ctxtcustinstitution.EditValueChanging, ctxtcustodiancode.EditValueChanging, ctxtparticipantcode.EditValueChanging, ctxtterminstitution.EditValueChanging, ctxtterminalcode.EditValueChanging
        Try
            If cpFormType = gCAdd Or cpFormType = gCEdit Then
                Dim vald As New clsValidate.CustomValidationRule()
                Dim ctrlName As String = sender.Properties.Name
                Dim flag As Boolean = vald.Validate(sender, e.NewValue, ctrlName, "", False)
                ' A rejected value is replaced by the old one, so the keystroke has no effect
                ' instead of raising an error.
                If Not flag Then e.NewValue = e.OldValue
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region
End Class
