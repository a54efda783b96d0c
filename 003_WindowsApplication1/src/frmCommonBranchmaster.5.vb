' Handles the save, search, browse, delete and Escape-close actions of the branch master form,
' each wired to a form event rather than a button handler. Save and delete call the same stored
' procedure with the action code held in strAction. Both then check a two-character status prefix
' on the reply before reloading the table, repositioning the grid and navigator, and relocking the
' controls. Search and browse open a modal picker whose returned key and position decide which
' grid row gets focus. Because of Option Compare Text, every = and <> string comparison in this
' file ignores case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Windows.Forms.TextBox
Imports clsEncryption
Imports CCMService.Entity
Imports CCMService.Authentication
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    Dim objLDFunctions As LDcommonFunctions
    ''' <summary>
    ''' dtgrid holds the grid's rows, with the branch key in column 0; cancel and delete read that
    ''' column to choose the row to redisplay. dtControlData holds the profile row that save reads
    ''' its flags from.
    ''' </summary>
    Dim dtgrid, dtControlData As DataTable
    ''' <summary>
    ''' strAction is the pending action code sent as pcrecopr. Save and the No branch read it;
    ''' cancel, delete and Escape set it.
    ''' </summary>
    Dim strAction As String
    ''' <summary>
    ''' Raised only from the Escape handler at the end of this file.
    ''' </summary>
    Public Event CloseForm As CloseFormEventHandler
    Dim OBJMASTTER As TORVEDOR.clsMasterother

