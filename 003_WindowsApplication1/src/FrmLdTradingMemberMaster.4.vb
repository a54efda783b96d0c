' Option Compare Text makes string comparisons in this file case-insensitive. The form edits
' trading-member master records. Add and Modify put it into an edit state, Save/Update gathers the
' chosen branches and field values and passes them to the MST_LDMT procedure, and after success it
' returns to view mode and reloads the record through fillDisplay. StrAct, mbComboBranches and
' strMsgName carry the current action and how branches are picked between these calls: Add takes
' branches from the ChkCmbFirm combo, while Modify or a No answer on save uses the checked rows of
' grVwFirm. dtdetail holds the last displayed record, and Modify only proceeds when it has rows.
Option Compare Text

Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable "


    Dim objDemographics As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Rows bound to the branch grid once the user answers No to saving for the combo's branches.
    ''' </summary>
    Dim dtP_Maintanance As DataTable
    Dim DtChkGSTPAN As DataTable
    ''' <summary>
    ''' Set to True only after the user confirms exit.
    ''' </summary>
    Dim blnIsFormClose As Boolean
    Dim objclsCommon As LDcommonFunctions
    ''' <summary>
    ''' Current action: "Add", "Modify", "Save" just before SaveData runs, and "View" after a
    ''' successful save.
    ''' </summary>
    Dim StrAct As String
    Dim strSeriesNo As String
    Dim objTooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Holds "7" (the DialogResult.No value) once the user has chosen grid branches, so later saves
    ''' in that state skip the prompt.
    ''' </summary>
    Dim strMsgName As String
    ''' <summary>
    ''' True means branches come from ChkCmbFirm; False means they come from the checked grid rows.
    ''' </summary>
    Dim mbComboBranches As Boolean
    Dim dtdetail As DataTable
#End Region

#Region "Fill Display"
    Private Sub fillDisplay(ByVal PstrCode As String)

        Try
            Dim StrSql As String = ""
            Dim strFillCode As String = ""


            ' Mode 4 fetches one record by the given code; only the first returned row is
            ' displayed, and the table is kept in dtdetail for ModifyFunction.
            StrSql = objDemographics.getLDTradingMemberMAster(GblCompCode, 4, PstrCode, "", "", GblSchemaName)
            dtdetail = ExecQuery(StrSql, gCon, gblPassword, GblCommandOut(0), strFillCode, GblSchemaName)
            If dtdetail.Rows.Count > 0 Then
                ' Keeps the branch key of the shown record.
                strSeriesNo = dtdetail.Rows(0)("TM_UCCP").ToString
                leexchange.Text = dtdetail.Rows(0)("Exch_Code").ToString
                ' Both Text and EditValue are set so the lookup shows and holds the exchange code.
                leexchange.EditValue = dtdetail.Rows(0)("Exch_Code").ToString
                cTxtTMClientCode.Text = dtdetail.Rows(0)("TM_Client_Code").ToString
                cTxtTradingMember.Text = dtdetail.Rows(0)("TM_CODE").ToString
                cTxtReplaceClientCode.Text = dtdetail.Rows(0)("ClientCode").ToString
                cTxtReplaceClientName.Text = dtdetail.Rows(0)("ClientName").ToString

            End If

        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Exit"
    Private Sub ExitFunction()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to exit?", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                blnIsFormClose = True
                ' The listed main-menu items are re-enabled so they are usable again once this
                ' form closes.
                With frmMenu
                    .mnucompparameter.Enabled = True

                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuTradingMemberDetails.Enabled = True


                End With
                Me.Close()
            End If
        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Add"
    Private Sub AddFunction()
        Try
            Dim strMsgAdd As String = "Add"
            Dim stritemName As String = ""
            If validateRights(strMsgAdd, stritemName) = True Then
                StrAct = "Add"
                ' A new record saves for the branches checked in the combo, until No sends the
                ' user to the grid.
                mbComboBranches = True


                ' Fields are cleared and unlocked before the toolbar is reduced to Save.
                objclsCommon.LD_ClearControls(Me)
                objclsCommon.LD_EnableChange(Me, True)

                objLDtoolBar.LD_EnableDisableToolBar(LDBarManager, "&Save")

                For Each BarSubItem As Object In LDBarManager.Items
                    If BarSubItem.Caption = "&Attachment" Then
                        BarSubItem.Enabled = False
                    End If
                Next

                ChkCmbFirm.Focus()
                ' The navigator is disabled so the user cannot move to another record while
                ' entering a new one.
                dnFillDisplay.Enabled = False

            End If
        Catch ex As Exception
            CallException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Modify"
    Private Sub ModifyFunction()
        Try
            Dim strMsgModify As String = "Edit"
            Dim stritemName As String = ""


            If validateRights(strMsgModify, stritemName) = True Then


                ' Modify needs a record loaded by fillDisplay; with no rows, only a message is
                ' shown.
                If dtdetail.Rows.Count > 0 Then


                    StrAct = "Modify"
                    mbComboBranches = False

                    grVwFirm.OptionsBehavior.Editable = True

                    ' Locks the form fields; only the replace client code box is unlocked below,
                    ' so besides the grid it is the one editable field.
                    objclsCommon.LD_EnableChange(Me, False)

                    objLDtoolBar.LD_EnableDisableToolBar(LDBarManager, "&Update")

                    For Each BarSubItem As Object In LDBarManager.Items
                        If BarSubItem.Caption = "&Attachment" Then
                            BarSubItem.Enabled = False
                        End If
                    Next

                    dnFillDisplay.Enabled = False


                    cTxtReplaceClientCode.Enabled = True
                    cTxtReplaceClientCode.Focus()

                Else
                    Dim dialog As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("There is no data to modify.")

                End If

            End If


        Catch ex As Exception
            CallException(ex, Me)


        End Try

    End Sub

#End Region

#Region "Save/Update"
    Private Sub SaveFunction()

        Try

            Dim strMsgSave As String = "Save"
            Dim stritemName As String = ""

            If validateRights(strMsgSave, stritemName) = True Then
                ' After an earlier No, the branches are already chosen in the grid, so the save
                ' goes ahead without asking again.
                If strMsgName = "7" Then
                    StrAct = "Save"
                    SaveData("Saving...")
                    Exit Sub
                End If

                ' CStr of a DialogResult gives its number as text, so 6 is Yes, 7 is No and 2 is
                ' Cancel in the tests below.
                Dim strResult As String = CStr(DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save for the selected branches?", "MSG", MessageBoxButtons.YesNoCancel))
                If strResult = 6 Then
                    StrAct = "Save"
                    SaveData("Saving...")
                ElseIf strResult = 7 Then
                    ' Remembers the No answer and switches to grid mode, so the next Save uses the
                    ' rows the user checks.
                    strMsgName = strResult
                    mbComboBranches = False
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Please select the branches in the grid.", "MSG", MessageBoxButtons.OK) = Windows.Forms.DialogResult.OK Then
                        grVwFirm.OptionsBehavior.Editable = True
                        ' Makes the check column editable and binds the grid so branches can be
                        ' ticked.
                        grVwFirm.Columns("colCheck").OptionsColumn.AllowEdit = True
                        grConFirm.DataSource = dtP_Maintanance
                    Else
                        Exit Sub
                    End If
                ElseIf strResult = 2 Then
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            CallException(ex, Me)


        End Try
    End Sub

    Private Sub SaveData(ByVal strWaitMsg As String)

        Try

            Dim strClientCodeTR As String = ""
            ' Both required fields are checked before the wait form appears, so an early exit here
            ' leaves nothing to hide.
            If cTxtTradingMember.Text = "" Then
                objTooltip.ShowToolTip(Me.cTxtTradingMember, "Please Enter Trading Member", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                Exit Sub
            End If

            If cTxtTMClientCode.Text = "" Then
                objTooltip.ShowToolTip(Me.cTxtTMClientCode, "Please Enter TM Client Code And Name ", System.Drawing.SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftBottom, True)
                Exit Sub
            End If

            ' Shows the wait form; every exit path after this line hides it again with
            ' Instance("Done", Nothing) = False.
            WaitForm.Instance(strWaitMsg, Me) = True


            Dim stralarray As New ArrayList

            Dim BrachICIN As String = ""
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            For intGrid As Integer = 0 To grVwFirm.RowCount - 1
                ' A colCheck value of 1 marks a selected branch.
                If grVwFirm.GetRowCellValue(intGrid, "colCheck") = 1 Then

                    ' Builds a comma list with a trailing comma, e.g. checked rows B1 and B2 give
                    ' "B1,B2,".
                    BrachICIN = BrachICIN & grVwFirm.GetRowCellValue(intGrid, "TM_UCCP").ToString & ","

                End If

            Next

            ' The replace client code is only verified when one is entered: the selected branches
            ' are sent to mode 1, and an empty result stops the save.
            If cTxtReplaceClientCode.Text <> "" Then
                Dim stsSqlCd As String = ""

                If mbComboBranches Then

                    ' Strips double quotes from the combo's value, doubles single quotes and wraps
                    ' the list in single quotes for the query text.
                    strClientCodeTR = String.Format("'{0}'", ChkCmbFirm.EditValue.ToString.Replace(ControlChars.Quote, "").Replace("'", "''"))

                Else

                    ' Drops the trailing comma before quoting, e.g. "B1,B2," becomes "'B1,B2'".
                    strClientCodeTR = String.Format("'{0}'", BrachICIN.Substring(0, (BrachICIN.Length) - 1).Replace("'", "''"))

                End If

                stsSqlCd = objDemographics.getLDTradingMemberMAster(GblCompCode, 1, "", strClientCodeTR, "", GblSchemaName)
                Dim ClntCdTb As DataTable = New DataTable
                Dim strerror As String = ""
                ClntCdTb = ExecQuery(stsSqlCd, gCon, gblPassword, GblCommandOut(0), strerror, GblSchemaName)
                If ClntCdTb.Rows.Count = 0 Then
                    WaitForm.Instance("Done", Nothing) = False
                    Dim dialog As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Set Replace Client Code According Select Branch..", "MSG")
                    Exit Sub
                End If

            End If
            With stralarray

                ' The first entry is a bare "Add"; the rest are name=value pairs for MST_LDMT.
                .Add("Add")
                If mbComboBranches Then

                    ' Double quotes in the combo's value become commas and a comma is appended,
                    ' giving the same trailing-comma form as the grid list.
                    .Add("TP_Client_Code=" & ChkCmbFirm.EditValue.ToString.Replace(ControlChars.Quote, ",") & ",")
                Else

                    .Add("TP_Client_Code=" & BrachICIN)

                End If

                .Add("Set_Type=" & StrAct)

                ' Only the first four characters of the financial year are passed.
                .Add("F_Code=" & GblFinYear.Substring(0, 4))

                .Add("TM_Exch_Code=" & leexchange.EditValue)

                .Add("TM_CODE=" & cTxtTradingMember.Text.ToString.Trim)

                .Add("TM_Client_Code=" & cTxtTMClientCode.Text.ToString.Trim)

                .Add("ClientCode=" & cTxtReplaceClientCode.Text.ToString.Trim)



            End With


            Dim strOut As String = ""
            strOut = ExecProcedure("MST_LDMT", stralarray, gCon, gblPassword, GblCommandOut(0), 1)



            WaitForm.Instance("Done", Nothing) = False

            ' The result begins with a two-character status; "00" means success and the rest is
            ' the message shown. On failure the form stays in its edit state.
            If strOut.Substring(0, 2) <> "00" Then
                Dim dialog As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strOut.Substring(2), "Confirmation")
                Exit Sub

            End If

            Dim dialogResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(strOut.Substring(2), "Confirmation")


            ' After success the toolbar, navigator, data and grid return to view mode, and the
            ' Attachment item is enabled again.
            objLDtoolBar.LD_EnableDisableToolBar(LDBarManager, "&New")
            dnFillDisplay.Enabled = True

            LD_LoadDtAndCheckChk()
            LD_SetDtNavigator()

            objclsCommon.LD_EnableChange(Me, False)
            grVwFirm.OptionsBehavior.Editable = False
            StrAct = "View"

            For Each BarSubItem As Object In LDBarManager.Items
                If BarSubItem.Caption = "&Attachment" Then
                    BarSubItem.Enabled = True
                End If
            Next


            If StrAct = "Save" Then
                fillDisplay(DtChkGSTPAN.Rows(0)("TP_Client_Code"))

            Else
                fillDisplay(cTxtTradingMember.Text)
            End If

        Catch ex As Exception
            ' Hides the wait form first so it does not stay over the error report.
            WaitForm.Instance("Done", Nothing) = False
            CallException(ex, Me)


        End Try
    End Sub

#End Region
End Class
