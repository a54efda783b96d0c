' Handles adding, editing and deleting direct client records for one or more firms, plus browsing,
' printing and closing the form. cmdAdd, cmdEdit and cmdDelete each ask for confirmation and set
' eventflag to "A", "E" or "D". cmdSave reads that flag to build the procedure parameters, and on
' success calls cmdUndo. cmdUndo resets the flag to "N", reloads dtLdMaster into the navigator and
' shows the first record. The popups pick the query by a mode number passed to
' getLDDirectclientmaster and send the chosen values to RetrieveMasterDetails and
' FillClientDetails. Option Compare Text makes string tests such as the "Print" caption check and
' the "3TIER" check ignore case.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports TORVEDOR
Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LDobjPayMaster As TORVEDOR.clsLdmasterdetails
    Dim dtLdMaster As DataTable
    Dim dtfrmAllCol As DataTable
    Dim isClosed As Boolean
    Dim objComFun As LDcommonFunctions
    ''' <summary>
    ''' Current mode: "A" add, "E" edit, "D" delete, "N" browsing. It is set before cmdSave runs and
    ''' decides both the wait text and how the firm list is built.
    ''' </summary>
    Dim eventflag As String
    ''' <summary>
    ''' Holds "7" (the No button's value) once the user has chosen per-firm deletion, so the next
    ''' Delete goes straight to saving the firms ticked in the grid.
    ''' </summary>
    Dim sPrevetionFlg As String

    ''' <summary>
    ''' Builds "name~value" parameters from the form and sends them to the insert/update procedure.
    ''' The returned message starts with a two-character status, and its text from index 3 is shown
    ''' to the user.
    ''' </summary>
    Private Sub cmdSave()
        Try
            Dim strEditValue As String = ""
            ' Moves focus off the data rows before their Select values are read.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            ' Collects the code of each ticked row into a comma-terminated list, e.g. ticked codes
            ' F1 and F3 give "F1,F3,".
            For i As Integer = 0 To grVwFirm.RowCount - 1
                If grVwFirm.GetRowCellValue(i, "Select") = 1 Then
                    strEditValue += grVwFirm.GetRowCellValue(i, "code").ToString + ","
                End If
            Next
            If eventflag = "A" Then
                WaitForm.Instance("Please wait, Inserting the record...", Me) = True
            Else
                WaitForm.Instance("Please wait, Updating the record...", Me) = True
            End If
            Dim parMilieu As New System.Collections.ArrayList
            With parMilieu
                .Add("stFlag_In~")
                ' Add mode takes firms from the checked combo. Its apostrophes become commas and a
                ' trailing comma is appended, giving the same comma-terminated form as the grid
                ' list used for edit and delete.
                If eventflag = "A" Then
                    .Add("stClient_In~" & Me.chkCmbFirm.EditValue.ToString.Replace("'", ",") & ",")
                Else
                    .Add("stClient_In~" & strEditValue)
                End If

                ' Several entries share a parameter name, so they differ only by their position in
                ' the list.
                .Add("stDpClient_In~" & Me.cTxtClientCode.Text)
                .Add("stDpClient_In~" & Me.cTxtClientName.Text)
                .Add("stDpClient_In~" & Me.cTxtDpCode.Text)
                .Add("stMCcode_In~" & Me.ledpid1.Text)
                .Add("stMCcode_In~" & Me.leMainClientCode.Text)
                ' This entry carries the mode flag (A, E or D), not a year.
                .Add("stFinYear_In~" & eventflag)
            End With
            Dim ProcMsg As String = ""
            ProcMsg = Pro_save_DPClientMaster("packageLD.Prc_Ins_Upd_DpClient", parMilieu, dbconstr, dbusernm, dbpasswd(0), 1)
            WaitForm.Instance("stFlag_out", Nothing) = False
            ' On a failed status the form stays in its current mode so the user can correct and
            ' resave. Only success falls through to cmdUndo.
            If ProcMsg.Substring(0, 2) <> CommonMsg.msgProSucc Then
                Dim dr = XtraMessageBox.Show(ProcMsg.Substring(3), CommonMsg.msgMsg)
                Return
            End If

            Dim dr_1 = XtraMessageBox.Show(ProcMsg.Substring(3), CommonMsg.msgMsg)
            Call cmdUndo()
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub cmdAdd()
        Dim strMsg, strOpt As String
        Try
            strMsg = "Do you want to add a new record?"
            strOpt = " "
            ' After confirmation, disables the navigator and Print items, refills the firm combo,
            ' enables the editors and clears the client fields for a new entry.
            If ConfirmAction(strMsg, strOpt) Then
                eventflag = "A"
                dnFillDisplay.Enabled = False
                For Each objItem As Object In LDBarManager.Items
                    If objItem.Caption = "Print" Then
                        objItem.Enabled = False
                    End If
                Next
                Call FillFirmCombo()
                objComFun.LD_EnableChange(Me, True)
                objLdToolBar.LD_EnableDisableToolBar(LDBarManager, "ADD")
                chkCmbFirm.Text = ""
                cTxtClientCode.Text = ""
                cTxtClientName.Text = ""
                cTxtDpCode.Text = ""
                cTxtDpName.Text = ""
                cTxtMainClientName.Text = " "
                leMainClientCode.Text = ""
                leMainClientCode.EditValue = ""
                ledpid1.Text = ""
                ledpid1.EditValue = ""
                chkCmbFirm.Focus()
            End If
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub cmdDelete()
        Try
            Dim strMsg As String = "Do you want to delete the record?"
            Dim strOpt As String = " "
            If ConfirmAction(strMsg, strOpt) Then
                ' A second Delete after choosing per-firm deletion submits the grid ticks without
                ' asking again.
                If sPrevetionFlg = "7" Then
                    eventflag = "D"
                    Call cmdSave()
                    Return
                End If
                ' The DialogResult is turned into its numeric text and compared with 6 (Yes), 7
                ' (No) and 2 (Cancel).
                Dim strResult As String = CStr(XtraMessageBox.Show("Delete the client for all firms?", CommonMsg.msgMsg, MessageBoxButtons.YesNoCancel))
                If strResult = 6 Then
                    eventflag = "D"
                    Call cmdSave()
                ElseIf strResult = 7 Then
                    sPrevetionFlg = strResult
                    ' The grid is bound to dtfrmAllCol and made editable so firms can be ticked.
                    ' Saving waits for the next Delete.
                    If XtraMessageBox.Show("Select the firms to delete in the grid.", CommonMsg.msgMsg, MessageBoxButtons.OK) = System.Windows.Forms.DialogResult.OK Then
                        grVwFirm.OptionsBehavior.Editable = True
                        grConFirm.DataSource = dtfrmAllCol
                    Else
                        Return
                    End If
                ElseIf strResult = 2 Then
                    Return
                End If
            End If
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub cmdEdit()
        Dim strMsg, strOpt As String
        Try
            strMsg = "Do you want to edit the record?"
            strOpt = " "
            If ConfirmAction(strMsg, strOpt) Then
                eventflag = "E"
                objComFun.LD_EnableChange(Me, True)
                dnFillDisplay.Enabled = False
                objLdToolBar.LD_EnableDisableToolBar(LDBarManager, "EDIT")
                ' The grid becomes editable because, in edit mode, cmdSave sends the ticked firms.
                ' Client code and firm combo are locked so the key fields cannot change.
                grVwFirm.OptionsBehavior.Editable = True
                cTxtClientCode.Enabled = False
                chkCmbFirm.Enabled = False
                For Each objItem As Object In LDBarManager.Items
                    If objItem.Caption = "Print" Then objItem.Enabled = False
                Next
                cTxtClientName.Focus()
            End If
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub cmdPrint()
        Try
            ShowGridPrintPreview(grVwAllData, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub popUpCode()
        Try
            Dim strSql As String = ""
            Dim pOpfrmbrws As New FrmCommonBrowse

            ' Mode 6 query in a multi-value browse. The comma-split result passes element 1 as the
            ' code and element 0 as FillClientDetails' second argument.
            strSql = LDobjPayMaster.getLDDirectclientmaster(gblFinYear, 6, "", "", providername)
            Dim Split() As String
            With pOpfrmbrws
                .pcBrowFormCap = "Select Records"
                .pcBrowQuery = strSql
                .Width = 300
                .mbmultivalue = True

                .ShowDialog()
            End With
            Split = Strings.Split(pOpfrmbrws.pcBrowRetString, ",")
            ' An empty return string means nothing was chosen, so no indexing into Split happens.
            If pOpfrmbrws.pcBrowRetString <> "" Then
                Call RetrieveMasterDetails(Split(1))
                Call FillClientDetails(Split(1), Split(0))
            End If
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub popupFirm()
        Try
            Dim strSql As String = ""
            Dim pOpfrmSrh As New frmCommonSearch

            strSql = LDobjPayMaster.getLDDirectclientmaster(gblFinYear, 7, "", "", providername)
            Dim Split() As String
            ' For the 3TIER provider, the query is decrypted and only the part before
            ' CommonConst.strSepChar is kept as the search SQL.
            If providername = "3TIER" Then
                strSql = CCMService.Common.CommonCryptoEngine.DecryptSql(strSql, "SQL_CRYPTO_KEY")
                Dim astrExprsParts1() As String = Strings.Split(strSql, CommonConst.strSepChar)
                strSql = astrExprsParts1(0)
            End If
            With pOpfrmSrh
                .pcSearchFormCap = "Select Records"
                .SearchSQL = strSql
                .SearchFiledsList = "Firm Code | Firm Name |  "
                .ShowDialog()
            End With
            ' The search returns "~"-separated values. Element 0 is the code and element 1 is
            ' FillClientDetails' second argument.
            Split = Strings.Split(pOpfrmSrh.pcSearchRetString, "~")
            If pOpfrmSrh.pcSearchRetString <> "" Then
                Call RetrieveMasterDetails(Split(0))
                Call FillClientDetails(Split(0), Split(1))
            End If

        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub cmdUndo()
        Try
            eventflag = "N"
            dnFillDisplay.Enabled = True
            objComFun.LD_EnableChange(Me, False)
            objLdToolBar.LD_EnableDisableToolBar(LDBarManager, LDconsCan)
            Call DisplaycClientMaster()
            Call GetMainClientCode()
            ' With no master data, or an empty table, the detail controls are left as they were.
            If Not IsNothing(dtLdMaster) Then
                If dtLdMaster.Rows.Count > 0 Then
                    RetrieveMasterDetails(dtLdMaster.Rows(0)("code").ToString)
                    FillClientDetails(dtLdMaster.Rows(0)("code").ToString, Nothing)
                End If
            End If
            ' Resets the navigator to the first row so it matches the record just displayed.
            dnFillDisplay.Position = 0
            grVwFirm.OptionsBehavior.Editable = False
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub frmClose()
        Try
            ' Only a Yes answer closes the form. isClosed is set and the listed frmMenu items are
            ' enabled first.
            If XtraMessageBox.Show(CommonConst.LDFormclosing, CommonMsg.msgMsg, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                isClosed = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True

                    .mnuDirectClient.Enabled = True

                End With

                Me.Close()
            End If
        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

    Private Sub DisplaycClientMaster()
        Try
            Dim strSql As String = ""
            Dim strErrorMsg As String = ""
            ' Mode 2 query loads the whole master list for the current financial year and binds it
            ' to the navigator that cmdUndo resets.
            strSql = LDobjPayMaster.getLDDirectclientmaster(gblFinYear, 2, "", "", providername)
            dtLdMaster = dbconnect(strSql, dbconstr, dbusernm, dbpasswd(0), strErrorMsg, providername)
            dnFillDisplay.DataSource = dtLdMaster

        Catch ex As Exception
            clsCMain.ShowErrors(ex, Me)
        End Try
    End Sub

End Class