#End Region

    Private Sub Save_btn_Click() Handles Me.SaveRecord
        Dim frmbr As String = XtraMessageBox.Show(ClsMsgBranchmaster.iMsgSave, LookAndFeel.ProductName & Me.Text, MessageBoxButtons.YesNoCancel)
        Dim strError As String
        Dim strSplit() As String
        Dim alParameter As ArrayList

        Try
            Select Case frmbr

                Case DialogResult.Yes
                    Dim strSymbol As String = ""
                    Dim strCDSLSebiNo As String = ""
                    Dim strCDSLSebiNoValid As String = ""
                    Dim strNSDLSebiNo As String = ""
                    Dim strNSDLSebiNoValid As String = ""
                    Dim strCDSLValidDate As String = ""
                    Dim strNSDLValidDate As String = ""


                    Dim strLeName As String = ""
                    strLeName = leLDFirmName.Text
                    dtControlData = CryptingEngine.GetProfileDetails


                    ' Only row 0 of the profile table is read, so the table must have at least one
                    ' row. An empty key gives the optional flag "O"; any other value gives "M".
                    If dtControlData.Rows(0).Item("iemaakey") = "" Then
                        strCDSLSebiNo = "O"
                    Else
                        strCDSLSebiNo = "M"
                    End If

                    ' The NSDL flag is "O" when its key is empty, and also when the CDSL lookup's
                    ' EditValue is 9, even if the key is set.
                    If dtControlData.Rows(0).Item("iemaakey1") = "" Then
                        strNSDLSebiNo = "O"
                    Else
                        If (leCDSLDPID.EditValue = 9) Then
                            strNSDLSebiNo = "O"
                        Else
                            strNSDLSebiNo = "M"
                        End If
                    End If

                    If dtControlData.Rows(0).Item("iemaadate1") = "" Then
                        strCDSLValidDate = "O"
                    Else
                        strCDSLValidDate = "M"
                    End If


                    ' Item 0 names the procedure. Each later item joins a parameter name and its
                    ' value with "*|*"; the pbrokerid item carries an extra middle field.
                    alParameter = New ArrayList
                    With alParameter
                        .Add("Master_Broker_Pkg.Insert_Branch")
                        .Add("pbrokerid*|*icbmaakey*|*" & leCDSLDPID.EditValue)
                        .Add("pcrecopr*|*" & strAction)
                        .Add("pbrokerbranch*|*" & ctxtBranchCode.Text.ToString.Trim())
                        .Add("pbrokerbranchname*|*" & ctxtLDBranch.Text.ToString.Trim())
                        .Add("pcrefno3*|*" & ctxtCDSLBranch.Text)
                        .Add("pbrokerbranchidx*|*" & ctxtNSDLBranch.Text)
                        .Add("pholderid*|*" & leLDFirmName.EditValue)
                        .Add("pcvalnum8*|*" & leCDSLDPID.Text.Trim)
                        .Add("pncheckrange*|*" & CStr(lnNSDLFirmnumber))
                        .Add("pcbranch4*|*" & leNSDLDPID.Text)
                        .Add("pcrefno4*|*" & strCDSLSebiNo)
                        .Add("pbsegment1*|*" & strNSDLSebiNo)
                        .Add("pbidocopr*|*" & strCDSLValidDate)
                    End With

                    ' The reply starts with a two-character status code, followed by a message.
                    ' Segments are separated by CCMString.str_Separator.
                    strError = ClsFunctionCall.ExecProcedure("Save Data", alParameter, gstrConnection, gstrUserID, garrSession(0), 1)
                    strSplit = Split(strError, CCMString.str_Separator)
                    If strError.Substring(0, 2) <> CILConst.iOK Then
                        ' On failure, only the first segment is shown, with its status code
                        ' stripped. The controls stay as they are, so the user can correct the
                        ' data and save again.
                        XtraMessageBox.Show(strSplit(0).Substring(2), LookAndFeel.ProductName & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' On success, the whole reply after the status code is shown.
                    XtraMessageBox.Show(strError.Substring(2), LookAndFeel.ProductName & Me.Text, MessageBoxButtons.OK)
                    alParameter.Clear()

                    ' The table is reloaded before the grid is positioned on the branch code just
                    ' saved. After that, the toolbar returns to edit mode and the controls are
                    ' locked.
                    fillControlsFromTable()

                    FillDisplaygrid(ctxtBranchCode.Text)

                    FillDisplay()
                    objToolbar.LD_EnableDisableToolBar(brMainMenu, LDMenuTag.nTagEdit)
                    objLDFunctions.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True

                Case DialogResult.No
                    ' Keeps the user in editing mode without sending anything.
                    objLDFunctions.LD_EnableChange(Me, True)
                    ' The branch code stays editable only if the pending action is Add. The action
                    ' is kept, so the next save sends it again.
                    ctxtBranchCode.Enabled = IIf(strAction = ClsFunctionCall.Add, True, False)

                Case DialogResult.Cancel
                    ' Cancel drops the pending action back to Edit and discards the typed values
                    ' before the table is reloaded.
                    strAction = ClsFunctionCall.Edit
                    objLDFunctions.LD_ClearControls(Me)
                    objLDFunctions.LD_EnableChange(Me, False)
                    For Each ctrl In brMainMenu.Items              'Disbale current menu items
                        If ctrl.Tag = LDMenuTag.nTagEdit Then ctrl.Enabled = False Else ctrl.Enabled = True
                    Next

                    fillControlsFromTable()
                    ' With an empty table, the grid and display are left untouched and only the
                    ' navigator is re-enabled.
                    If dtgrid.Rows.Count > 0 Then
                        Dim contain As Integer
                        contain = grVwCommonBranch.GetFocusedDataSourceRowIndex()
                        ' A negative focused index falls back to row 0. For example, a focused
                        ' index of 3 sets the navigator to position 3 and shows the branch whose
                        ' key is in row 3, column 0.
                        If contain >= 0 Then
                            DNFillDisplay.Position = grVwCommonBranch.GetFocusedDataSourceRowIndex
                            FillDisplaygrid(dtgrid.Rows(contain).Item(0).ToString())
                        Else
                            DNFillDisplay.Position = 0
                            FillDisplaygrid(dtgrid.Rows(0).Item(0).ToString())
                        End If

                        FillDisplay()
                    End If

                    DNFillDisplay.Enabled = True

            End Select
        Catch ex As Exception
            HandleError(ex, Me)
        End Try

    End Sub

#Region " SEARCH: Calls the Search Form to get the PK to the Caller Form "

    Private Sub Search_btn_Click() Handles Me.SearchRecord
        Dim frmSearch As New frmCommonSearch
        Dim pcParameter() As String
        Dim strsearchsql As String
        Try
            ' The same query builder is used here and in Browse, with identical arguments, so both
            ' pickers list the same rows.
            strsearchsql = OBJMASTTER.getCommonBranchmaster(str0, 1, "", "", "", "", "", nvalm01)
            With frmSearch
                .pcSearchFormCap = ClsMsgBranchmaster.iSearchFormCap
                str_FormID = ClsMsgCommon.icCcm1
                .pcColWidth = ClsMsgBranchmaster.iSearchfieldlist
                .Height = 348
                .SearchSQL = strsearchsql
                .SearchFiledsList = ClsMsgBranchmaster.iFieldlists
                .GridColumnNames = ClsMsgBranchmaster.iColumnnames
                Dim dlgResult As DialogResult
                ' The dialog's result is not checked; only the values the form returns are used.
                dlgResult = .ShowDialog(Me)
            End With
            ' The return string is tab-separated, and its first field is the branch key used for
            ' the grid.
            pcParameter = Split(frmSearch.pcSearchRetString, CCMString.str_Tab)
            FillDisplaygrid(pcParameter(0))

            ' A returned position of 0 means the row is found by matching the key in column
            ' cColumn5. LocateGridRow returns Integer.MinValue when there is no match, and then
            ' the focus is left where it was.
            If frmSearch.pnNetPosition = 0 Then
                Dim nFindrow As Integer
                nFindrow = LocateGridRow(grVwCommonBranch, LDColumns.cColumn5, pcParameter(0))
                If nFindrow <> Integer.MinValue Then
                    grVwCommonBranch.FocusedRowHandle = nFindrow
                End If
            Else
                ' Any other position is used directly for both the navigator and the grid's
                ' focused row.
                DNFillDisplay.Position = frmSearch.pnNetPosition
                grVwCommonBranch.FocusedRowHandle = frmSearch.pnNetPosition
            End If

        Catch ex As Exception
            HandleError(ex, Me)
        Finally
            ' Disposed in Finally, so the search form is released even when filling the grid
            ' throws.
            frmSearch.Dispose()
        End Try
    End Sub

#End Region

#Region " BROWSE: Calls the Browse Form to get the PK to the Caller Form "

    Private Sub Browse_btn_Click() Handles Me.BrowseRecord
        Dim FrmBrowse As New FrmCommonBrowse
        Dim strsearchsql As String
        Try
            strsearchsql = OBJMASTTER.getCommonBranchmaster(str0, 1, "", "", "", "", "", nvalm01)
            With FrmBrowse
                .pcBrowFormCap = ClsMsgBranchmaster.iFrmTextBranchmaster
                .pcColWidth = ClsMsgBranchmaster.iSearchfieldlist
                .pcBrowQuery = strsearchsql
                .pcBrowseInputString = CCMString.str_Empty
                .pcBrowseoption = CCMString.str_F3
                Dim dlgResult As DialogResult
                dlgResult = .ShowDialog(Me)

                ' An empty return string means nothing was picked, and the form is left unchanged.
                If .pcBrowRetString = "" Then
                    Exit Sub
                ElseIf .pcBrowRetString = String.Empty Then
                    Exit Sub
                Else
                    FillDisplaygrid(FrmBrowse.pcBrowRetString)

                    ' The navigator and the grid focus both follow the position the browse form
                    ' returns.
                    DNFillDisplay.Position = .pnNetPosition
                    grVwCommonBranch.FocusedRowHandle = .pnNetPosition
                End If
            End With

        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

#End Region

#Region " DELETE: Removes the current branch "

    Private Sub Delete_btn_Click() Handles Me.DeleteRecord
        ' The rights check runs before the Try, so a user without delete rights gets no prompt at
        ' all.
        If Not CheckRights(ClsMsgBranchmaster.iRightsForm, ClsMsgBranchmaster.iRightsDelete) Then Exit Sub
        Try
            If dtgrid.Rows.Count = 0 Then
                XtraMessageBox.Show(ClsMsgBranchmaster.iMsgNoRecord, LookAndFeel.ProductName & Me.Text, MessageBoxButtons.OK)
            Else
                If XtraMessageBox.Show(ClsMsgBranchmaster.iMsgDelete, LookAndFeel.ProductName & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    strAction = ClsFunctionCall.Delete
                    Dim alParameter As New ArrayList
                    Dim strError As String
                    Dim strSplit() As String
                    With alParameter
                        .Add("Master_Broker_Pkg.Insert_Branch")
                        ' Delete sends the same procedure as save, but with fixed placeholder
                        ' values (0, 1 and 2). The last three entries come as ready-made strings
                        ' from ClsMsgBranchmaster, not from the profile flags.
                        .Add("pbrokerid*|*icbmaakey*|*" & 0)
                        .Add("pcrecopr*|*" & strAction)
                        .Add("pbrokerbranch*|*" & ctxtBranchCode.Text.Trim())
                        .Add("pbrokerbranchname*|*" & ctxtLDBranch.Text.Trim())
                        .Add("pcrefno3*|*" & ctxtCDSLBranch.Text.Trim())
                        .Add("pbrokerbranchidx*|*" & ctxtNSDLBranch.Text.Trim())
                        .Add("pholderid*|*" & 1)
                        .Add("pcvalnum8*|*" & leCDSLDPID.Text.Trim())
                        .Add("pncheckrange*|*" & 2)
                        .Add("pcbranch4*|*" & leNSDLDPID.Text.Trim())
                        .Add(ClsMsgBranchmaster.iDeleteRefNo)
                        .Add(ClsMsgBranchmaster.iDeleteSegment)
                        .Add(ClsMsgBranchmaster.iDeleteDocOpr)
                    End With

                    strError = ClsFunctionCall.ExecProcedure("Save Data", alParameter, gstrConnection, gstrUserID, garrSession(0), 1)
                    strSplit = Split(strError, CCMString.str_Separator)
                    ' A failed delete leaves the table, grid and action code as they were.
                    If strError.Substring(0, 2) <> CILConst.iOK Then
                        XtraMessageBox.Show(strSplit(0).Substring(2), LookAndFeel.ProductName & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    fillControlsFromTable()
                    If strAction = ClsFunctionCall.Delete Then XtraMessageBox.Show(ClsMsgBranchmaster.iMsgDeleted, LookAndFeel.ProductName & Me.Text, MessageBoxButtons.OK)
                    alParameter.Clear()
                    objToolbar.LD_EnableDisableToolBar(brMainMenu, LDMenuTag.nTagEdit)
                    objLDFunctions.LD_ClearControls(Me)
                    objLDFunctions.LD_EnableChange(Me, False)
                    ' After a delete, the first remaining row is shown. When none remain, the grid
                    ' is unbound so that no stale rows stay visible.
                    If dtgrid.Rows.Count <> 0 Then
                        FillDisplaygrid(dtgrid.Rows(0).Item(0).ToString())
                        FillDisplay()
                        DNFillDisplay.Enabled = True
                    Else
                        grConCommonBranch.DataSource = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub frmCommonBranchmaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key. It sets the action to No before raising CloseForm, so the
        ' form closes with no pending action.
        If e.KeyChar = Chr(27) Then
            strAction = ClsFunctionCall.No
            RaiseEvent CloseForm()
        End If
    End Sub

End Class
